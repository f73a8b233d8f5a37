Partial Class frmTimingShifting
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpPhaseAll = New System.Windows.Forms.GroupBox()
        Me.txtDeltaTapEnd = New Ext_Controls.Ext_Textbox()
        Me.lblDeltaTapEnd = New System.Windows.Forms.Label()
        Me.txtDeltaTapStart = New Ext_Controls.Ext_Textbox()
        Me.lblDeltaTapStart = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.tbPhases = New System.Windows.Forms.TabControl()
        Me.tpPhaseA = New System.Windows.Forms.TabPage()
        Me.txtPhaseAMarkerC2Value = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseAMarkerC1Value = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseAMarkerBValue = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseAMarkerAValue = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseADeltaTTotal = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseADeltaT3 = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseADeltaT2 = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseADeltaT1 = New Ext_Controls.Ext_Textbox()
        Me.lblPhaseAMarkerC2 = New System.Windows.Forms.Label()
        Me.lblPhaseAMarkerC1 = New System.Windows.Forms.Label()
        Me.lblPhaseAMarkerB = New System.Windows.Forms.Label()
        Me.lblPhaseAMarkerA = New System.Windows.Forms.Label()
        Me.lblTTotalA = New System.Windows.Forms.Label()
        Me.lblDeltaT3A = New System.Windows.Forms.Label()
        Me.lblDeltaT2A = New System.Windows.Forms.Label()
        Me.lblDeltaT1A = New System.Windows.Forms.Label()
        Me.trbPhaseA_C2 = New System.Windows.Forms.TrackBar()
        Me.trbPhaseA_C1 = New System.Windows.Forms.TrackBar()
        Me.trbPhaseA_B = New System.Windows.Forms.TrackBar()
        Me.trbPhaseA_A = New System.Windows.Forms.TrackBar()
        Me.plotPhaseA = New OxyPlot.WindowsForms.Plot()
        Me.tpPhaseB = New System.Windows.Forms.TabPage()
        Me.txtPhaseBMarkerC2Value = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseBMarkerC1Value = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseBMarkerBValue = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseBMarkerAValue = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseBDeltaTTotal = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseBDeltaT3 = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseBDeltaT2 = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseBDeltaT1 = New Ext_Controls.Ext_Textbox()
        Me.lblPhaseBDeltaTTotal = New System.Windows.Forms.Label()
        Me.lblPhaseBDeltaT3 = New System.Windows.Forms.Label()
        Me.lblPhaseBDeltaT2 = New System.Windows.Forms.Label()
        Me.lblPhaseBDeltaT1 = New System.Windows.Forms.Label()
        Me.lblPhaseBMarkerC2 = New System.Windows.Forms.Label()
        Me.lblPhaseBMarkerC1 = New System.Windows.Forms.Label()
        Me.lblPhaseBMarkerB = New System.Windows.Forms.Label()
        Me.lblPhaseBMarkerA = New System.Windows.Forms.Label()
        Me.trbPhaseB_C2 = New System.Windows.Forms.TrackBar()
        Me.trbPhaseB_C1 = New System.Windows.Forms.TrackBar()
        Me.trbPhaseB_B = New System.Windows.Forms.TrackBar()
        Me.trbPhaseB_A = New System.Windows.Forms.TrackBar()
        Me.plotPhaseB = New OxyPlot.WindowsForms.Plot()
        Me.tpPhaseC = New System.Windows.Forms.TabPage()
        Me.txtPhaseCMarkerC2Value = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseCMarkerC1Value = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseCMarkerBValue = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseCMarkerAValue = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseCDeltaTTotal = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseCDeltaT3 = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseCDeltaT2 = New Ext_Controls.Ext_Textbox()
        Me.txtPhaseCDeltaT1 = New Ext_Controls.Ext_Textbox()
        Me.lblPhaseCDeltaTTotal = New System.Windows.Forms.Label()
        Me.lblPhaseCDeltaT3 = New System.Windows.Forms.Label()
        Me.lblPhaseCDeltaT2 = New System.Windows.Forms.Label()
        Me.lblPhaseCDeltaT1 = New System.Windows.Forms.Label()
        Me.lblPhaseCMarkerC2 = New System.Windows.Forms.Label()
        Me.lblPhaseCMarkerC1 = New System.Windows.Forms.Label()
        Me.lblPhaseCMarkerB = New System.Windows.Forms.Label()
        Me.lblPhaseCMarkerA = New System.Windows.Forms.Label()
        Me.trbPhaseC_C2 = New System.Windows.Forms.TrackBar()
        Me.trbPhaseC_C1 = New System.Windows.Forms.TrackBar()
        Me.trbPhaseC_B = New System.Windows.Forms.TrackBar()
        Me.trbPhaseC_A = New System.Windows.Forms.TrackBar()
        Me.plotPhaseC = New OxyPlot.WindowsForms.Plot()
        Me.cmbPlotZoomType = New System.Windows.Forms.ComboBox()
        Me.btnPlotResetZoom = New System.Windows.Forms.Button()
        Me.grpPhaseAll.SuspendLayout()
        Me.tbPhases.SuspendLayout()
        Me.tpPhaseA.SuspendLayout()
        CType(Me.trbPhaseA_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseA_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseA_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseA_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPhaseB.SuspendLayout()
        CType(Me.trbPhaseB_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseB_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseB_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseB_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPhaseC.SuspendLayout()
        CType(Me.trbPhaseC_C2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseC_C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseC_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbPhaseC_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpPhaseAll
        '
        Me.grpPhaseAll.BackColor = System.Drawing.SystemColors.Control
        Me.grpPhaseAll.Controls.Add(Me.txtDeltaTapEnd)
        Me.grpPhaseAll.Controls.Add(Me.lblDeltaTapEnd)
        Me.grpPhaseAll.Controls.Add(Me.txtDeltaTapStart)
        Me.grpPhaseAll.Controls.Add(Me.lblDeltaTapStart)
        Me.grpPhaseAll.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPhaseAll.Location = New System.Drawing.Point(6, 631)
        Me.grpPhaseAll.Margin = New System.Windows.Forms.Padding(2)
        Me.grpPhaseAll.Name = "grpPhaseAll"
        Me.grpPhaseAll.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPhaseAll.Size = New System.Drawing.Size(996, 62)
        Me.grpPhaseAll.TabIndex = 24
        Me.grpPhaseAll.TabStop = False
        Me.grpPhaseAll.Text = "Phase all"
        '
        'txtDeltaTapEnd
        '
        Me.txtDeltaTapEnd.BackColor = System.Drawing.SystemColors.Control
        Me.txtDeltaTapEnd.Enabled = False
        Me.txtDeltaTapEnd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaTapEnd.Location = New System.Drawing.Point(833, 26)
        Me.txtDeltaTapEnd.Name = "txtDeltaTapEnd"
        Me.txtDeltaTapEnd.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtDeltaTapEnd.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtDeltaTapEnd.PT_CtrlBlinkTime = 300
        Me.txtDeltaTapEnd.PT_CtrlEnableBlink = False
        Me.txtDeltaTapEnd.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDeltaTapEnd.PT_CtrlHasFocus = False
        Me.txtDeltaTapEnd.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDeltaTapEnd.PT_Multiplier = 1.0R
        Me.txtDeltaTapEnd.PT_ShowBackground = True
        Me.txtDeltaTapEnd.PT_ShowBtnCopy = False
        Me.txtDeltaTapEnd.PT_SourceValue = 0.0R
        Me.txtDeltaTapEnd.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDeltaTapEnd.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtDeltaTapEnd.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtDeltaTapEnd.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtDeltaTapEnd.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaTapEnd.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeltaTapEnd.PT_TxtFormatPrecision = 3
        Me.txtDeltaTapEnd.PT_TxtIncStepsBig = 1.0R
        Me.txtDeltaTapEnd.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtDeltaTapEnd.PT_TxtMaxValue = 999999.0R
        Me.txtDeltaTapEnd.PT_TxtMinValue = 0.0R
        Me.txtDeltaTapEnd.PT_TxtPrecision = 3
        Me.txtDeltaTapEnd.PT_TxtReadOnly = False
        Me.txtDeltaTapEnd.PT_TxtUnitsText = ""
        Me.txtDeltaTapEnd.PT_TxtValue = 0.0R
        Me.txtDeltaTapEnd.Size = New System.Drawing.Size(100, 26)
        Me.txtDeltaTapEnd.TabIndex = 60
        '
        'lblDeltaTapEnd
        '
        Me.lblDeltaTapEnd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaTapEnd.Location = New System.Drawing.Point(578, 32)
        Me.lblDeltaTapEnd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDeltaTapEnd.Name = "lblDeltaTapEnd"
        Me.lblDeltaTapEnd.Size = New System.Drawing.Size(250, 14)
        Me.lblDeltaTapEnd.TabIndex = 59
        Me.lblDeltaTapEnd.Text = "ΔT Tap changing end"
        Me.lblDeltaTapEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDeltaTapStart
        '
        Me.txtDeltaTapStart.BackColor = System.Drawing.SystemColors.Control
        Me.txtDeltaTapStart.Enabled = False
        Me.txtDeltaTapStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaTapStart.Location = New System.Drawing.Point(329, 26)
        Me.txtDeltaTapStart.Name = "txtDeltaTapStart"
        Me.txtDeltaTapStart.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtDeltaTapStart.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtDeltaTapStart.PT_CtrlBlinkTime = 300
        Me.txtDeltaTapStart.PT_CtrlEnableBlink = False
        Me.txtDeltaTapStart.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDeltaTapStart.PT_CtrlHasFocus = False
        Me.txtDeltaTapStart.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDeltaTapStart.PT_Multiplier = 1.0R
        Me.txtDeltaTapStart.PT_ShowBackground = True
        Me.txtDeltaTapStart.PT_ShowBtnCopy = False
        Me.txtDeltaTapStart.PT_SourceValue = 0.0R
        Me.txtDeltaTapStart.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDeltaTapStart.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtDeltaTapStart.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtDeltaTapStart.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtDeltaTapStart.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaTapStart.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeltaTapStart.PT_TxtFormatPrecision = 3
        Me.txtDeltaTapStart.PT_TxtIncStepsBig = 1.0R
        Me.txtDeltaTapStart.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtDeltaTapStart.PT_TxtMaxValue = 999999.0R
        Me.txtDeltaTapStart.PT_TxtMinValue = 0.0R
        Me.txtDeltaTapStart.PT_TxtPrecision = 3
        Me.txtDeltaTapStart.PT_TxtReadOnly = False
        Me.txtDeltaTapStart.PT_TxtUnitsText = ""
        Me.txtDeltaTapStart.PT_TxtValue = 0.0R
        Me.txtDeltaTapStart.Size = New System.Drawing.Size(100, 26)
        Me.txtDeltaTapStart.TabIndex = 58
        '
        'lblDeltaTapStart
        '
        Me.lblDeltaTapStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaTapStart.Location = New System.Drawing.Point(74, 32)
        Me.lblDeltaTapStart.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDeltaTapStart.Name = "lblDeltaTapStart"
        Me.lblDeltaTapStart.Size = New System.Drawing.Size(250, 14)
        Me.lblDeltaTapStart.TabIndex = 54
        Me.lblDeltaTapStart.Text = "ΔT Tap changing start"
        Me.lblDeltaTapStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(587, 697)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(2)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(165, 26)
        Me.btnReset.TabIndex = 25
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(921, 697)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(81, 26)
        Me.btnCancel.TabIndex = 26
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(836, 697)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(81, 26)
        Me.btnOk.TabIndex = 27
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'tbPhases
        '
        Me.tbPhases.Controls.Add(Me.tpPhaseA)
        Me.tbPhases.Controls.Add(Me.tpPhaseB)
        Me.tbPhases.Controls.Add(Me.tpPhaseC)
        Me.tbPhases.Location = New System.Drawing.Point(6, 8)
        Me.tbPhases.Margin = New System.Windows.Forms.Padding(2)
        Me.tbPhases.Name = "tbPhases"
        Me.tbPhases.SelectedIndex = 0
        Me.tbPhases.Size = New System.Drawing.Size(996, 619)
        Me.tbPhases.TabIndex = 28
        '
        'tpPhaseA
        '
        Me.tpPhaseA.BackColor = System.Drawing.SystemColors.Control
        Me.tpPhaseA.Controls.Add(Me.txtPhaseAMarkerC2Value)
        Me.tpPhaseA.Controls.Add(Me.txtPhaseAMarkerC1Value)
        Me.tpPhaseA.Controls.Add(Me.txtPhaseAMarkerBValue)
        Me.tpPhaseA.Controls.Add(Me.txtPhaseAMarkerAValue)
        Me.tpPhaseA.Controls.Add(Me.txtPhaseADeltaTTotal)
        Me.tpPhaseA.Controls.Add(Me.txtPhaseADeltaT3)
        Me.tpPhaseA.Controls.Add(Me.txtPhaseADeltaT2)
        Me.tpPhaseA.Controls.Add(Me.txtPhaseADeltaT1)
        Me.tpPhaseA.Controls.Add(Me.lblPhaseAMarkerC2)
        Me.tpPhaseA.Controls.Add(Me.lblPhaseAMarkerC1)
        Me.tpPhaseA.Controls.Add(Me.lblPhaseAMarkerB)
        Me.tpPhaseA.Controls.Add(Me.lblPhaseAMarkerA)
        Me.tpPhaseA.Controls.Add(Me.lblTTotalA)
        Me.tpPhaseA.Controls.Add(Me.lblDeltaT3A)
        Me.tpPhaseA.Controls.Add(Me.lblDeltaT2A)
        Me.tpPhaseA.Controls.Add(Me.lblDeltaT1A)
        Me.tpPhaseA.Controls.Add(Me.trbPhaseA_C2)
        Me.tpPhaseA.Controls.Add(Me.trbPhaseA_C1)
        Me.tpPhaseA.Controls.Add(Me.trbPhaseA_B)
        Me.tpPhaseA.Controls.Add(Me.trbPhaseA_A)
        Me.tpPhaseA.Controls.Add(Me.plotPhaseA)
        Me.tpPhaseA.Location = New System.Drawing.Point(10, 51)
        Me.tpPhaseA.Margin = New System.Windows.Forms.Padding(2)
        Me.tpPhaseA.Name = "tpPhaseA"
        Me.tpPhaseA.Padding = New System.Windows.Forms.Padding(2)
        Me.tpPhaseA.Size = New System.Drawing.Size(976, 558)
        Me.tpPhaseA.TabIndex = 0
        Me.tpPhaseA.Text = "Phase A"
        '
        'txtPhaseAMarkerC2Value
        '
        Me.txtPhaseAMarkerC2Value.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerC2Value.Enabled = False
        Me.txtPhaseAMarkerC2Value.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerC2Value.Location = New System.Drawing.Point(9, 459)
        Me.txtPhaseAMarkerC2Value.Name = "txtPhaseAMarkerC2Value"
        Me.txtPhaseAMarkerC2Value.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerC2Value.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerC2Value.PT_CtrlBlinkTime = 300
        Me.txtPhaseAMarkerC2Value.PT_CtrlEnableBlink = False
        Me.txtPhaseAMarkerC2Value.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerC2Value.PT_CtrlHasFocus = False
        Me.txtPhaseAMarkerC2Value.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerC2Value.PT_Multiplier = 1.0R
        Me.txtPhaseAMarkerC2Value.PT_ShowBackground = True
        Me.txtPhaseAMarkerC2Value.PT_ShowBtnCopy = False
        Me.txtPhaseAMarkerC2Value.PT_SourceValue = 0.0R
        Me.txtPhaseAMarkerC2Value.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseAMarkerC2Value.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseAMarkerC2Value.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerC2Value.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerC2Value.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerC2Value.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseAMarkerC2Value.PT_TxtFormatPrecision = 3
        Me.txtPhaseAMarkerC2Value.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseAMarkerC2Value.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseAMarkerC2Value.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseAMarkerC2Value.PT_TxtMinValue = 0.0R
        Me.txtPhaseAMarkerC2Value.PT_TxtPrecision = 3
        Me.txtPhaseAMarkerC2Value.PT_TxtReadOnly = False
        Me.txtPhaseAMarkerC2Value.PT_TxtUnitsText = ""
        Me.txtPhaseAMarkerC2Value.PT_TxtValue = 0.0R
        Me.txtPhaseAMarkerC2Value.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseAMarkerC2Value.TabIndex = 52
        '
        'txtPhaseAMarkerC1Value
        '
        Me.txtPhaseAMarkerC1Value.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerC1Value.Enabled = False
        Me.txtPhaseAMarkerC1Value.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerC1Value.Location = New System.Drawing.Point(9, 409)
        Me.txtPhaseAMarkerC1Value.Name = "txtPhaseAMarkerC1Value"
        Me.txtPhaseAMarkerC1Value.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerC1Value.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerC1Value.PT_CtrlBlinkTime = 300
        Me.txtPhaseAMarkerC1Value.PT_CtrlEnableBlink = False
        Me.txtPhaseAMarkerC1Value.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerC1Value.PT_CtrlHasFocus = False
        Me.txtPhaseAMarkerC1Value.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerC1Value.PT_Multiplier = 1.0R
        Me.txtPhaseAMarkerC1Value.PT_ShowBackground = True
        Me.txtPhaseAMarkerC1Value.PT_ShowBtnCopy = False
        Me.txtPhaseAMarkerC1Value.PT_SourceValue = 0.0R
        Me.txtPhaseAMarkerC1Value.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseAMarkerC1Value.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseAMarkerC1Value.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerC1Value.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerC1Value.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerC1Value.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseAMarkerC1Value.PT_TxtFormatPrecision = 3
        Me.txtPhaseAMarkerC1Value.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseAMarkerC1Value.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseAMarkerC1Value.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseAMarkerC1Value.PT_TxtMinValue = 0.0R
        Me.txtPhaseAMarkerC1Value.PT_TxtPrecision = 3
        Me.txtPhaseAMarkerC1Value.PT_TxtReadOnly = False
        Me.txtPhaseAMarkerC1Value.PT_TxtUnitsText = ""
        Me.txtPhaseAMarkerC1Value.PT_TxtValue = 0.0R
        Me.txtPhaseAMarkerC1Value.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseAMarkerC1Value.TabIndex = 51
        '
        'txtPhaseAMarkerBValue
        '
        Me.txtPhaseAMarkerBValue.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerBValue.Enabled = False
        Me.txtPhaseAMarkerBValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerBValue.Location = New System.Drawing.Point(9, 509)
        Me.txtPhaseAMarkerBValue.Name = "txtPhaseAMarkerBValue"
        Me.txtPhaseAMarkerBValue.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerBValue.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerBValue.PT_CtrlBlinkTime = 300
        Me.txtPhaseAMarkerBValue.PT_CtrlEnableBlink = False
        Me.txtPhaseAMarkerBValue.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerBValue.PT_CtrlHasFocus = False
        Me.txtPhaseAMarkerBValue.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerBValue.PT_Multiplier = 1.0R
        Me.txtPhaseAMarkerBValue.PT_ShowBackground = True
        Me.txtPhaseAMarkerBValue.PT_ShowBtnCopy = False
        Me.txtPhaseAMarkerBValue.PT_SourceValue = 0.0R
        Me.txtPhaseAMarkerBValue.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseAMarkerBValue.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseAMarkerBValue.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerBValue.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerBValue.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerBValue.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseAMarkerBValue.PT_TxtFormatPrecision = 3
        Me.txtPhaseAMarkerBValue.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseAMarkerBValue.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseAMarkerBValue.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseAMarkerBValue.PT_TxtMinValue = 0.0R
        Me.txtPhaseAMarkerBValue.PT_TxtPrecision = 3
        Me.txtPhaseAMarkerBValue.PT_TxtReadOnly = False
        Me.txtPhaseAMarkerBValue.PT_TxtUnitsText = ""
        Me.txtPhaseAMarkerBValue.PT_TxtValue = 0.0R
        Me.txtPhaseAMarkerBValue.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseAMarkerBValue.TabIndex = 50
        '
        'txtPhaseAMarkerAValue
        '
        Me.txtPhaseAMarkerAValue.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerAValue.Enabled = False
        Me.txtPhaseAMarkerAValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerAValue.Location = New System.Drawing.Point(9, 359)
        Me.txtPhaseAMarkerAValue.Name = "txtPhaseAMarkerAValue"
        Me.txtPhaseAMarkerAValue.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerAValue.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseAMarkerAValue.PT_CtrlBlinkTime = 300
        Me.txtPhaseAMarkerAValue.PT_CtrlEnableBlink = False
        Me.txtPhaseAMarkerAValue.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerAValue.PT_CtrlHasFocus = False
        Me.txtPhaseAMarkerAValue.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseAMarkerAValue.PT_Multiplier = 1.0R
        Me.txtPhaseAMarkerAValue.PT_ShowBackground = True
        Me.txtPhaseAMarkerAValue.PT_ShowBtnCopy = False
        Me.txtPhaseAMarkerAValue.PT_SourceValue = 0.0R
        Me.txtPhaseAMarkerAValue.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseAMarkerAValue.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseAMarkerAValue.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerAValue.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseAMarkerAValue.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseAMarkerAValue.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseAMarkerAValue.PT_TxtFormatPrecision = 3
        Me.txtPhaseAMarkerAValue.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseAMarkerAValue.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseAMarkerAValue.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseAMarkerAValue.PT_TxtMinValue = 0.0R
        Me.txtPhaseAMarkerAValue.PT_TxtPrecision = 3
        Me.txtPhaseAMarkerAValue.PT_TxtReadOnly = False
        Me.txtPhaseAMarkerAValue.PT_TxtUnitsText = ""
        Me.txtPhaseAMarkerAValue.PT_TxtValue = 0.0R
        Me.txtPhaseAMarkerAValue.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseAMarkerAValue.TabIndex = 49
        '
        'txtPhaseADeltaTTotal
        '
        Me.txtPhaseADeltaTTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaTTotal.Enabled = False
        Me.txtPhaseADeltaTTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaTTotal.Location = New System.Drawing.Point(829, 562)
        Me.txtPhaseADeltaTTotal.Name = "txtPhaseADeltaTTotal"
        Me.txtPhaseADeltaTTotal.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaTTotal.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaTTotal.PT_CtrlBlinkTime = 300
        Me.txtPhaseADeltaTTotal.PT_CtrlEnableBlink = False
        Me.txtPhaseADeltaTTotal.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaTTotal.PT_CtrlHasFocus = False
        Me.txtPhaseADeltaTTotal.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaTTotal.PT_Multiplier = 1.0R
        Me.txtPhaseADeltaTTotal.PT_ShowBackground = True
        Me.txtPhaseADeltaTTotal.PT_ShowBtnCopy = False
        Me.txtPhaseADeltaTTotal.PT_SourceValue = 0.0R
        Me.txtPhaseADeltaTTotal.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseADeltaTTotal.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseADeltaTTotal.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaTTotal.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaTTotal.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaTTotal.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseADeltaTTotal.PT_TxtFormatPrecision = 3
        Me.txtPhaseADeltaTTotal.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseADeltaTTotal.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseADeltaTTotal.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseADeltaTTotal.PT_TxtMinValue = 0.0R
        Me.txtPhaseADeltaTTotal.PT_TxtPrecision = 3
        Me.txtPhaseADeltaTTotal.PT_TxtReadOnly = False
        Me.txtPhaseADeltaTTotal.PT_TxtUnitsText = ""
        Me.txtPhaseADeltaTTotal.PT_TxtValue = 0.0R
        Me.txtPhaseADeltaTTotal.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseADeltaTTotal.TabIndex = 48
        '
        'txtPhaseADeltaT3
        '
        Me.txtPhaseADeltaT3.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT3.Enabled = False
        Me.txtPhaseADeltaT3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaT3.Location = New System.Drawing.Point(577, 562)
        Me.txtPhaseADeltaT3.Name = "txtPhaseADeltaT3"
        Me.txtPhaseADeltaT3.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT3.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT3.PT_CtrlBlinkTime = 300
        Me.txtPhaseADeltaT3.PT_CtrlEnableBlink = False
        Me.txtPhaseADeltaT3.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaT3.PT_CtrlHasFocus = False
        Me.txtPhaseADeltaT3.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaT3.PT_Multiplier = 1.0R
        Me.txtPhaseADeltaT3.PT_ShowBackground = True
        Me.txtPhaseADeltaT3.PT_ShowBtnCopy = False
        Me.txtPhaseADeltaT3.PT_SourceValue = 0.0R
        Me.txtPhaseADeltaT3.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseADeltaT3.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseADeltaT3.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaT3.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaT3.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaT3.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseADeltaT3.PT_TxtFormatPrecision = 3
        Me.txtPhaseADeltaT3.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseADeltaT3.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseADeltaT3.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseADeltaT3.PT_TxtMinValue = 0.0R
        Me.txtPhaseADeltaT3.PT_TxtPrecision = 3
        Me.txtPhaseADeltaT3.PT_TxtReadOnly = False
        Me.txtPhaseADeltaT3.PT_TxtUnitsText = ""
        Me.txtPhaseADeltaT3.PT_TxtValue = 0.0R
        Me.txtPhaseADeltaT3.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseADeltaT3.TabIndex = 47
        '
        'txtPhaseADeltaT2
        '
        Me.txtPhaseADeltaT2.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT2.Enabled = False
        Me.txtPhaseADeltaT2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaT2.Location = New System.Drawing.Point(325, 562)
        Me.txtPhaseADeltaT2.Name = "txtPhaseADeltaT2"
        Me.txtPhaseADeltaT2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT2.PT_CtrlBlinkTime = 300
        Me.txtPhaseADeltaT2.PT_CtrlEnableBlink = False
        Me.txtPhaseADeltaT2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaT2.PT_CtrlHasFocus = False
        Me.txtPhaseADeltaT2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaT2.PT_Multiplier = 1.0R
        Me.txtPhaseADeltaT2.PT_ShowBackground = True
        Me.txtPhaseADeltaT2.PT_ShowBtnCopy = False
        Me.txtPhaseADeltaT2.PT_SourceValue = 0.0R
        Me.txtPhaseADeltaT2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseADeltaT2.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseADeltaT2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaT2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaT2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaT2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseADeltaT2.PT_TxtFormatPrecision = 3
        Me.txtPhaseADeltaT2.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseADeltaT2.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseADeltaT2.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseADeltaT2.PT_TxtMinValue = 0.0R
        Me.txtPhaseADeltaT2.PT_TxtPrecision = 3
        Me.txtPhaseADeltaT2.PT_TxtReadOnly = False
        Me.txtPhaseADeltaT2.PT_TxtUnitsText = ""
        Me.txtPhaseADeltaT2.PT_TxtValue = 0.0R
        Me.txtPhaseADeltaT2.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseADeltaT2.TabIndex = 46
        '
        'txtPhaseADeltaT1
        '
        Me.txtPhaseADeltaT1.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT1.Enabled = False
        Me.txtPhaseADeltaT1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaT1.Location = New System.Drawing.Point(73, 562)
        Me.txtPhaseADeltaT1.Name = "txtPhaseADeltaT1"
        Me.txtPhaseADeltaT1.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT1.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseADeltaT1.PT_CtrlBlinkTime = 300
        Me.txtPhaseADeltaT1.PT_CtrlEnableBlink = False
        Me.txtPhaseADeltaT1.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaT1.PT_CtrlHasFocus = False
        Me.txtPhaseADeltaT1.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseADeltaT1.PT_Multiplier = 1.0R
        Me.txtPhaseADeltaT1.PT_ShowBackground = True
        Me.txtPhaseADeltaT1.PT_ShowBtnCopy = False
        Me.txtPhaseADeltaT1.PT_SourceValue = 0.0R
        Me.txtPhaseADeltaT1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseADeltaT1.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseADeltaT1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaT1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseADeltaT1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseADeltaT1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseADeltaT1.PT_TxtFormatPrecision = 3
        Me.txtPhaseADeltaT1.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseADeltaT1.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseADeltaT1.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseADeltaT1.PT_TxtMinValue = 0.0R
        Me.txtPhaseADeltaT1.PT_TxtPrecision = 3
        Me.txtPhaseADeltaT1.PT_TxtReadOnly = False
        Me.txtPhaseADeltaT1.PT_TxtUnitsText = ""
        Me.txtPhaseADeltaT1.PT_TxtValue = 0.0R
        Me.txtPhaseADeltaT1.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseADeltaT1.TabIndex = 45
        '
        'lblPhaseAMarkerC2
        '
        Me.lblPhaseAMarkerC2.AutoSize = True
        Me.lblPhaseAMarkerC2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseAMarkerC2.ForeColor = System.Drawing.Color.Magenta
        Me.lblPhaseAMarkerC2.Location = New System.Drawing.Point(6, 440)
        Me.lblPhaseAMarkerC2.Name = "lblPhaseAMarkerC2"
        Me.lblPhaseAMarkerC2.Size = New System.Drawing.Size(50, 33)
        Me.lblPhaseAMarkerC2.TabIndex = 44
        Me.lblPhaseAMarkerC2.Text = "C2"
        '
        'lblPhaseAMarkerC1
        '
        Me.lblPhaseAMarkerC1.AutoSize = True
        Me.lblPhaseAMarkerC1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseAMarkerC1.ForeColor = System.Drawing.Color.Blue
        Me.lblPhaseAMarkerC1.Location = New System.Drawing.Point(6, 390)
        Me.lblPhaseAMarkerC1.Name = "lblPhaseAMarkerC1"
        Me.lblPhaseAMarkerC1.Size = New System.Drawing.Size(50, 33)
        Me.lblPhaseAMarkerC1.TabIndex = 43
        Me.lblPhaseAMarkerC1.Text = "C1"
        '
        'lblPhaseAMarkerB
        '
        Me.lblPhaseAMarkerB.AutoSize = True
        Me.lblPhaseAMarkerB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseAMarkerB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPhaseAMarkerB.Location = New System.Drawing.Point(6, 490)
        Me.lblPhaseAMarkerB.Name = "lblPhaseAMarkerB"
        Me.lblPhaseAMarkerB.Size = New System.Drawing.Size(34, 33)
        Me.lblPhaseAMarkerB.TabIndex = 42
        Me.lblPhaseAMarkerB.Text = "B"
        '
        'lblPhaseAMarkerA
        '
        Me.lblPhaseAMarkerA.AutoSize = True
        Me.lblPhaseAMarkerA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseAMarkerA.ForeColor = System.Drawing.Color.Red
        Me.lblPhaseAMarkerA.Location = New System.Drawing.Point(6, 340)
        Me.lblPhaseAMarkerA.Name = "lblPhaseAMarkerA"
        Me.lblPhaseAMarkerA.Size = New System.Drawing.Size(33, 33)
        Me.lblPhaseAMarkerA.TabIndex = 41
        Me.lblPhaseAMarkerA.Text = "A"
        '
        'lblTTotalA
        '
        Me.lblTTotalA.AutoSize = True
        Me.lblTTotalA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTotalA.Location = New System.Drawing.Point(829, 545)
        Me.lblTTotalA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTTotalA.Name = "lblTTotalA"
        Me.lblTTotalA.Size = New System.Drawing.Size(99, 33)
        Me.lblTTotalA.TabIndex = 38
        Me.lblTTotalA.Text = "T Total"
        Me.lblTTotalA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeltaT3A
        '
        Me.lblDeltaT3A.AutoSize = True
        Me.lblDeltaT3A.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaT3A.Location = New System.Drawing.Point(577, 545)
        Me.lblDeltaT3A.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDeltaT3A.Name = "lblDeltaT3A"
        Me.lblDeltaT3A.Size = New System.Drawing.Size(63, 33)
        Me.lblDeltaT3A.TabIndex = 36
        Me.lblDeltaT3A.Text = "ΔT3"
        Me.lblDeltaT3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeltaT2A
        '
        Me.lblDeltaT2A.AutoSize = True
        Me.lblDeltaT2A.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaT2A.Location = New System.Drawing.Point(325, 545)
        Me.lblDeltaT2A.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDeltaT2A.Name = "lblDeltaT2A"
        Me.lblDeltaT2A.Size = New System.Drawing.Size(63, 33)
        Me.lblDeltaT2A.TabIndex = 34
        Me.lblDeltaT2A.Text = "ΔT2"
        Me.lblDeltaT2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeltaT1A
        '
        Me.lblDeltaT1A.AutoSize = True
        Me.lblDeltaT1A.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaT1A.Location = New System.Drawing.Point(73, 545)
        Me.lblDeltaT1A.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDeltaT1A.Name = "lblDeltaT1A"
        Me.lblDeltaT1A.Size = New System.Drawing.Size(63, 33)
        Me.lblDeltaT1A.TabIndex = 32
        Me.lblDeltaT1A.Text = "ΔT1"
        Me.lblDeltaT1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trbPhaseA_C2
        '
        Me.trbPhaseA_C2.Location = New System.Drawing.Point(94, 440)
        Me.trbPhaseA_C2.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseA_C2.Name = "trbPhaseA_C2"
        Me.trbPhaseA_C2.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseA_C2.TabIndex = 31
        Me.trbPhaseA_C2.Tag = "3"
        '
        'trbPhaseA_C1
        '
        Me.trbPhaseA_C1.Location = New System.Drawing.Point(94, 390)
        Me.trbPhaseA_C1.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseA_C1.Name = "trbPhaseA_C1"
        Me.trbPhaseA_C1.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseA_C1.TabIndex = 30
        Me.trbPhaseA_C1.Tag = "2"
        '
        'trbPhaseA_B
        '
        Me.trbPhaseA_B.Location = New System.Drawing.Point(94, 490)
        Me.trbPhaseA_B.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseA_B.Name = "trbPhaseA_B"
        Me.trbPhaseA_B.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseA_B.TabIndex = 29
        Me.trbPhaseA_B.Tag = "1"
        '
        'trbPhaseA_A
        '
        Me.trbPhaseA_A.Location = New System.Drawing.Point(94, 340)
        Me.trbPhaseA_A.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseA_A.Name = "trbPhaseA_A"
        Me.trbPhaseA_A.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseA_A.TabIndex = 28
        Me.trbPhaseA_A.Tag = "0"
        '
        'plotPhaseA
        '
        Me.plotPhaseA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plotPhaseA.BackColor = System.Drawing.Color.White
        Me.plotPhaseA.Location = New System.Drawing.Point(9, 4)
        Me.plotPhaseA.Margin = New System.Windows.Forms.Padding(2)
        Me.plotPhaseA.Name = "plotPhaseA"
        Me.plotPhaseA.PanCursor = System.Windows.Forms.Cursors.Hand
        Me.plotPhaseA.Size = New System.Drawing.Size(960, 292)
        Me.plotPhaseA.TabIndex = 24
        Me.plotPhaseA.Text = "Plot2"
        Me.plotPhaseA.ZoomHorizontalCursor = System.Windows.Forms.Cursors.SizeWE
        Me.plotPhaseA.ZoomRectangleCursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.plotPhaseA.ZoomVerticalCursor = System.Windows.Forms.Cursors.SizeNS
        '
        'tpPhaseB
        '
        Me.tpPhaseB.BackColor = System.Drawing.SystemColors.Control
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBMarkerC2Value)
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBMarkerC1Value)
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBMarkerBValue)
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBMarkerAValue)
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBDeltaTTotal)
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBDeltaT3)
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBDeltaT2)
        Me.tpPhaseB.Controls.Add(Me.txtPhaseBDeltaT1)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBDeltaTTotal)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBDeltaT3)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBDeltaT2)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBDeltaT1)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBMarkerC2)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBMarkerC1)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBMarkerB)
        Me.tpPhaseB.Controls.Add(Me.lblPhaseBMarkerA)
        Me.tpPhaseB.Controls.Add(Me.trbPhaseB_C2)
        Me.tpPhaseB.Controls.Add(Me.trbPhaseB_C1)
        Me.tpPhaseB.Controls.Add(Me.trbPhaseB_B)
        Me.tpPhaseB.Controls.Add(Me.trbPhaseB_A)
        Me.tpPhaseB.Controls.Add(Me.plotPhaseB)
        Me.tpPhaseB.Location = New System.Drawing.Point(10, 47)
        Me.tpPhaseB.Margin = New System.Windows.Forms.Padding(2)
        Me.tpPhaseB.Name = "tpPhaseB"
        Me.tpPhaseB.Padding = New System.Windows.Forms.Padding(2)
        Me.tpPhaseB.Size = New System.Drawing.Size(976, 562)
        Me.tpPhaseB.TabIndex = 1
        Me.tpPhaseB.Text = "Phase B"
        '
        'txtPhaseBMarkerC2Value
        '
        Me.txtPhaseBMarkerC2Value.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerC2Value.Enabled = False
        Me.txtPhaseBMarkerC2Value.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerC2Value.Location = New System.Drawing.Point(9, 459)
        Me.txtPhaseBMarkerC2Value.Name = "txtPhaseBMarkerC2Value"
        Me.txtPhaseBMarkerC2Value.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerC2Value.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerC2Value.PT_CtrlBlinkTime = 300
        Me.txtPhaseBMarkerC2Value.PT_CtrlEnableBlink = False
        Me.txtPhaseBMarkerC2Value.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerC2Value.PT_CtrlHasFocus = False
        Me.txtPhaseBMarkerC2Value.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerC2Value.PT_Multiplier = 1.0R
        Me.txtPhaseBMarkerC2Value.PT_ShowBackground = True
        Me.txtPhaseBMarkerC2Value.PT_ShowBtnCopy = False
        Me.txtPhaseBMarkerC2Value.PT_SourceValue = 0.0R
        Me.txtPhaseBMarkerC2Value.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBMarkerC2Value.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBMarkerC2Value.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerC2Value.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerC2Value.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerC2Value.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBMarkerC2Value.PT_TxtFormatPrecision = 3
        Me.txtPhaseBMarkerC2Value.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBMarkerC2Value.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBMarkerC2Value.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBMarkerC2Value.PT_TxtMinValue = 0.0R
        Me.txtPhaseBMarkerC2Value.PT_TxtPrecision = 3
        Me.txtPhaseBMarkerC2Value.PT_TxtReadOnly = False
        Me.txtPhaseBMarkerC2Value.PT_TxtUnitsText = ""
        Me.txtPhaseBMarkerC2Value.PT_TxtValue = 0.0R
        Me.txtPhaseBMarkerC2Value.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseBMarkerC2Value.TabIndex = 64
        '
        'txtPhaseBMarkerC1Value
        '
        Me.txtPhaseBMarkerC1Value.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerC1Value.Enabled = False
        Me.txtPhaseBMarkerC1Value.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerC1Value.Location = New System.Drawing.Point(9, 409)
        Me.txtPhaseBMarkerC1Value.Name = "txtPhaseBMarkerC1Value"
        Me.txtPhaseBMarkerC1Value.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerC1Value.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerC1Value.PT_CtrlBlinkTime = 300
        Me.txtPhaseBMarkerC1Value.PT_CtrlEnableBlink = False
        Me.txtPhaseBMarkerC1Value.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerC1Value.PT_CtrlHasFocus = False
        Me.txtPhaseBMarkerC1Value.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerC1Value.PT_Multiplier = 1.0R
        Me.txtPhaseBMarkerC1Value.PT_ShowBackground = True
        Me.txtPhaseBMarkerC1Value.PT_ShowBtnCopy = False
        Me.txtPhaseBMarkerC1Value.PT_SourceValue = 0.0R
        Me.txtPhaseBMarkerC1Value.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBMarkerC1Value.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBMarkerC1Value.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerC1Value.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerC1Value.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerC1Value.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBMarkerC1Value.PT_TxtFormatPrecision = 3
        Me.txtPhaseBMarkerC1Value.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBMarkerC1Value.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBMarkerC1Value.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBMarkerC1Value.PT_TxtMinValue = 0.0R
        Me.txtPhaseBMarkerC1Value.PT_TxtPrecision = 3
        Me.txtPhaseBMarkerC1Value.PT_TxtReadOnly = False
        Me.txtPhaseBMarkerC1Value.PT_TxtUnitsText = ""
        Me.txtPhaseBMarkerC1Value.PT_TxtValue = 0.0R
        Me.txtPhaseBMarkerC1Value.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseBMarkerC1Value.TabIndex = 63
        '
        'txtPhaseBMarkerBValue
        '
        Me.txtPhaseBMarkerBValue.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerBValue.Enabled = False
        Me.txtPhaseBMarkerBValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerBValue.Location = New System.Drawing.Point(9, 509)
        Me.txtPhaseBMarkerBValue.Name = "txtPhaseBMarkerBValue"
        Me.txtPhaseBMarkerBValue.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerBValue.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerBValue.PT_CtrlBlinkTime = 300
        Me.txtPhaseBMarkerBValue.PT_CtrlEnableBlink = False
        Me.txtPhaseBMarkerBValue.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerBValue.PT_CtrlHasFocus = False
        Me.txtPhaseBMarkerBValue.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerBValue.PT_Multiplier = 1.0R
        Me.txtPhaseBMarkerBValue.PT_ShowBackground = True
        Me.txtPhaseBMarkerBValue.PT_ShowBtnCopy = False
        Me.txtPhaseBMarkerBValue.PT_SourceValue = 0.0R
        Me.txtPhaseBMarkerBValue.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBMarkerBValue.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBMarkerBValue.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerBValue.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerBValue.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerBValue.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBMarkerBValue.PT_TxtFormatPrecision = 3
        Me.txtPhaseBMarkerBValue.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBMarkerBValue.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBMarkerBValue.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBMarkerBValue.PT_TxtMinValue = 0.0R
        Me.txtPhaseBMarkerBValue.PT_TxtPrecision = 3
        Me.txtPhaseBMarkerBValue.PT_TxtReadOnly = False
        Me.txtPhaseBMarkerBValue.PT_TxtUnitsText = ""
        Me.txtPhaseBMarkerBValue.PT_TxtValue = 0.0R
        Me.txtPhaseBMarkerBValue.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseBMarkerBValue.TabIndex = 62
        '
        'txtPhaseBMarkerAValue
        '
        Me.txtPhaseBMarkerAValue.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerAValue.Enabled = False
        Me.txtPhaseBMarkerAValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerAValue.Location = New System.Drawing.Point(9, 359)
        Me.txtPhaseBMarkerAValue.Name = "txtPhaseBMarkerAValue"
        Me.txtPhaseBMarkerAValue.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerAValue.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBMarkerAValue.PT_CtrlBlinkTime = 300
        Me.txtPhaseBMarkerAValue.PT_CtrlEnableBlink = False
        Me.txtPhaseBMarkerAValue.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerAValue.PT_CtrlHasFocus = False
        Me.txtPhaseBMarkerAValue.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBMarkerAValue.PT_Multiplier = 1.0R
        Me.txtPhaseBMarkerAValue.PT_ShowBackground = True
        Me.txtPhaseBMarkerAValue.PT_ShowBtnCopy = False
        Me.txtPhaseBMarkerAValue.PT_SourceValue = 0.0R
        Me.txtPhaseBMarkerAValue.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBMarkerAValue.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBMarkerAValue.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerAValue.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBMarkerAValue.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBMarkerAValue.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBMarkerAValue.PT_TxtFormatPrecision = 3
        Me.txtPhaseBMarkerAValue.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBMarkerAValue.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBMarkerAValue.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBMarkerAValue.PT_TxtMinValue = 0.0R
        Me.txtPhaseBMarkerAValue.PT_TxtPrecision = 3
        Me.txtPhaseBMarkerAValue.PT_TxtReadOnly = False
        Me.txtPhaseBMarkerAValue.PT_TxtUnitsText = ""
        Me.txtPhaseBMarkerAValue.PT_TxtValue = 0.0R
        Me.txtPhaseBMarkerAValue.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseBMarkerAValue.TabIndex = 61
        '
        'txtPhaseBDeltaTTotal
        '
        Me.txtPhaseBDeltaTTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaTTotal.Enabled = False
        Me.txtPhaseBDeltaTTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaTTotal.Location = New System.Drawing.Point(829, 562)
        Me.txtPhaseBDeltaTTotal.Name = "txtPhaseBDeltaTTotal"
        Me.txtPhaseBDeltaTTotal.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaTTotal.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaTTotal.PT_CtrlBlinkTime = 300
        Me.txtPhaseBDeltaTTotal.PT_CtrlEnableBlink = False
        Me.txtPhaseBDeltaTTotal.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaTTotal.PT_CtrlHasFocus = False
        Me.txtPhaseBDeltaTTotal.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaTTotal.PT_Multiplier = 1.0R
        Me.txtPhaseBDeltaTTotal.PT_ShowBackground = True
        Me.txtPhaseBDeltaTTotal.PT_ShowBtnCopy = False
        Me.txtPhaseBDeltaTTotal.PT_SourceValue = 0.0R
        Me.txtPhaseBDeltaTTotal.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBDeltaTTotal.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBDeltaTTotal.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaTTotal.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaTTotal.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaTTotal.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBDeltaTTotal.PT_TxtFormatPrecision = 3
        Me.txtPhaseBDeltaTTotal.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBDeltaTTotal.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBDeltaTTotal.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBDeltaTTotal.PT_TxtMinValue = 0.0R
        Me.txtPhaseBDeltaTTotal.PT_TxtPrecision = 3
        Me.txtPhaseBDeltaTTotal.PT_TxtReadOnly = False
        Me.txtPhaseBDeltaTTotal.PT_TxtUnitsText = ""
        Me.txtPhaseBDeltaTTotal.PT_TxtValue = 0.0R
        Me.txtPhaseBDeltaTTotal.Size = New System.Drawing.Size(97, 26)
        Me.txtPhaseBDeltaTTotal.TabIndex = 60
        '
        'txtPhaseBDeltaT3
        '
        Me.txtPhaseBDeltaT3.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT3.Enabled = False
        Me.txtPhaseBDeltaT3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaT3.Location = New System.Drawing.Point(577, 562)
        Me.txtPhaseBDeltaT3.Name = "txtPhaseBDeltaT3"
        Me.txtPhaseBDeltaT3.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT3.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT3.PT_CtrlBlinkTime = 300
        Me.txtPhaseBDeltaT3.PT_CtrlEnableBlink = False
        Me.txtPhaseBDeltaT3.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaT3.PT_CtrlHasFocus = False
        Me.txtPhaseBDeltaT3.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaT3.PT_Multiplier = 1.0R
        Me.txtPhaseBDeltaT3.PT_ShowBackground = True
        Me.txtPhaseBDeltaT3.PT_ShowBtnCopy = False
        Me.txtPhaseBDeltaT3.PT_SourceValue = 0.0R
        Me.txtPhaseBDeltaT3.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBDeltaT3.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBDeltaT3.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaT3.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaT3.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaT3.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBDeltaT3.PT_TxtFormatPrecision = 3
        Me.txtPhaseBDeltaT3.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBDeltaT3.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBDeltaT3.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBDeltaT3.PT_TxtMinValue = 0.0R
        Me.txtPhaseBDeltaT3.PT_TxtPrecision = 3
        Me.txtPhaseBDeltaT3.PT_TxtReadOnly = False
        Me.txtPhaseBDeltaT3.PT_TxtUnitsText = ""
        Me.txtPhaseBDeltaT3.PT_TxtValue = 0.0R
        Me.txtPhaseBDeltaT3.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseBDeltaT3.TabIndex = 59
        '
        'txtPhaseBDeltaT2
        '
        Me.txtPhaseBDeltaT2.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT2.Enabled = False
        Me.txtPhaseBDeltaT2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaT2.Location = New System.Drawing.Point(325, 562)
        Me.txtPhaseBDeltaT2.Name = "txtPhaseBDeltaT2"
        Me.txtPhaseBDeltaT2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT2.PT_CtrlBlinkTime = 300
        Me.txtPhaseBDeltaT2.PT_CtrlEnableBlink = False
        Me.txtPhaseBDeltaT2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaT2.PT_CtrlHasFocus = False
        Me.txtPhaseBDeltaT2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaT2.PT_Multiplier = 1.0R
        Me.txtPhaseBDeltaT2.PT_ShowBackground = True
        Me.txtPhaseBDeltaT2.PT_ShowBtnCopy = False
        Me.txtPhaseBDeltaT2.PT_SourceValue = 0.0R
        Me.txtPhaseBDeltaT2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBDeltaT2.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBDeltaT2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaT2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaT2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaT2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBDeltaT2.PT_TxtFormatPrecision = 3
        Me.txtPhaseBDeltaT2.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBDeltaT2.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBDeltaT2.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBDeltaT2.PT_TxtMinValue = 0.0R
        Me.txtPhaseBDeltaT2.PT_TxtPrecision = 3
        Me.txtPhaseBDeltaT2.PT_TxtReadOnly = False
        Me.txtPhaseBDeltaT2.PT_TxtUnitsText = ""
        Me.txtPhaseBDeltaT2.PT_TxtValue = 0.0R
        Me.txtPhaseBDeltaT2.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseBDeltaT2.TabIndex = 58
        '
        'txtPhaseBDeltaT1
        '
        Me.txtPhaseBDeltaT1.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT1.Enabled = False
        Me.txtPhaseBDeltaT1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaT1.Location = New System.Drawing.Point(73, 562)
        Me.txtPhaseBDeltaT1.Name = "txtPhaseBDeltaT1"
        Me.txtPhaseBDeltaT1.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT1.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseBDeltaT1.PT_CtrlBlinkTime = 300
        Me.txtPhaseBDeltaT1.PT_CtrlEnableBlink = False
        Me.txtPhaseBDeltaT1.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaT1.PT_CtrlHasFocus = False
        Me.txtPhaseBDeltaT1.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseBDeltaT1.PT_Multiplier = 1.0R
        Me.txtPhaseBDeltaT1.PT_ShowBackground = True
        Me.txtPhaseBDeltaT1.PT_ShowBtnCopy = False
        Me.txtPhaseBDeltaT1.PT_SourceValue = 0.0R
        Me.txtPhaseBDeltaT1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseBDeltaT1.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseBDeltaT1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaT1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseBDeltaT1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseBDeltaT1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseBDeltaT1.PT_TxtFormatPrecision = 3
        Me.txtPhaseBDeltaT1.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseBDeltaT1.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseBDeltaT1.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseBDeltaT1.PT_TxtMinValue = 0.0R
        Me.txtPhaseBDeltaT1.PT_TxtPrecision = 3
        Me.txtPhaseBDeltaT1.PT_TxtReadOnly = False
        Me.txtPhaseBDeltaT1.PT_TxtUnitsText = ""
        Me.txtPhaseBDeltaT1.PT_TxtValue = 0.0R
        Me.txtPhaseBDeltaT1.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseBDeltaT1.TabIndex = 57
        '
        'lblPhaseBDeltaTTotal
        '
        Me.lblPhaseBDeltaTTotal.AutoSize = True
        Me.lblPhaseBDeltaTTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBDeltaTTotal.Location = New System.Drawing.Point(829, 545)
        Me.lblPhaseBDeltaTTotal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseBDeltaTTotal.Name = "lblPhaseBDeltaTTotal"
        Me.lblPhaseBDeltaTTotal.Size = New System.Drawing.Size(99, 33)
        Me.lblPhaseBDeltaTTotal.TabIndex = 56
        Me.lblPhaseBDeltaTTotal.Text = "T Total"
        Me.lblPhaseBDeltaTTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseBDeltaT3
        '
        Me.lblPhaseBDeltaT3.AutoSize = True
        Me.lblPhaseBDeltaT3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBDeltaT3.Location = New System.Drawing.Point(577, 545)
        Me.lblPhaseBDeltaT3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseBDeltaT3.Name = "lblPhaseBDeltaT3"
        Me.lblPhaseBDeltaT3.Size = New System.Drawing.Size(63, 33)
        Me.lblPhaseBDeltaT3.TabIndex = 55
        Me.lblPhaseBDeltaT3.Text = "ΔT3"
        Me.lblPhaseBDeltaT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseBDeltaT2
        '
        Me.lblPhaseBDeltaT2.AutoSize = True
        Me.lblPhaseBDeltaT2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBDeltaT2.Location = New System.Drawing.Point(325, 545)
        Me.lblPhaseBDeltaT2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseBDeltaT2.Name = "lblPhaseBDeltaT2"
        Me.lblPhaseBDeltaT2.Size = New System.Drawing.Size(63, 33)
        Me.lblPhaseBDeltaT2.TabIndex = 54
        Me.lblPhaseBDeltaT2.Text = "ΔT2"
        Me.lblPhaseBDeltaT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseBDeltaT1
        '
        Me.lblPhaseBDeltaT1.AutoSize = True
        Me.lblPhaseBDeltaT1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBDeltaT1.Location = New System.Drawing.Point(73, 545)
        Me.lblPhaseBDeltaT1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseBDeltaT1.Name = "lblPhaseBDeltaT1"
        Me.lblPhaseBDeltaT1.Size = New System.Drawing.Size(63, 33)
        Me.lblPhaseBDeltaT1.TabIndex = 53
        Me.lblPhaseBDeltaT1.Text = "ΔT1"
        Me.lblPhaseBDeltaT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseBMarkerC2
        '
        Me.lblPhaseBMarkerC2.AutoSize = True
        Me.lblPhaseBMarkerC2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBMarkerC2.ForeColor = System.Drawing.Color.Magenta
        Me.lblPhaseBMarkerC2.Location = New System.Drawing.Point(6, 440)
        Me.lblPhaseBMarkerC2.Name = "lblPhaseBMarkerC2"
        Me.lblPhaseBMarkerC2.Size = New System.Drawing.Size(50, 33)
        Me.lblPhaseBMarkerC2.TabIndex = 52
        Me.lblPhaseBMarkerC2.Text = "C2"
        '
        'lblPhaseBMarkerC1
        '
        Me.lblPhaseBMarkerC1.AutoSize = True
        Me.lblPhaseBMarkerC1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBMarkerC1.ForeColor = System.Drawing.Color.Blue
        Me.lblPhaseBMarkerC1.Location = New System.Drawing.Point(6, 390)
        Me.lblPhaseBMarkerC1.Name = "lblPhaseBMarkerC1"
        Me.lblPhaseBMarkerC1.Size = New System.Drawing.Size(50, 33)
        Me.lblPhaseBMarkerC1.TabIndex = 51
        Me.lblPhaseBMarkerC1.Text = "C1"
        '
        'lblPhaseBMarkerB
        '
        Me.lblPhaseBMarkerB.AutoSize = True
        Me.lblPhaseBMarkerB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBMarkerB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPhaseBMarkerB.Location = New System.Drawing.Point(6, 490)
        Me.lblPhaseBMarkerB.Name = "lblPhaseBMarkerB"
        Me.lblPhaseBMarkerB.Size = New System.Drawing.Size(34, 33)
        Me.lblPhaseBMarkerB.TabIndex = 50
        Me.lblPhaseBMarkerB.Text = "B"
        '
        'lblPhaseBMarkerA
        '
        Me.lblPhaseBMarkerA.AutoSize = True
        Me.lblPhaseBMarkerA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseBMarkerA.ForeColor = System.Drawing.Color.Red
        Me.lblPhaseBMarkerA.Location = New System.Drawing.Point(6, 340)
        Me.lblPhaseBMarkerA.Name = "lblPhaseBMarkerA"
        Me.lblPhaseBMarkerA.Size = New System.Drawing.Size(33, 33)
        Me.lblPhaseBMarkerA.TabIndex = 49
        Me.lblPhaseBMarkerA.Text = "A"
        '
        'trbPhaseB_C2
        '
        Me.trbPhaseB_C2.Location = New System.Drawing.Point(94, 440)
        Me.trbPhaseB_C2.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseB_C2.Name = "trbPhaseB_C2"
        Me.trbPhaseB_C2.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseB_C2.TabIndex = 48
        Me.trbPhaseB_C2.Tag = "3"
        '
        'trbPhaseB_C1
        '
        Me.trbPhaseB_C1.Location = New System.Drawing.Point(94, 390)
        Me.trbPhaseB_C1.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseB_C1.Name = "trbPhaseB_C1"
        Me.trbPhaseB_C1.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseB_C1.TabIndex = 47
        Me.trbPhaseB_C1.Tag = "2"
        '
        'trbPhaseB_B
        '
        Me.trbPhaseB_B.Location = New System.Drawing.Point(94, 490)
        Me.trbPhaseB_B.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseB_B.Name = "trbPhaseB_B"
        Me.trbPhaseB_B.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseB_B.TabIndex = 46
        Me.trbPhaseB_B.Tag = "1"
        '
        'trbPhaseB_A
        '
        Me.trbPhaseB_A.Location = New System.Drawing.Point(94, 340)
        Me.trbPhaseB_A.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseB_A.Name = "trbPhaseB_A"
        Me.trbPhaseB_A.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseB_A.TabIndex = 45
        Me.trbPhaseB_A.Tag = "0"
        '
        'plotPhaseB
        '
        Me.plotPhaseB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plotPhaseB.BackColor = System.Drawing.Color.White
        Me.plotPhaseB.Location = New System.Drawing.Point(9, 4)
        Me.plotPhaseB.Margin = New System.Windows.Forms.Padding(2)
        Me.plotPhaseB.Name = "plotPhaseB"
        Me.plotPhaseB.PanCursor = System.Windows.Forms.Cursors.Hand
        Me.plotPhaseB.Size = New System.Drawing.Size(960, 306)
        Me.plotPhaseB.TabIndex = 29
        Me.plotPhaseB.Text = "Plot2"
        Me.plotPhaseB.ZoomHorizontalCursor = System.Windows.Forms.Cursors.SizeWE
        Me.plotPhaseB.ZoomRectangleCursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.plotPhaseB.ZoomVerticalCursor = System.Windows.Forms.Cursors.SizeNS
        '
        'tpPhaseC
        '
        Me.tpPhaseC.BackColor = System.Drawing.SystemColors.Control
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCMarkerC2Value)
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCMarkerC1Value)
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCMarkerBValue)
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCMarkerAValue)
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCDeltaTTotal)
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCDeltaT3)
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCDeltaT2)
        Me.tpPhaseC.Controls.Add(Me.txtPhaseCDeltaT1)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCDeltaTTotal)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCDeltaT3)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCDeltaT2)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCDeltaT1)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCMarkerC2)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCMarkerC1)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCMarkerB)
        Me.tpPhaseC.Controls.Add(Me.lblPhaseCMarkerA)
        Me.tpPhaseC.Controls.Add(Me.trbPhaseC_C2)
        Me.tpPhaseC.Controls.Add(Me.trbPhaseC_C1)
        Me.tpPhaseC.Controls.Add(Me.trbPhaseC_B)
        Me.tpPhaseC.Controls.Add(Me.trbPhaseC_A)
        Me.tpPhaseC.Controls.Add(Me.plotPhaseC)
        Me.tpPhaseC.Location = New System.Drawing.Point(10, 47)
        Me.tpPhaseC.Margin = New System.Windows.Forms.Padding(2)
        Me.tpPhaseC.Name = "tpPhaseC"
        Me.tpPhaseC.Size = New System.Drawing.Size(976, 562)
        Me.tpPhaseC.TabIndex = 2
        Me.tpPhaseC.Text = "Phase C"
        '
        'txtPhaseCMarkerC2Value
        '
        Me.txtPhaseCMarkerC2Value.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerC2Value.Enabled = False
        Me.txtPhaseCMarkerC2Value.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerC2Value.Location = New System.Drawing.Point(9, 459)
        Me.txtPhaseCMarkerC2Value.Name = "txtPhaseCMarkerC2Value"
        Me.txtPhaseCMarkerC2Value.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerC2Value.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerC2Value.PT_CtrlBlinkTime = 300
        Me.txtPhaseCMarkerC2Value.PT_CtrlEnableBlink = False
        Me.txtPhaseCMarkerC2Value.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerC2Value.PT_CtrlHasFocus = False
        Me.txtPhaseCMarkerC2Value.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerC2Value.PT_Multiplier = 1.0R
        Me.txtPhaseCMarkerC2Value.PT_ShowBackground = True
        Me.txtPhaseCMarkerC2Value.PT_ShowBtnCopy = False
        Me.txtPhaseCMarkerC2Value.PT_SourceValue = 0.0R
        Me.txtPhaseCMarkerC2Value.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCMarkerC2Value.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCMarkerC2Value.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerC2Value.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerC2Value.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerC2Value.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCMarkerC2Value.PT_TxtFormatPrecision = 3
        Me.txtPhaseCMarkerC2Value.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCMarkerC2Value.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCMarkerC2Value.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCMarkerC2Value.PT_TxtMinValue = 0.0R
        Me.txtPhaseCMarkerC2Value.PT_TxtPrecision = 3
        Me.txtPhaseCMarkerC2Value.PT_TxtReadOnly = False
        Me.txtPhaseCMarkerC2Value.PT_TxtUnitsText = ""
        Me.txtPhaseCMarkerC2Value.PT_TxtValue = 0.0R
        Me.txtPhaseCMarkerC2Value.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseCMarkerC2Value.TabIndex = 64
        '
        'txtPhaseCMarkerC1Value
        '
        Me.txtPhaseCMarkerC1Value.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerC1Value.Enabled = False
        Me.txtPhaseCMarkerC1Value.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerC1Value.Location = New System.Drawing.Point(9, 409)
        Me.txtPhaseCMarkerC1Value.Name = "txtPhaseCMarkerC1Value"
        Me.txtPhaseCMarkerC1Value.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerC1Value.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerC1Value.PT_CtrlBlinkTime = 300
        Me.txtPhaseCMarkerC1Value.PT_CtrlEnableBlink = False
        Me.txtPhaseCMarkerC1Value.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerC1Value.PT_CtrlHasFocus = False
        Me.txtPhaseCMarkerC1Value.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerC1Value.PT_Multiplier = 1.0R
        Me.txtPhaseCMarkerC1Value.PT_ShowBackground = True
        Me.txtPhaseCMarkerC1Value.PT_ShowBtnCopy = False
        Me.txtPhaseCMarkerC1Value.PT_SourceValue = 0.0R
        Me.txtPhaseCMarkerC1Value.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCMarkerC1Value.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCMarkerC1Value.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerC1Value.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerC1Value.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerC1Value.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCMarkerC1Value.PT_TxtFormatPrecision = 3
        Me.txtPhaseCMarkerC1Value.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCMarkerC1Value.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCMarkerC1Value.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCMarkerC1Value.PT_TxtMinValue = 0.0R
        Me.txtPhaseCMarkerC1Value.PT_TxtPrecision = 3
        Me.txtPhaseCMarkerC1Value.PT_TxtReadOnly = False
        Me.txtPhaseCMarkerC1Value.PT_TxtUnitsText = ""
        Me.txtPhaseCMarkerC1Value.PT_TxtValue = 0.0R
        Me.txtPhaseCMarkerC1Value.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseCMarkerC1Value.TabIndex = 63
        '
        'txtPhaseCMarkerBValue
        '
        Me.txtPhaseCMarkerBValue.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerBValue.Enabled = False
        Me.txtPhaseCMarkerBValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerBValue.Location = New System.Drawing.Point(9, 509)
        Me.txtPhaseCMarkerBValue.Name = "txtPhaseCMarkerBValue"
        Me.txtPhaseCMarkerBValue.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerBValue.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerBValue.PT_CtrlBlinkTime = 300
        Me.txtPhaseCMarkerBValue.PT_CtrlEnableBlink = False
        Me.txtPhaseCMarkerBValue.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerBValue.PT_CtrlHasFocus = False
        Me.txtPhaseCMarkerBValue.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerBValue.PT_Multiplier = 1.0R
        Me.txtPhaseCMarkerBValue.PT_ShowBackground = True
        Me.txtPhaseCMarkerBValue.PT_ShowBtnCopy = False
        Me.txtPhaseCMarkerBValue.PT_SourceValue = 0.0R
        Me.txtPhaseCMarkerBValue.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCMarkerBValue.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCMarkerBValue.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerBValue.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerBValue.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerBValue.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCMarkerBValue.PT_TxtFormatPrecision = 3
        Me.txtPhaseCMarkerBValue.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCMarkerBValue.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCMarkerBValue.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCMarkerBValue.PT_TxtMinValue = 0.0R
        Me.txtPhaseCMarkerBValue.PT_TxtPrecision = 3
        Me.txtPhaseCMarkerBValue.PT_TxtReadOnly = False
        Me.txtPhaseCMarkerBValue.PT_TxtUnitsText = ""
        Me.txtPhaseCMarkerBValue.PT_TxtValue = 0.0R
        Me.txtPhaseCMarkerBValue.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseCMarkerBValue.TabIndex = 62
        '
        'txtPhaseCMarkerAValue
        '
        Me.txtPhaseCMarkerAValue.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerAValue.Enabled = False
        Me.txtPhaseCMarkerAValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerAValue.Location = New System.Drawing.Point(9, 359)
        Me.txtPhaseCMarkerAValue.Name = "txtPhaseCMarkerAValue"
        Me.txtPhaseCMarkerAValue.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerAValue.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCMarkerAValue.PT_CtrlBlinkTime = 300
        Me.txtPhaseCMarkerAValue.PT_CtrlEnableBlink = False
        Me.txtPhaseCMarkerAValue.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerAValue.PT_CtrlHasFocus = False
        Me.txtPhaseCMarkerAValue.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCMarkerAValue.PT_Multiplier = 1.0R
        Me.txtPhaseCMarkerAValue.PT_ShowBackground = True
        Me.txtPhaseCMarkerAValue.PT_ShowBtnCopy = False
        Me.txtPhaseCMarkerAValue.PT_SourceValue = 0.0R
        Me.txtPhaseCMarkerAValue.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCMarkerAValue.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCMarkerAValue.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerAValue.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCMarkerAValue.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCMarkerAValue.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCMarkerAValue.PT_TxtFormatPrecision = 3
        Me.txtPhaseCMarkerAValue.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCMarkerAValue.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCMarkerAValue.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCMarkerAValue.PT_TxtMinValue = 0.0R
        Me.txtPhaseCMarkerAValue.PT_TxtPrecision = 3
        Me.txtPhaseCMarkerAValue.PT_TxtReadOnly = False
        Me.txtPhaseCMarkerAValue.PT_TxtUnitsText = ""
        Me.txtPhaseCMarkerAValue.PT_TxtValue = 0.0R
        Me.txtPhaseCMarkerAValue.Size = New System.Drawing.Size(80, 26)
        Me.txtPhaseCMarkerAValue.TabIndex = 61
        '
        'txtPhaseCDeltaTTotal
        '
        Me.txtPhaseCDeltaTTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaTTotal.Enabled = False
        Me.txtPhaseCDeltaTTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaTTotal.Location = New System.Drawing.Point(829, 562)
        Me.txtPhaseCDeltaTTotal.Name = "txtPhaseCDeltaTTotal"
        Me.txtPhaseCDeltaTTotal.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaTTotal.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaTTotal.PT_CtrlBlinkTime = 300
        Me.txtPhaseCDeltaTTotal.PT_CtrlEnableBlink = False
        Me.txtPhaseCDeltaTTotal.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaTTotal.PT_CtrlHasFocus = False
        Me.txtPhaseCDeltaTTotal.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaTTotal.PT_Multiplier = 1.0R
        Me.txtPhaseCDeltaTTotal.PT_ShowBackground = True
        Me.txtPhaseCDeltaTTotal.PT_ShowBtnCopy = False
        Me.txtPhaseCDeltaTTotal.PT_SourceValue = 0.0R
        Me.txtPhaseCDeltaTTotal.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCDeltaTTotal.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCDeltaTTotal.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaTTotal.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaTTotal.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaTTotal.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCDeltaTTotal.PT_TxtFormatPrecision = 3
        Me.txtPhaseCDeltaTTotal.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCDeltaTTotal.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCDeltaTTotal.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCDeltaTTotal.PT_TxtMinValue = 0.0R
        Me.txtPhaseCDeltaTTotal.PT_TxtPrecision = 3
        Me.txtPhaseCDeltaTTotal.PT_TxtReadOnly = False
        Me.txtPhaseCDeltaTTotal.PT_TxtUnitsText = ""
        Me.txtPhaseCDeltaTTotal.PT_TxtValue = 0.0R
        Me.txtPhaseCDeltaTTotal.Size = New System.Drawing.Size(97, 26)
        Me.txtPhaseCDeltaTTotal.TabIndex = 60
        '
        'txtPhaseCDeltaT3
        '
        Me.txtPhaseCDeltaT3.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT3.Enabled = False
        Me.txtPhaseCDeltaT3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaT3.Location = New System.Drawing.Point(577, 562)
        Me.txtPhaseCDeltaT3.Name = "txtPhaseCDeltaT3"
        Me.txtPhaseCDeltaT3.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT3.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT3.PT_CtrlBlinkTime = 300
        Me.txtPhaseCDeltaT3.PT_CtrlEnableBlink = False
        Me.txtPhaseCDeltaT3.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaT3.PT_CtrlHasFocus = False
        Me.txtPhaseCDeltaT3.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaT3.PT_Multiplier = 1.0R
        Me.txtPhaseCDeltaT3.PT_ShowBackground = True
        Me.txtPhaseCDeltaT3.PT_ShowBtnCopy = False
        Me.txtPhaseCDeltaT3.PT_SourceValue = 0.0R
        Me.txtPhaseCDeltaT3.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCDeltaT3.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCDeltaT3.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaT3.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaT3.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaT3.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCDeltaT3.PT_TxtFormatPrecision = 3
        Me.txtPhaseCDeltaT3.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCDeltaT3.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCDeltaT3.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCDeltaT3.PT_TxtMinValue = 0.0R
        Me.txtPhaseCDeltaT3.PT_TxtPrecision = 3
        Me.txtPhaseCDeltaT3.PT_TxtReadOnly = False
        Me.txtPhaseCDeltaT3.PT_TxtUnitsText = ""
        Me.txtPhaseCDeltaT3.PT_TxtValue = 0.0R
        Me.txtPhaseCDeltaT3.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseCDeltaT3.TabIndex = 59
        '
        'txtPhaseCDeltaT2
        '
        Me.txtPhaseCDeltaT2.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT2.Enabled = False
        Me.txtPhaseCDeltaT2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaT2.Location = New System.Drawing.Point(325, 562)
        Me.txtPhaseCDeltaT2.Name = "txtPhaseCDeltaT2"
        Me.txtPhaseCDeltaT2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT2.PT_CtrlBlinkTime = 300
        Me.txtPhaseCDeltaT2.PT_CtrlEnableBlink = False
        Me.txtPhaseCDeltaT2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaT2.PT_CtrlHasFocus = False
        Me.txtPhaseCDeltaT2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaT2.PT_Multiplier = 1.0R
        Me.txtPhaseCDeltaT2.PT_ShowBackground = True
        Me.txtPhaseCDeltaT2.PT_ShowBtnCopy = False
        Me.txtPhaseCDeltaT2.PT_SourceValue = 0.0R
        Me.txtPhaseCDeltaT2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCDeltaT2.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCDeltaT2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaT2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaT2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaT2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCDeltaT2.PT_TxtFormatPrecision = 3
        Me.txtPhaseCDeltaT2.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCDeltaT2.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCDeltaT2.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCDeltaT2.PT_TxtMinValue = 0.0R
        Me.txtPhaseCDeltaT2.PT_TxtPrecision = 3
        Me.txtPhaseCDeltaT2.PT_TxtReadOnly = False
        Me.txtPhaseCDeltaT2.PT_TxtUnitsText = ""
        Me.txtPhaseCDeltaT2.PT_TxtValue = 0.0R
        Me.txtPhaseCDeltaT2.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseCDeltaT2.TabIndex = 58
        '
        'txtPhaseCDeltaT1
        '
        Me.txtPhaseCDeltaT1.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT1.Enabled = False
        Me.txtPhaseCDeltaT1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaT1.Location = New System.Drawing.Point(73, 562)
        Me.txtPhaseCDeltaT1.Name = "txtPhaseCDeltaT1"
        Me.txtPhaseCDeltaT1.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT1.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPhaseCDeltaT1.PT_CtrlBlinkTime = 300
        Me.txtPhaseCDeltaT1.PT_CtrlEnableBlink = False
        Me.txtPhaseCDeltaT1.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaT1.PT_CtrlHasFocus = False
        Me.txtPhaseCDeltaT1.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPhaseCDeltaT1.PT_Multiplier = 1.0R
        Me.txtPhaseCDeltaT1.PT_ShowBackground = True
        Me.txtPhaseCDeltaT1.PT_ShowBtnCopy = False
        Me.txtPhaseCDeltaT1.PT_SourceValue = 0.0R
        Me.txtPhaseCDeltaT1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPhaseCDeltaT1.PT_TxtBackColor = System.Drawing.SystemColors.ControlLight
        Me.txtPhaseCDeltaT1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaT1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPhaseCDeltaT1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseCDeltaT1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhaseCDeltaT1.PT_TxtFormatPrecision = 3
        Me.txtPhaseCDeltaT1.PT_TxtIncStepsBig = 1.0R
        Me.txtPhaseCDeltaT1.PT_TxtIncStepsLittle = 0.10000000000000001R
        Me.txtPhaseCDeltaT1.PT_TxtMaxValue = 999999.0R
        Me.txtPhaseCDeltaT1.PT_TxtMinValue = 0.0R
        Me.txtPhaseCDeltaT1.PT_TxtPrecision = 3
        Me.txtPhaseCDeltaT1.PT_TxtReadOnly = False
        Me.txtPhaseCDeltaT1.PT_TxtUnitsText = ""
        Me.txtPhaseCDeltaT1.PT_TxtValue = 0.0R
        Me.txtPhaseCDeltaT1.Size = New System.Drawing.Size(100, 26)
        Me.txtPhaseCDeltaT1.TabIndex = 57
        '
        'lblPhaseCDeltaTTotal
        '
        Me.lblPhaseCDeltaTTotal.AutoSize = True
        Me.lblPhaseCDeltaTTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCDeltaTTotal.Location = New System.Drawing.Point(829, 545)
        Me.lblPhaseCDeltaTTotal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseCDeltaTTotal.Name = "lblPhaseCDeltaTTotal"
        Me.lblPhaseCDeltaTTotal.Size = New System.Drawing.Size(99, 33)
        Me.lblPhaseCDeltaTTotal.TabIndex = 56
        Me.lblPhaseCDeltaTTotal.Text = "T Total"
        Me.lblPhaseCDeltaTTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseCDeltaT3
        '
        Me.lblPhaseCDeltaT3.AutoSize = True
        Me.lblPhaseCDeltaT3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCDeltaT3.Location = New System.Drawing.Point(577, 545)
        Me.lblPhaseCDeltaT3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseCDeltaT3.Name = "lblPhaseCDeltaT3"
        Me.lblPhaseCDeltaT3.Size = New System.Drawing.Size(63, 33)
        Me.lblPhaseCDeltaT3.TabIndex = 55
        Me.lblPhaseCDeltaT3.Text = "ΔT3"
        Me.lblPhaseCDeltaT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseCDeltaT2
        '
        Me.lblPhaseCDeltaT2.AutoSize = True
        Me.lblPhaseCDeltaT2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCDeltaT2.Location = New System.Drawing.Point(325, 545)
        Me.lblPhaseCDeltaT2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseCDeltaT2.Name = "lblPhaseCDeltaT2"
        Me.lblPhaseCDeltaT2.Size = New System.Drawing.Size(63, 33)
        Me.lblPhaseCDeltaT2.TabIndex = 54
        Me.lblPhaseCDeltaT2.Text = "ΔT2"
        Me.lblPhaseCDeltaT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseCDeltaT1
        '
        Me.lblPhaseCDeltaT1.AutoSize = True
        Me.lblPhaseCDeltaT1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCDeltaT1.Location = New System.Drawing.Point(73, 545)
        Me.lblPhaseCDeltaT1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPhaseCDeltaT1.Name = "lblPhaseCDeltaT1"
        Me.lblPhaseCDeltaT1.Size = New System.Drawing.Size(63, 33)
        Me.lblPhaseCDeltaT1.TabIndex = 53
        Me.lblPhaseCDeltaT1.Text = "ΔT1"
        Me.lblPhaseCDeltaT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPhaseCMarkerC2
        '
        Me.lblPhaseCMarkerC2.AutoSize = True
        Me.lblPhaseCMarkerC2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCMarkerC2.ForeColor = System.Drawing.Color.Magenta
        Me.lblPhaseCMarkerC2.Location = New System.Drawing.Point(6, 440)
        Me.lblPhaseCMarkerC2.Name = "lblPhaseCMarkerC2"
        Me.lblPhaseCMarkerC2.Size = New System.Drawing.Size(50, 33)
        Me.lblPhaseCMarkerC2.TabIndex = 52
        Me.lblPhaseCMarkerC2.Text = "C2"
        '
        'lblPhaseCMarkerC1
        '
        Me.lblPhaseCMarkerC1.AutoSize = True
        Me.lblPhaseCMarkerC1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCMarkerC1.ForeColor = System.Drawing.Color.Blue
        Me.lblPhaseCMarkerC1.Location = New System.Drawing.Point(6, 390)
        Me.lblPhaseCMarkerC1.Name = "lblPhaseCMarkerC1"
        Me.lblPhaseCMarkerC1.Size = New System.Drawing.Size(50, 33)
        Me.lblPhaseCMarkerC1.TabIndex = 51
        Me.lblPhaseCMarkerC1.Text = "C1"
        '
        'lblPhaseCMarkerB
        '
        Me.lblPhaseCMarkerB.AutoSize = True
        Me.lblPhaseCMarkerB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCMarkerB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPhaseCMarkerB.Location = New System.Drawing.Point(6, 490)
        Me.lblPhaseCMarkerB.Name = "lblPhaseCMarkerB"
        Me.lblPhaseCMarkerB.Size = New System.Drawing.Size(34, 33)
        Me.lblPhaseCMarkerB.TabIndex = 50
        Me.lblPhaseCMarkerB.Text = "B"
        '
        'lblPhaseCMarkerA
        '
        Me.lblPhaseCMarkerA.AutoSize = True
        Me.lblPhaseCMarkerA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCMarkerA.ForeColor = System.Drawing.Color.Red
        Me.lblPhaseCMarkerA.Location = New System.Drawing.Point(6, 340)
        Me.lblPhaseCMarkerA.Name = "lblPhaseCMarkerA"
        Me.lblPhaseCMarkerA.Size = New System.Drawing.Size(33, 33)
        Me.lblPhaseCMarkerA.TabIndex = 49
        Me.lblPhaseCMarkerA.Text = "A"
        '
        'trbPhaseC_C2
        '
        Me.trbPhaseC_C2.Location = New System.Drawing.Point(94, 440)
        Me.trbPhaseC_C2.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseC_C2.Name = "trbPhaseC_C2"
        Me.trbPhaseC_C2.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseC_C2.TabIndex = 48
        Me.trbPhaseC_C2.Tag = "3"
        '
        'trbPhaseC_C1
        '
        Me.trbPhaseC_C1.Location = New System.Drawing.Point(94, 390)
        Me.trbPhaseC_C1.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseC_C1.Name = "trbPhaseC_C1"
        Me.trbPhaseC_C1.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseC_C1.TabIndex = 47
        Me.trbPhaseC_C1.Tag = "2"
        '
        'trbPhaseC_B
        '
        Me.trbPhaseC_B.Location = New System.Drawing.Point(94, 490)
        Me.trbPhaseC_B.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseC_B.Name = "trbPhaseC_B"
        Me.trbPhaseC_B.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseC_B.TabIndex = 46
        Me.trbPhaseC_B.Tag = "1"
        '
        'trbPhaseC_A
        '
        Me.trbPhaseC_A.Location = New System.Drawing.Point(94, 340)
        Me.trbPhaseC_A.Margin = New System.Windows.Forms.Padding(2)
        Me.trbPhaseC_A.Name = "trbPhaseC_A"
        Me.trbPhaseC_A.Size = New System.Drawing.Size(875, 101)
        Me.trbPhaseC_A.TabIndex = 45
        Me.trbPhaseC_A.Tag = "0"
        '
        'plotPhaseC
        '
        Me.plotPhaseC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plotPhaseC.BackColor = System.Drawing.Color.White
        Me.plotPhaseC.Location = New System.Drawing.Point(9, 4)
        Me.plotPhaseC.Margin = New System.Windows.Forms.Padding(2)
        Me.plotPhaseC.Name = "plotPhaseC"
        Me.plotPhaseC.PanCursor = System.Windows.Forms.Cursors.Hand
        Me.plotPhaseC.Size = New System.Drawing.Size(960, 306)
        Me.plotPhaseC.TabIndex = 30
        Me.plotPhaseC.Text = "Plot2"
        Me.plotPhaseC.ZoomHorizontalCursor = System.Windows.Forms.Cursors.SizeWE
        Me.plotPhaseC.ZoomRectangleCursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.plotPhaseC.ZoomVerticalCursor = System.Windows.Forms.Cursors.SizeNS
        '
        'cmbPlotZoomType
        '
        Me.cmbPlotZoomType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlotZoomType.FormattingEnabled = True
        Me.cmbPlotZoomType.Location = New System.Drawing.Point(83, 700)
        Me.cmbPlotZoomType.Name = "cmbPlotZoomType"
        Me.cmbPlotZoomType.Size = New System.Drawing.Size(126, 41)
        Me.cmbPlotZoomType.TabIndex = 29
        '
        'btnPlotResetZoom
        '
        Me.btnPlotResetZoom.Location = New System.Drawing.Point(335, 697)
        Me.btnPlotResetZoom.Name = "btnPlotResetZoom"
        Me.btnPlotResetZoom.Size = New System.Drawing.Size(165, 26)
        Me.btnPlotResetZoom.TabIndex = 30
        Me.btnPlotResetZoom.Text = "Reset zoom"
        Me.btnPlotResetZoom.UseVisualStyleBackColor = True
        '
        'frmTimingShifting
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.btnPlotResetZoom)
        Me.Controls.Add(Me.cmbPlotZoomType)
        Me.Controls.Add(Me.tbPhases)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.grpPhaseAll)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimingShifting"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TimingShifting"
        Me.TopMost = True
        Me.grpPhaseAll.ResumeLayout(False)
        Me.tbPhases.ResumeLayout(False)
        Me.tpPhaseA.ResumeLayout(False)
        Me.tpPhaseA.PerformLayout()
        CType(Me.trbPhaseA_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseA_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseA_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseA_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPhaseB.ResumeLayout(False)
        Me.tpPhaseB.PerformLayout()
        CType(Me.trbPhaseB_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseB_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseB_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseB_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPhaseC.ResumeLayout(False)
        Me.tpPhaseC.PerformLayout()
        CType(Me.trbPhaseC_C2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseC_C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseC_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbPhaseC_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
