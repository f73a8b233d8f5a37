<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCTWithstand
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTWithstand))
        Me.gboResults = New System.Windows.Forms.GroupBox
        Me.txtResTime = New Ext_Controls.Ext_Textbox
        Me.txtResImpedance = New Ext_Controls.Ext_Textbox
        Me.txtResMaxCurrent = New Ext_Controls.Ext_Textbox
        Me.lblResTime = New System.Windows.Forms.Label
        Me.lblResMaxCurrent = New System.Windows.Forms.Label
        Me.lblResImpedance = New System.Windows.Forms.Label
        Me.gboMeasures = New System.Windows.Forms.GroupBox
        Me.txtMeasVoltageAC = New Ext_Controls.Ext_Textbox
        Me.txtMeasCurrentAC = New Ext_Controls.Ext_Textbox
        Me.lblMeasCurrentAC = New System.Windows.Forms.Label
        Me.lblMeasVoltageAC = New System.Windows.Forms.Label
        Me.gboTestValues = New System.Windows.Forms.GroupBox
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox
        Me.txtTestVoltage = New Ext_Controls.Ext_Textbox
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox
        Me.lblTestRange = New System.Windows.Forms.Label
        Me.lblTestVoltage = New System.Windows.Forms.Label
        Me.lblTestFrequency = New System.Windows.Forms.Label
        Me.gboNominal = New System.Windows.Forms.GroupBox
        Me.txtTestTime = New Ext_Controls.Ext_Textbox
        Me.txtMaxIAC = New Ext_Controls.Ext_Textbox
        Me.chkSwitchOffTest = New System.Windows.Forms.CheckBox
        Me.lblMaxIAC = New System.Windows.Forms.Label
        Me.lblTestTime = New System.Windows.Forms.Label
        Me.PnlCTWithstand = New System.Windows.Forms.Panel
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnKeepValues = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnEvaluate = New System.Windows.Forms.Button
        Me.UcFlash1 = New PELRORIX.ucFlash
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnRemoveTap = New System.Windows.Forms.Button
        Me.btnAddTap = New System.Windows.Forms.Button
        Me.chkAuto = New System.Windows.Forms.CheckBox
        Me.lblExecuted = New System.Windows.Forms.Label
        Me.lblEvaluated = New System.Windows.Forms.Label
        Me.lblHeader = New System.Windows.Forms.Label
        Me.btnHelp = New System.Windows.Forms.Button
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.PnlCTWithstand.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResTime)
        Me.gboResults.Controls.Add(Me.txtResImpedance)
        Me.gboResults.Controls.Add(Me.txtResMaxCurrent)
        Me.gboResults.Controls.Add(Me.lblResTime)
        Me.gboResults.Controls.Add(Me.lblResMaxCurrent)
        Me.gboResults.Controls.Add(Me.lblResImpedance)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 225)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(681, 78)
        Me.gboResults.TabIndex = 3
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results"
        '
        'txtResTime
        '
        Me.txtResTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtResTime.Enabled = False
        Me.txtResTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResTime.Location = New System.Drawing.Point(484, 21)
        Me.txtResTime.Name = "txtResTime"
        Me.txtResTime.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResTime.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResTime.PT_CtrlBlinkTime = 300
        Me.txtResTime.PT_CtrlEnableBlink = False
        Me.txtResTime.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResTime.PT_CtrlHasFocus = False
        Me.txtResTime.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResTime.PT_Multiplier = 1.0!
        Me.txtResTime.PT_ShowBackground = True
        Me.txtResTime.PT_ShowBtnCopy = False
        Me.txtResTime.PT_SourceValue = 0.0R
        Me.txtResTime.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResTime.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResTime.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResTime.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResTime.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResTime.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResTime.PT_TxtFormatPrecision = 3
        Me.txtResTime.PT_TxtIncStepsBig = 0.0R
        Me.txtResTime.PT_TxtIncStepsLittle = 0.0R
        Me.txtResTime.PT_TxtMaxValue = 999999
        Me.txtResTime.PT_TxtMinValue = 0.0R
        Me.txtResTime.PT_TxtPrecision = 3
        Me.txtResTime.PT_TxtReadOnly = False
        Me.txtResTime.PT_TxtUnitsText = "s"
        Me.txtResTime.PT_TxtValue = 0.0R
        Me.txtResTime.Size = New System.Drawing.Size(139, 28)
        Me.txtResTime.TabIndex = 13
        '
        'txtResImpedance
        '
        Me.txtResImpedance.BackColor = System.Drawing.SystemColors.Control
        Me.txtResImpedance.Enabled = False
        Me.txtResImpedance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResImpedance.Location = New System.Drawing.Point(168, 60)
        Me.txtResImpedance.Name = "txtResImpedance"
        Me.txtResImpedance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResImpedance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResImpedance.PT_CtrlBlinkTime = 300
        Me.txtResImpedance.PT_CtrlEnableBlink = False
        Me.txtResImpedance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResImpedance.PT_CtrlHasFocus = False
        Me.txtResImpedance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResImpedance.PT_Multiplier = 1.0!
        Me.txtResImpedance.PT_ShowBackground = True
        Me.txtResImpedance.PT_ShowBtnCopy = False
        Me.txtResImpedance.PT_SourceValue = 0.0R
        Me.txtResImpedance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResImpedance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResImpedance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResImpedance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResImpedance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResImpedance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResImpedance.PT_TxtFormatPrecision = 3
        Me.txtResImpedance.PT_TxtIncStepsBig = 0.0R
        Me.txtResImpedance.PT_TxtIncStepsLittle = 0.0R
        Me.txtResImpedance.PT_TxtMaxValue = 999999
        Me.txtResImpedance.PT_TxtMinValue = 0.0R
        Me.txtResImpedance.PT_TxtPrecision = 3
        Me.txtResImpedance.PT_TxtReadOnly = False
        Me.txtResImpedance.PT_TxtUnitsText = "Ω"
        Me.txtResImpedance.PT_TxtValue = 0.0R
        Me.txtResImpedance.Size = New System.Drawing.Size(140, 28)
        Me.txtResImpedance.TabIndex = 12
        '
        'txtResMaxCurrent
        '
        Me.txtResMaxCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtResMaxCurrent.Enabled = False
        Me.txtResMaxCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMaxCurrent.Location = New System.Drawing.Point(168, 26)
        Me.txtResMaxCurrent.Name = "txtResMaxCurrent"
        Me.txtResMaxCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResMaxCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResMaxCurrent.PT_CtrlBlinkTime = 300
        Me.txtResMaxCurrent.PT_CtrlEnableBlink = False
        Me.txtResMaxCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMaxCurrent.PT_CtrlHasFocus = False
        Me.txtResMaxCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMaxCurrent.PT_Multiplier = 1.0!
        Me.txtResMaxCurrent.PT_ShowBackground = True
        Me.txtResMaxCurrent.PT_ShowBtnCopy = False
        Me.txtResMaxCurrent.PT_SourceValue = 0.0R
        Me.txtResMaxCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResMaxCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResMaxCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResMaxCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResMaxCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMaxCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResMaxCurrent.PT_TxtFormatPrecision = 1
        Me.txtResMaxCurrent.PT_TxtIncStepsBig = 0.0R
        Me.txtResMaxCurrent.PT_TxtIncStepsLittle = 0.0R
        Me.txtResMaxCurrent.PT_TxtMaxValue = 999999
        Me.txtResMaxCurrent.PT_TxtMinValue = 0.0R
        Me.txtResMaxCurrent.PT_TxtPrecision = 1
        Me.txtResMaxCurrent.PT_TxtReadOnly = False
        Me.txtResMaxCurrent.PT_TxtUnitsText = "A"
        Me.txtResMaxCurrent.PT_TxtValue = 0.0R
        Me.txtResMaxCurrent.Size = New System.Drawing.Size(140, 28)
        Me.txtResMaxCurrent.TabIndex = 11
        '
        'lblResTime
        '
        Me.lblResTime.AutoSize = True
        Me.lblResTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResTime.Location = New System.Drawing.Point(336, 26)
        Me.lblResTime.Name = "lblResTime"
        Me.lblResTime.Size = New System.Drawing.Size(80, 14)
        Me.lblResTime.TabIndex = 8
        Me.lblResTime.Text = "Elapsed time:"
        '
        'lblResMaxCurrent
        '
        Me.lblResMaxCurrent.AutoSize = True
        Me.lblResMaxCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResMaxCurrent.Location = New System.Drawing.Point(9, 26)
        Me.lblResMaxCurrent.Name = "lblResMaxCurrent"
        Me.lblResMaxCurrent.Size = New System.Drawing.Size(105, 14)
        Me.lblResMaxCurrent.TabIndex = 4
        Me.lblResMaxCurrent.Text = "Maximum current:"
        '
        'lblResImpedance
        '
        Me.lblResImpedance.AutoSize = True
        Me.lblResImpedance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResImpedance.Location = New System.Drawing.Point(9, 60)
        Me.lblResImpedance.Name = "lblResImpedance"
        Me.lblResImpedance.Size = New System.Drawing.Size(72, 14)
        Me.lblResImpedance.TabIndex = 0
        Me.lblResImpedance.Text = "Impedance:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.txtMeasVoltageAC)
        Me.gboMeasures.Controls.Add(Me.txtMeasCurrentAC)
        Me.gboMeasures.Controls.Add(Me.lblMeasCurrentAC)
        Me.gboMeasures.Controls.Add(Me.lblMeasVoltageAC)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 130)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(684, 95)
        Me.gboMeasures.TabIndex = 2
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures "
        '
        'txtMeasVoltageAC
        '
        Me.txtMeasVoltageAC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageAC.Enabled = False
        Me.txtMeasVoltageAC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageAC.Location = New System.Drawing.Point(168, 60)
        Me.txtMeasVoltageAC.Name = "txtMeasVoltageAC"
        Me.txtMeasVoltageAC.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageAC.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageAC.PT_CtrlBlinkTime = 300
        Me.txtMeasVoltageAC.PT_CtrlEnableBlink = False
        Me.txtMeasVoltageAC.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltageAC.PT_CtrlHasFocus = False
        Me.txtMeasVoltageAC.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltageAC.PT_Multiplier = 1.0!
        Me.txtMeasVoltageAC.PT_ShowBackground = True
        Me.txtMeasVoltageAC.PT_ShowBtnCopy = False
        Me.txtMeasVoltageAC.PT_SourceValue = 0.0R
        Me.txtMeasVoltageAC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVoltageAC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVoltageAC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageAC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageAC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageAC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVoltageAC.PT_TxtFormatPrecision = 1
        Me.txtMeasVoltageAC.PT_TxtIncStepsBig = 0.0R
        Me.txtMeasVoltageAC.PT_TxtIncStepsLittle = 0.0R
        Me.txtMeasVoltageAC.PT_TxtMaxValue = 999999
        Me.txtMeasVoltageAC.PT_TxtMinValue = 0.0R
        Me.txtMeasVoltageAC.PT_TxtPrecision = 1
        Me.txtMeasVoltageAC.PT_TxtReadOnly = False
        Me.txtMeasVoltageAC.PT_TxtUnitsText = "V"
        Me.txtMeasVoltageAC.PT_TxtValue = 0.0R
        Me.txtMeasVoltageAC.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasVoltageAC.TabIndex = 12
        '
        'txtMeasCurrentAC
        '
        Me.txtMeasCurrentAC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentAC.Enabled = False
        Me.txtMeasCurrentAC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentAC.Location = New System.Drawing.Point(168, 26)
        Me.txtMeasCurrentAC.Name = "txtMeasCurrentAC"
        Me.txtMeasCurrentAC.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentAC.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentAC.PT_CtrlBlinkTime = 300
        Me.txtMeasCurrentAC.PT_CtrlEnableBlink = False
        Me.txtMeasCurrentAC.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentAC.PT_CtrlHasFocus = False
        Me.txtMeasCurrentAC.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentAC.PT_Multiplier = 1.0!
        Me.txtMeasCurrentAC.PT_ShowBackground = True
        Me.txtMeasCurrentAC.PT_ShowBtnCopy = False
        Me.txtMeasCurrentAC.PT_SourceValue = 0.0R
        Me.txtMeasCurrentAC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCurrentAC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCurrentAC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentAC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentAC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentAC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCurrentAC.PT_TxtFormatPrecision = 1
        Me.txtMeasCurrentAC.PT_TxtIncStepsBig = 0.0R
        Me.txtMeasCurrentAC.PT_TxtIncStepsLittle = 0.0R
        Me.txtMeasCurrentAC.PT_TxtMaxValue = 999999
        Me.txtMeasCurrentAC.PT_TxtMinValue = 0.0R
        Me.txtMeasCurrentAC.PT_TxtPrecision = 1
        Me.txtMeasCurrentAC.PT_TxtReadOnly = False
        Me.txtMeasCurrentAC.PT_TxtUnitsText = "A"
        Me.txtMeasCurrentAC.PT_TxtValue = 0.0R
        Me.txtMeasCurrentAC.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasCurrentAC.TabIndex = 11
        '
        'lblMeasCurrentAC
        '
        Me.lblMeasCurrentAC.AutoSize = True
        Me.lblMeasCurrentAC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasCurrentAC.Location = New System.Drawing.Point(9, 26)
        Me.lblMeasCurrentAC.Name = "lblMeasCurrentAC"
        Me.lblMeasCurrentAC.Size = New System.Drawing.Size(71, 14)
        Me.lblMeasCurrentAC.TabIndex = 4
        Me.lblMeasCurrentAC.Text = "Current AC:"
        '
        'lblMeasVoltageAC
        '
        Me.lblMeasVoltageAC.AutoSize = True
        Me.lblMeasVoltageAC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVoltageAC.Location = New System.Drawing.Point(9, 60)
        Me.lblMeasVoltageAC.Name = "lblMeasVoltageAC"
        Me.lblMeasVoltageAC.Size = New System.Drawing.Size(72, 14)
        Me.lblMeasVoltageAC.TabIndex = 0
        Me.lblMeasVoltageAC.Text = "Voltage AC:"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestVoltage)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestVoltage)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(316, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(368, 130)
        Me.gboTestValues.TabIndex = 1
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'txtTestFrequency
        '
        Me.txtTestFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestFrequency.Location = New System.Drawing.Point(168, 95)
        Me.txtTestFrequency.Name = "txtTestFrequency"
        Me.txtTestFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.PT_CtrlBlinkTime = 300
        Me.txtTestFrequency.PT_CtrlEnableBlink = False
        Me.txtTestFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestFrequency.PT_CtrlHasFocus = False
        Me.txtTestFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestFrequency.PT_Multiplier = 1.0!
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
        Me.txtTestFrequency.TabIndex = 12
        '
        'txtTestVoltage
        '
        Me.txtTestVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.Location = New System.Drawing.Point(168, 60)
        Me.txtTestVoltage.Name = "txtTestVoltage"
        Me.txtTestVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.PT_CtrlBlinkTime = 300
        Me.txtTestVoltage.PT_CtrlEnableBlink = False
        Me.txtTestVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVoltage.PT_CtrlHasFocus = False
        Me.txtTestVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVoltage.PT_Multiplier = 1.0!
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
        Me.txtTestVoltage.PT_TxtMaxValue = 999999
        Me.txtTestVoltage.PT_TxtMinValue = 0.0R
        Me.txtTestVoltage.PT_TxtPrecision = 1
        Me.txtTestVoltage.PT_TxtReadOnly = False
        Me.txtTestVoltage.PT_TxtUnitsText = "V"
        Me.txtTestVoltage.PT_TxtValue = 100.0R
        Me.txtTestVoltage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTestVoltage.Size = New System.Drawing.Size(139, 28)
        Me.txtTestVoltage.TabIndex = 11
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
        'lblTestVoltage
        '
        Me.lblTestVoltage.AutoSize = True
        Me.lblTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestVoltage.Location = New System.Drawing.Point(9, 60)
        Me.lblTestVoltage.Name = "lblTestVoltage"
        Me.lblTestVoltage.Size = New System.Drawing.Size(82, 14)
        Me.lblTestVoltage.TabIndex = 0
        Me.lblTestVoltage.Text = "Test Voltage:"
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
        Me.gboNominal.Controls.Add(Me.txtTestTime)
        Me.gboNominal.Controls.Add(Me.txtMaxIAC)
        Me.gboNominal.Controls.Add(Me.chkSwitchOffTest)
        Me.gboNominal.Controls.Add(Me.lblMaxIAC)
        Me.gboNominal.Controls.Add(Me.lblTestTime)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 130)
        Me.gboNominal.TabIndex = 0
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtTestTime
        '
        Me.txtTestTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestTime.Location = New System.Drawing.Point(168, 95)
        Me.txtTestTime.Name = "txtTestTime"
        Me.txtTestTime.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestTime.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestTime.PT_CtrlBlinkTime = 300
        Me.txtTestTime.PT_CtrlEnableBlink = False
        Me.txtTestTime.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestTime.PT_CtrlHasFocus = False
        Me.txtTestTime.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestTime.PT_Multiplier = 1.0!
        Me.txtTestTime.PT_ShowBackground = True
        Me.txtTestTime.PT_ShowBtnCopy = False
        Me.txtTestTime.PT_SourceValue = 5.0R
        Me.txtTestTime.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestTime.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestTime.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestTime.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestTime.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestTime.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestTime.PT_TxtFormatPrecision = 3
        Me.txtTestTime.PT_TxtIncStepsBig = 1.0R
        Me.txtTestTime.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestTime.PT_TxtMaxValue = 300.0R
        Me.txtTestTime.PT_TxtMinValue = 5.0R
        Me.txtTestTime.PT_TxtPrecision = 3
        Me.txtTestTime.PT_TxtReadOnly = False
        Me.txtTestTime.PT_TxtUnitsText = "s"
        Me.txtTestTime.PT_TxtValue = 5.0R
        Me.txtTestTime.Size = New System.Drawing.Size(140, 28)
        Me.txtTestTime.TabIndex = 11
        '
        'txtMaxIAC
        '
        Me.txtMaxIAC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMaxIAC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxIAC.Location = New System.Drawing.Point(168, 60)
        Me.txtMaxIAC.Name = "txtMaxIAC"
        Me.txtMaxIAC.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMaxIAC.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMaxIAC.PT_CtrlBlinkTime = 300
        Me.txtMaxIAC.PT_CtrlEnableBlink = False
        Me.txtMaxIAC.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMaxIAC.PT_CtrlHasFocus = False
        Me.txtMaxIAC.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMaxIAC.PT_Multiplier = 1.0!
        Me.txtMaxIAC.PT_ShowBackground = True
        Me.txtMaxIAC.PT_ShowBtnCopy = False
        Me.txtMaxIAC.PT_SourceValue = 0.0R
        Me.txtMaxIAC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMaxIAC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMaxIAC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMaxIAC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMaxIAC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxIAC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxIAC.PT_TxtFormatPrecision = 3
        Me.txtMaxIAC.PT_TxtIncStepsBig = 1.0R
        Me.txtMaxIAC.PT_TxtIncStepsLittle = 0.1R
        Me.txtMaxIAC.PT_TxtMaxValue = 6.0R
        Me.txtMaxIAC.PT_TxtMinValue = 0.0R
        Me.txtMaxIAC.PT_TxtPrecision = 3
        Me.txtMaxIAC.PT_TxtReadOnly = False
        Me.txtMaxIAC.PT_TxtUnitsText = "A"
        Me.txtMaxIAC.PT_TxtValue = 0.0R
        Me.txtMaxIAC.Size = New System.Drawing.Size(140, 28)
        Me.txtMaxIAC.TabIndex = 10
        '
        'chkSwitchOffTest
        '
        Me.chkSwitchOffTest.AutoSize = True
        Me.chkSwitchOffTest.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSwitchOffTest.Location = New System.Drawing.Point(9, 26)
        Me.chkSwitchOffTest.Name = "chkSwitchOffTest"
        Me.chkSwitchOffTest.Size = New System.Drawing.Size(158, 18)
        Me.chkSwitchOffTest.TabIndex = 0
        Me.chkSwitchOffTest.Text = "Switch off test if  IAC >"
        Me.chkSwitchOffTest.UseVisualStyleBackColor = True
        '
        'lblMaxIAC
        '
        Me.lblMaxIAC.AutoSize = True
        Me.lblMaxIAC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxIAC.Location = New System.Drawing.Point(9, 60)
        Me.lblMaxIAC.Name = "lblMaxIAC"
        Me.lblMaxIAC.Size = New System.Drawing.Size(55, 14)
        Me.lblMaxIAC.TabIndex = 0
        Me.lblMaxIAC.Text = "Max IAC:"
        '
        'lblTestTime
        '
        Me.lblTestTime.AutoSize = True
        Me.lblTestTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestTime.Location = New System.Drawing.Point(9, 95)
        Me.lblTestTime.Name = "lblTestTime"
        Me.lblTestTime.Size = New System.Drawing.Size(64, 14)
        Me.lblTestTime.TabIndex = 2
        Me.lblTestTime.Text = "Test time:"
        '
        'PnlCTWithstand
        '
        Me.PnlCTWithstand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTWithstand.Controls.Add(Me.gboNominal)
        Me.PnlCTWithstand.Controls.Add(Me.gboResults)
        Me.PnlCTWithstand.Controls.Add(Me.gboTestValues)
        Me.PnlCTWithstand.Controls.Add(Me.gboMeasures)
        Me.PnlCTWithstand.Location = New System.Drawing.Point(0, 144)
        Me.PnlCTWithstand.Name = "PnlCTWithstand"
        Me.PnlCTWithstand.Size = New System.Drawing.Size(681, 311)
        Me.PnlCTWithstand.TabIndex = 4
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
        Me.Panel2.Size = New System.Drawing.Size(684, 75)
        Me.Panel2.TabIndex = 44
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(343, 0)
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
        Me.btnClear.Location = New System.Drawing.Point(515, 0)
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
        Me.btnEvaluate.Location = New System.Drawing.Point(428, 0)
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
        Me.UcFlash1.Location = New System.Drawing.Point(604, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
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
        Me.chkAuto.TabIndex = 45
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
        Me.lblHeader.Size = New System.Drawing.Size(684, 24)
        Me.lblHeader.TabIndex = 54
        Me.lblHeader.Text = "CTs - Voltage Withstand"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 105)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 55
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucCTWithstand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PnlCTWithstand)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTWithstand"
        Me.Size = New System.Drawing.Size(684, 469)
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.PnlCTWithstand.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblResMaxCurrent As System.Windows.Forms.Label
    Friend WithEvents lblResImpedance As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents lblMeasCurrentAC As System.Windows.Forms.Label
    Friend WithEvents lblMeasVoltageAC As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestVoltage As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents lblMaxIAC As System.Windows.Forms.Label
    Friend WithEvents lblTestTime As System.Windows.Forms.Label
    Friend WithEvents lblResTime As System.Windows.Forms.Label
    Friend WithEvents chkSwitchOffTest As System.Windows.Forms.CheckBox
    Friend WithEvents txtResTime As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResImpedance As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResMaxCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVoltageAC As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCurrentAC As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestTime As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMaxIAC As Ext_Controls.Ext_Textbox
    Friend WithEvents PnlCTWithstand As System.Windows.Forms.Panel
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
