<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCTLowPower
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTLowPower))
        Me.pnlCTLowPower = New System.Windows.Forms.Panel()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResPolarity = New System.Windows.Forms.TextBox()
        Me.txtResErrorPer100 = New Ext_Controls.Ext_Textbox()
        Me.txtResRatio = New Ext_Controls.Ext_Textbox()
        Me.txtResCorrectedVSec = New Ext_Controls.Ext_Textbox()
        Me.lblResRatio = New System.Windows.Forms.Label()
        Me.lblResCorrectedVSec = New System.Windows.Forms.Label()
        Me.lblResErrorPer100 = New System.Windows.Forms.Label()
        Me.lblResPolarity = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.chkManualReading = New System.Windows.Forms.CheckBox()
        Me.txtMeasVSecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblMeasIPrimary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondaryAngle = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomRatio = New Ext_Controls.Ext_Textbox()
        Me.txtNomVSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtNomIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblNomIPrimary = New System.Windows.Forms.Label()
        Me.lblNomVSecondary = New System.Windows.Forms.Label()
        Me.lblNomRatio = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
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
        Me.pnlCTLowPower.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCTLowPower
        '
        Me.pnlCTLowPower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCTLowPower.Controls.Add(Me.gboResults)
        Me.pnlCTLowPower.Controls.Add(Me.gboMeasures)
        Me.pnlCTLowPower.Controls.Add(Me.gboNominal)
        Me.pnlCTLowPower.Controls.Add(Me.gboTestValues)
        Me.pnlCTLowPower.Location = New System.Drawing.Point(0, 144)
        Me.pnlCTLowPower.Name = "pnlCTLowPower"
        Me.pnlCTLowPower.Size = New System.Drawing.Size(679, 323)
        Me.pnlCTLowPower.TabIndex = 4
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResPolarity)
        Me.gboResults.Controls.Add(Me.txtResErrorPer100)
        Me.gboResults.Controls.Add(Me.txtResRatio)
        Me.gboResults.Controls.Add(Me.txtResCorrectedVSec)
        Me.gboResults.Controls.Add(Me.lblResRatio)
        Me.gboResults.Controls.Add(Me.lblResCorrectedVSec)
        Me.gboResults.Controls.Add(Me.lblResErrorPer100)
        Me.gboResults.Controls.Add(Me.lblResPolarity)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 225)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(679, 97)
        Me.gboResults.TabIndex = 44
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
        Me.txtResPolarity.TabIndex = 22
        '
        'txtResErrorPer100
        '
        Me.txtResErrorPer100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.Enabled = False
        Me.txtResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResErrorPer100.Location = New System.Drawing.Point(481, 60)
        Me.txtResErrorPer100.Name = "txtResErrorPer100"
        Me.txtResErrorPer100.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.PT_CtrlBlinkTime = 300
        Me.txtResErrorPer100.PT_CtrlEnableBlink = False
        Me.txtResErrorPer100.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtResErrorPer100.PT_CtrlHasFocus = False
        Me.txtResErrorPer100.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtResErrorPer100.PT_TxtValue = 0.0R
        Me.txtResErrorPer100.Size = New System.Drawing.Size(139, 28)
        Me.txtResErrorPer100.TabIndex = 21
        '
        'txtResRatio
        '
        Me.txtResRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.Enabled = False
        Me.txtResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResRatio.Location = New System.Drawing.Point(481, 26)
        Me.txtResRatio.Name = "txtResRatio"
        Me.txtResRatio.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.PT_CtrlBlinkTime = 300
        Me.txtResRatio.PT_CtrlEnableBlink = False
        Me.txtResRatio.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtResRatio.PT_CtrlHasFocus = False
        Me.txtResRatio.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtResRatio.PT_TxtUnitsText = "A/V"
        Me.txtResRatio.PT_TxtValue = 100.0R
        Me.txtResRatio.Size = New System.Drawing.Size(139, 28)
        Me.txtResRatio.TabIndex = 20
        '
        'txtResCorrectedVSec
        '
        Me.txtResCorrectedVSec.BackColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedVSec.Enabled = False
        Me.txtResCorrectedVSec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCorrectedVSec.Location = New System.Drawing.Point(168, 26)
        Me.txtResCorrectedVSec.Name = "txtResCorrectedVSec"
        Me.txtResCorrectedVSec.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedVSec.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedVSec.PT_CtrlBlinkTime = 300
        Me.txtResCorrectedVSec.PT_CtrlEnableBlink = False
        Me.txtResCorrectedVSec.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtResCorrectedVSec.PT_CtrlHasFocus = False
        Me.txtResCorrectedVSec.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtResCorrectedVSec.PT_Multiplier = 1.0R
        Me.txtResCorrectedVSec.PT_ShowBackground = True
        Me.txtResCorrectedVSec.PT_ShowBtnCopy = False
        Me.txtResCorrectedVSec.PT_SourceValue = 0.0R
        Me.txtResCorrectedVSec.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResCorrectedVSec.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResCorrectedVSec.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResCorrectedVSec.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResCorrectedVSec.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCorrectedVSec.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResCorrectedVSec.PT_TxtFormatPrecision = 3
        Me.txtResCorrectedVSec.PT_TxtIncStepsBig = 1.0R
        Me.txtResCorrectedVSec.PT_TxtIncStepsLittle = 0.1R
        Me.txtResCorrectedVSec.PT_TxtMaxValue = 999999.0R
        Me.txtResCorrectedVSec.PT_TxtMinValue = 0.0R
        Me.txtResCorrectedVSec.PT_TxtPrecision = 3
        Me.txtResCorrectedVSec.PT_TxtReadOnly = False
        Me.txtResCorrectedVSec.PT_TxtUnitsText = "V"
        Me.txtResCorrectedVSec.PT_TxtValue = 100.0R
        Me.txtResCorrectedVSec.Size = New System.Drawing.Size(139, 28)
        Me.txtResCorrectedVSec.TabIndex = 18
        '
        'lblResRatio
        '
        Me.lblResRatio.AutoSize = True
        Me.lblResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResRatio.Location = New System.Drawing.Point(336, 26)
        Me.lblResRatio.Name = "lblResRatio"
        Me.lblResRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblResRatio.TabIndex = 17
        Me.lblResRatio.Text = "Ratio:"
        '
        'lblResCorrectedVSec
        '
        Me.lblResCorrectedVSec.AutoSize = True
        Me.lblResCorrectedVSec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResCorrectedVSec.Location = New System.Drawing.Point(9, 26)
        Me.lblResCorrectedVSec.Name = "lblResCorrectedVSec"
        Me.lblResCorrectedVSec.Size = New System.Drawing.Size(101, 14)
        Me.lblResCorrectedVSec.TabIndex = 4
        Me.lblResCorrectedVSec.Text = "Corrected V Sec:"
        '
        'lblResErrorPer100
        '
        Me.lblResErrorPer100.AutoSize = True
        Me.lblResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResErrorPer100.Location = New System.Drawing.Point(336, 61)
        Me.lblResErrorPer100.Name = "lblResErrorPer100"
        Me.lblResErrorPer100.Size = New System.Drawing.Size(84, 14)
        Me.lblResErrorPer100.TabIndex = 15
        Me.lblResErrorPer100.Text = "Ratio % error:"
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
        Me.gboMeasures.Controls.Add(Me.chkManualReading)
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.lblMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondaryAngle)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 130)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(679, 95)
        Me.gboMeasures.TabIndex = 41
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measured "
        '
        'chkManualReading
        '
        Me.chkManualReading.AutoSize = True
        Me.chkManualReading.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkManualReading.Location = New System.Drawing.Point(340, 65)
        Me.chkManualReading.Name = "chkManualReading"
        Me.chkManualReading.Size = New System.Drawing.Size(107, 18)
        Me.chkManualReading.TabIndex = 15
        Me.chkManualReading.Text = "Manual reading"
        Me.chkManualReading.UseVisualStyleBackColor = True
        '
        'txtMeasVSecondaryAngle
        '
        Me.txtMeasVSecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.Enabled = False
        Me.txtMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondaryAngle.Location = New System.Drawing.Point(481, 26)
        Me.txtMeasVSecondaryAngle.Name = "txtMeasVSecondaryAngle"
        Me.txtMeasVSecondaryAngle.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.PT_CtrlBlinkTime = 300
        Me.txtMeasVSecondaryAngle.PT_CtrlEnableBlink = False
        Me.txtMeasVSecondaryAngle.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasVSecondaryAngle.PT_CtrlHasFocus = False
        Me.txtMeasVSecondaryAngle.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtMeasVSecondaryAngle.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVSecondaryAngle.TabIndex = 14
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
        Me.txtMeasVSecondary.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasVSecondary.PT_CtrlHasFocus = False
        Me.txtMeasVSecondary.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtMeasVSecondary.PT_TxtValue = 100.0R
        Me.txtMeasVSecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVSecondary.TabIndex = 13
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
        Me.txtMeasIPrimary.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasIPrimary.PT_CtrlHasFocus = False
        Me.txtMeasIPrimary.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtMeasIPrimary.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasIPrimary.TabIndex = 12
        '
        'lblMeasIPrimary
        '
        Me.lblMeasIPrimary.AutoSize = True
        Me.lblMeasIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasIPrimary.Location = New System.Drawing.Point(9, 26)
        Me.lblMeasIPrimary.Name = "lblMeasIPrimary"
        Me.lblMeasIPrimary.Size = New System.Drawing.Size(94, 14)
        Me.lblMeasIPrimary.TabIndex = 4
        Me.lblMeasIPrimary.Text = "Primary current:"
        '
        'lblMeasVSecondary
        '
        Me.lblMeasVSecondary.AutoSize = True
        Me.lblMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondary.Location = New System.Drawing.Point(9, 60)
        Me.lblMeasVSecondary.Name = "lblMeasVSecondary"
        Me.lblMeasVSecondary.Size = New System.Drawing.Size(112, 14)
        Me.lblMeasVSecondary.TabIndex = 0
        Me.lblMeasVSecondary.Text = "Secondary voltage:"
        '
        'lblMeasVSecondaryAngle
        '
        Me.lblMeasVSecondaryAngle.AutoSize = True
        Me.lblMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondaryAngle.Location = New System.Drawing.Point(340, 32)
        Me.lblMeasVSecondaryAngle.Name = "lblMeasVSecondaryAngle"
        Me.lblMeasVSecondaryAngle.Size = New System.Drawing.Size(15, 13)
        Me.lblMeasVSecondaryAngle.TabIndex = 2
        Me.lblMeasVSecondaryAngle.Text = "f:"
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomRatio)
        Me.gboNominal.Controls.Add(Me.txtNomVSecondary)
        Me.gboNominal.Controls.Add(Me.txtNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomVSecondary)
        Me.gboNominal.Controls.Add(Me.lblNomRatio)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 130)
        Me.gboNominal.TabIndex = 4
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomRatio
        '
        Me.txtNomRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomRatio.Enabled = False
        Me.txtNomRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomRatio.Location = New System.Drawing.Point(168, 95)
        Me.txtNomRatio.Name = "txtNomRatio"
        Me.txtNomRatio.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomRatio.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomRatio.PT_CtrlBlinkTime = 300
        Me.txtNomRatio.PT_CtrlEnableBlink = False
        Me.txtNomRatio.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtNomRatio.PT_CtrlHasFocus = False
        Me.txtNomRatio.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtNomRatio.PT_Multiplier = 1.0R
        Me.txtNomRatio.PT_ShowBackground = True
        Me.txtNomRatio.PT_ShowBtnCopy = False
        Me.txtNomRatio.PT_SourceValue = 0.0R
        Me.txtNomRatio.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomRatio.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomRatio.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomRatio.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomRatio.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomRatio.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomRatio.PT_TxtFormatPrecision = 4
        Me.txtNomRatio.PT_TxtIncStepsBig = 1.0R
        Me.txtNomRatio.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomRatio.PT_TxtMaxValue = 999999.0R
        Me.txtNomRatio.PT_TxtMinValue = 0.0R
        Me.txtNomRatio.PT_TxtPrecision = 4
        Me.txtNomRatio.PT_TxtReadOnly = False
        Me.txtNomRatio.PT_TxtUnitsText = "A/V"
        Me.txtNomRatio.PT_TxtValue = 5.0R
        Me.txtNomRatio.Size = New System.Drawing.Size(139, 28)
        Me.txtNomRatio.TabIndex = 13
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
        Me.txtNomVSecondary.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtNomVSecondary.PT_CtrlHasFocus = False
        Me.txtNomVSecondary.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtNomVSecondary.PT_TxtValue = 5.0R
        Me.txtNomVSecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomVSecondary.TabIndex = 12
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
        Me.txtNomIPrimary.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtNomIPrimary.PT_CtrlHasFocus = False
        Me.txtNomIPrimary.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtNomIPrimary.PT_TxtValue = 25.0R
        Me.txtNomIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomIPrimary.TabIndex = 11
        '
        'lblNomIPrimary
        '
        Me.lblNomIPrimary.AutoSize = True
        Me.lblNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIPrimary.Location = New System.Drawing.Point(9, 26)
        Me.lblNomIPrimary.Name = "lblNomIPrimary"
        Me.lblNomIPrimary.Size = New System.Drawing.Size(95, 14)
        Me.lblNomIPrimary.TabIndex = 10
        Me.lblNomIPrimary.Text = "Primary Current:"
        '
        'lblNomVSecondary
        '
        Me.lblNomVSecondary.AutoSize = True
        Me.lblNomVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomVSecondary.Location = New System.Drawing.Point(9, 60)
        Me.lblNomVSecondary.Name = "lblNomVSecondary"
        Me.lblNomVSecondary.Size = New System.Drawing.Size(114, 14)
        Me.lblNomVSecondary.TabIndex = 8
        Me.lblNomVSecondary.Text = "Secondary Voltage:"
        '
        'lblNomRatio
        '
        Me.lblNomRatio.AutoSize = True
        Me.lblNomRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomRatio.Location = New System.Drawing.Point(9, 95)
        Me.lblNomRatio.Name = "lblNomRatio"
        Me.lblNomRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblNomRatio.TabIndex = 9
        Me.lblNomRatio.Text = "Ratio:"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestI)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestI)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(316, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(366, 130)
        Me.gboTestValues.TabIndex = 5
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
        Me.txtTestFrequency.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtTestFrequency.PT_CtrlHasFocus = False
        Me.txtTestFrequency.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtTestFrequency.PT_TxtFormatPrecision = 2
        Me.txtTestFrequency.PT_TxtIncStepsBig = 1.0R
        Me.txtTestFrequency.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestFrequency.PT_TxtMaxValue = 500.0R
        Me.txtTestFrequency.PT_TxtMinValue = 15.0R
        Me.txtTestFrequency.PT_TxtPrecision = 1
        Me.txtTestFrequency.PT_TxtReadOnly = False
        Me.txtTestFrequency.PT_TxtUnitsText = "Hz"
        Me.txtTestFrequency.PT_TxtValue = 50.0R
        Me.txtTestFrequency.Size = New System.Drawing.Size(139, 28)
        Me.txtTestFrequency.TabIndex = 9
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
        Me.txtTestI.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtTestI.PT_CtrlHasFocus = False
        Me.txtTestI.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtTestI.PT_TxtMaxValue = 999999.0R
        Me.txtTestI.PT_TxtMinValue = 0.0R
        Me.txtTestI.PT_TxtPrecision = 1
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 0.0R
        Me.txtTestI.Size = New System.Drawing.Size(139, 28)
        Me.txtTestI.TabIndex = 8
        '
        'cmbTestRange
        '
        Me.cmbTestRange.BackColor = System.Drawing.Color.White
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(168, 26)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(139, 22)
        Me.cmbTestRange.TabIndex = 7
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 26)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(86, 14)
        Me.lblTestRange.TabIndex = 4
        Me.lblTestRange.Text = "Output range:"
        '
        'lblTestI
        '
        Me.lblTestI.AutoSize = True
        Me.lblTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestI.Location = New System.Drawing.Point(9, 60)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(80, 14)
        Me.lblTestI.TabIndex = 0
        Me.lblTestI.Text = "Test current:"
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 95)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(95, 14)
        Me.lblTestFrequency.TabIndex = 2
        Me.lblTestFrequency.Text = "Test frequency:"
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
        Me.chkAuto.TabIndex = 37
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
        Me.Panel2.Size = New System.Drawing.Size(682, 75)
        Me.Panel2.TabIndex = 38
        '
        'btnKeepValues
        '
        Me.btnKeepValues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(344, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 44
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(516, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 43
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
        Me.btnEvaluate.TabIndex = 42
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(602, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 41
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
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 45
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 44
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
        Me.lblHeader.Size = New System.Drawing.Size(682, 24)
        Me.lblHeader.TabIndex = 46
        Me.lblHeader.Text = "CTs - Ratio Low Power"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 106)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 48
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucCTLowPower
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
        Me.Controls.Add(Me.pnlCTLowPower)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(0, 120)
        Me.Name = "ucCTLowPower"
        Me.Size = New System.Drawing.Size(682, 469)
        Me.pnlCTLowPower.ResumeLayout(False)
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlCTLowPower As System.Windows.Forms.Panel
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblNomVSecondary As System.Windows.Forms.Label
    Friend WithEvents lblNomRatio As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtResPolarity As System.Windows.Forms.TextBox
    Friend WithEvents txtResErrorPer100 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResCorrectedVSec As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResRatio As System.Windows.Forms.Label
    Friend WithEvents lblResCorrectedVSec As System.Windows.Forms.Label
    Friend WithEvents lblResErrorPer100 As System.Windows.Forms.Label
    Friend WithEvents lblResPolarity As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents chkManualReading As System.Windows.Forms.CheckBox
    Friend WithEvents txtMeasVSecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMeasIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondaryAngle As System.Windows.Forms.Label
    Friend WithEvents UcFlash1 As ucFlash
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
