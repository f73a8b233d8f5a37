<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucResistance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucResistance))
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomResistance = New Ext_Controls.Ext_Textbox()
        Me.lblNomResistance = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.txtMeasVoltageDC = New Ext_Controls.Ext_Textbox()
        Me.txtMeasCurrentDC = New Ext_Controls.Ext_Textbox()
        Me.lblMeasCurrentDC = New System.Windows.Forms.Label()
        Me.lblMeasVoltageDC = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResMeasuredRes100 = New Ext_Controls.Ext_Textbox()
        Me.txtResMeasuredRes = New Ext_Controls.Ext_Textbox()
        Me.lblResMeasuredRes100 = New System.Windows.Forms.Label()
        Me.lblResMeasuredRes = New System.Windows.Forms.Label()
        Me.gboLimits = New System.Windows.Forms.GroupBox()
        Me.txtTestMaxRes = New Ext_Controls.Ext_Textbox()
        Me.txtTestMinRes = New Ext_Controls.Ext_Textbox()
        Me.lblTestMaxRes = New System.Windows.Forms.Label()
        Me.lblTestMinRes = New System.Windows.Forms.Label()
        Me.PnlResistance = New System.Windows.Forms.Panel()
        Me.gboExternalV = New System.Windows.Forms.GroupBox()
        Me.cmbInputRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblInputRange = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.gboNominal.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboLimits.SuspendLayout()
        Me.PnlResistance.SuspendLayout()
        Me.gboExternalV.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomResistance)
        Me.gboNominal.Controls.Add(Me.lblNomResistance)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(338, 95)
        Me.gboNominal.TabIndex = 0
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomResistance
        '
        Me.txtNomResistance.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomResistance.Location = New System.Drawing.Point(193, 21)
        Me.txtNomResistance.Name = "txtNomResistance"
        Me.txtNomResistance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.PT_CtrlBlinkTime = 300
        Me.txtNomResistance.PT_CtrlEnableBlink = False
        Me.txtNomResistance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomResistance.PT_CtrlHasFocus = False
        Me.txtNomResistance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomResistance.PT_Multiplier = 1.0R
        Me.txtNomResistance.PT_ShowBackground = True
        Me.txtNomResistance.PT_ShowBtnCopy = False
        Me.txtNomResistance.PT_SourceValue = 0.0R
        Me.txtNomResistance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomResistance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomResistance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomResistance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomResistance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomResistance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomResistance.PT_TxtFormatPrecision = 3
        Me.txtNomResistance.PT_TxtIncStepsBig = 1.0R
        Me.txtNomResistance.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomResistance.PT_TxtMaxValue = 9999999.0R
        Me.txtNomResistance.PT_TxtMinValue = -9999999.0R
        Me.txtNomResistance.PT_TxtPrecision = 3
        Me.txtNomResistance.PT_TxtReadOnly = False
        Me.txtNomResistance.PT_TxtUnitsText = "Ω"
        Me.txtNomResistance.PT_TxtValue = 1000.0R
        Me.txtNomResistance.Size = New System.Drawing.Size(139, 28)
        Me.txtNomResistance.TabIndex = 6
        '
        'lblNomResistance
        '
        Me.lblNomResistance.AutoSize = True
        Me.lblNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomResistance.Location = New System.Drawing.Point(9, 26)
        Me.lblNomResistance.Name = "lblNomResistance"
        Me.lblNomResistance.Size = New System.Drawing.Size(111, 14)
        Me.lblNomResistance.TabIndex = 4
        Me.lblNomResistance.Text = "Nominal resistance:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.txtMeasVoltageDC)
        Me.gboMeasures.Controls.Add(Me.txtMeasCurrentDC)
        Me.gboMeasures.Controls.Add(Me.lblMeasCurrentDC)
        Me.gboMeasures.Controls.Add(Me.lblMeasVoltageDC)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 95)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(344, 95)
        Me.gboMeasures.TabIndex = 2
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measured "
        '
        'txtMeasVoltageDC
        '
        Me.txtMeasVoltageDC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageDC.Location = New System.Drawing.Point(193, 55)
        Me.txtMeasVoltageDC.Name = "txtMeasVoltageDC"
        Me.txtMeasVoltageDC.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageDC.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageDC.PT_CtrlBlinkTime = 300
        Me.txtMeasVoltageDC.PT_CtrlEnableBlink = False
        Me.txtMeasVoltageDC.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltageDC.PT_CtrlHasFocus = False
        Me.txtMeasVoltageDC.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltageDC.PT_Multiplier = 1.0R
        Me.txtMeasVoltageDC.PT_ShowBackground = True
        Me.txtMeasVoltageDC.PT_ShowBtnCopy = False
        Me.txtMeasVoltageDC.PT_SourceValue = 0.0R
        Me.txtMeasVoltageDC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVoltageDC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVoltageDC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageDC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageDC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageDC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVoltageDC.PT_TxtFormatPrecision = 3
        Me.txtMeasVoltageDC.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVoltageDC.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVoltageDC.PT_TxtMaxValue = 9999999.0R
        Me.txtMeasVoltageDC.PT_TxtMinValue = -9999999.0R
        Me.txtMeasVoltageDC.PT_TxtPrecision = 3
        Me.txtMeasVoltageDC.PT_TxtReadOnly = False
        Me.txtMeasVoltageDC.PT_TxtUnitsText = "V"
        Me.txtMeasVoltageDC.PT_TxtValue = 0.0R
        Me.txtMeasVoltageDC.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVoltageDC.TabIndex = 10
        '
        'txtMeasCurrentDC
        '
        Me.txtMeasCurrentDC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentDC.Location = New System.Drawing.Point(193, 21)
        Me.txtMeasCurrentDC.Name = "txtMeasCurrentDC"
        Me.txtMeasCurrentDC.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentDC.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentDC.PT_CtrlBlinkTime = 300
        Me.txtMeasCurrentDC.PT_CtrlEnableBlink = False
        Me.txtMeasCurrentDC.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentDC.PT_CtrlHasFocus = False
        Me.txtMeasCurrentDC.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentDC.PT_Multiplier = 1.0R
        Me.txtMeasCurrentDC.PT_ShowBackground = True
        Me.txtMeasCurrentDC.PT_ShowBtnCopy = False
        Me.txtMeasCurrentDC.PT_SourceValue = 0.0R
        Me.txtMeasCurrentDC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCurrentDC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCurrentDC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentDC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentDC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentDC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCurrentDC.PT_TxtFormatPrecision = 3
        Me.txtMeasCurrentDC.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCurrentDC.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCurrentDC.PT_TxtMaxValue = 9999999.0R
        Me.txtMeasCurrentDC.PT_TxtMinValue = -9999999.0R
        Me.txtMeasCurrentDC.PT_TxtPrecision = 3
        Me.txtMeasCurrentDC.PT_TxtReadOnly = False
        Me.txtMeasCurrentDC.PT_TxtUnitsText = "A"
        Me.txtMeasCurrentDC.PT_TxtValue = 0.0R
        Me.txtMeasCurrentDC.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasCurrentDC.TabIndex = 9
        '
        'lblMeasCurrentDC
        '
        Me.lblMeasCurrentDC.AutoSize = True
        Me.lblMeasCurrentDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasCurrentDC.Location = New System.Drawing.Point(6, 30)
        Me.lblMeasCurrentDC.Name = "lblMeasCurrentDC"
        Me.lblMeasCurrentDC.Size = New System.Drawing.Size(71, 14)
        Me.lblMeasCurrentDC.TabIndex = 4
        Me.lblMeasCurrentDC.Text = "Current DC:"
        '
        'lblMeasVoltageDC
        '
        Me.lblMeasVoltageDC.AutoSize = True
        Me.lblMeasVoltageDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVoltageDC.Location = New System.Drawing.Point(9, 65)
        Me.lblMeasVoltageDC.Name = "lblMeasVoltageDC"
        Me.lblMeasVoltageDC.Size = New System.Drawing.Size(72, 14)
        Me.lblMeasVoltageDC.TabIndex = 0
        Me.lblMeasVoltageDC.Text = "Voltage DC:"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtTestI)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestI)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(338, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(344, 96)
        Me.gboTestValues.TabIndex = 1
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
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
        Me.txtTestI.PT_TxtFormatPrecision = 3
        Me.txtTestI.PT_TxtIncStepsBig = 1.0R
        Me.txtTestI.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestI.PT_TxtMaxValue = 9999999.0R
        Me.txtTestI.PT_TxtMinValue = 0.0R
        Me.txtTestI.PT_TxtPrecision = 3
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 6.0R
        Me.txtTestI.Size = New System.Drawing.Size(139, 28)
        Me.txtTestI.TabIndex = 7
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        Me.lblTestI.Location = New System.Drawing.Point(9, 65)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(80, 14)
        Me.lblTestI.TabIndex = 0
        Me.lblTestI.Text = "Test current:"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResMeasuredRes100)
        Me.gboResults.Controls.Add(Me.txtResMeasuredRes)
        Me.gboResults.Controls.Add(Me.lblResMeasuredRes100)
        Me.gboResults.Controls.Add(Me.lblResMeasuredRes)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 248)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(682, 63)
        Me.gboResults.TabIndex = 5
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results "
        '
        'txtResMeasuredRes100
        '
        Me.txtResMeasuredRes100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes100.Enabled = False
        Me.txtResMeasuredRes100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasuredRes100.Location = New System.Drawing.Point(507, 21)
        Me.txtResMeasuredRes100.Name = "txtResMeasuredRes100"
        Me.txtResMeasuredRes100.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes100.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes100.PT_CtrlBlinkTime = 300
        Me.txtResMeasuredRes100.PT_CtrlEnableBlink = False
        Me.txtResMeasuredRes100.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasuredRes100.PT_CtrlHasFocus = False
        Me.txtResMeasuredRes100.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasuredRes100.PT_Multiplier = 1.0R
        Me.txtResMeasuredRes100.PT_ShowBackground = True
        Me.txtResMeasuredRes100.PT_ShowBtnCopy = False
        Me.txtResMeasuredRes100.PT_SourceValue = 0.0R
        Me.txtResMeasuredRes100.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResMeasuredRes100.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResMeasuredRes100.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResMeasuredRes100.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResMeasuredRes100.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasuredRes100.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResMeasuredRes100.PT_TxtFormatPrecision = 3
        Me.txtResMeasuredRes100.PT_TxtIncStepsBig = 1.0R
        Me.txtResMeasuredRes100.PT_TxtIncStepsLittle = 0.1R
        Me.txtResMeasuredRes100.PT_TxtMaxValue = 9999999.0R
        Me.txtResMeasuredRes100.PT_TxtMinValue = -9999999.0R
        Me.txtResMeasuredRes100.PT_TxtPrecision = 1
        Me.txtResMeasuredRes100.PT_TxtReadOnly = False
        Me.txtResMeasuredRes100.PT_TxtUnitsText = "%"
        Me.txtResMeasuredRes100.PT_TxtValue = 0.0R
        Me.txtResMeasuredRes100.Size = New System.Drawing.Size(139, 28)
        Me.txtResMeasuredRes100.TabIndex = 13
        '
        'txtResMeasuredRes
        '
        Me.txtResMeasuredRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes.Enabled = False
        Me.txtResMeasuredRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasuredRes.Location = New System.Drawing.Point(191, 21)
        Me.txtResMeasuredRes.Name = "txtResMeasuredRes"
        Me.txtResMeasuredRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes.PT_CtrlBlinkTime = 300
        Me.txtResMeasuredRes.PT_CtrlEnableBlink = False
        Me.txtResMeasuredRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasuredRes.PT_CtrlHasFocus = False
        Me.txtResMeasuredRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasuredRes.PT_Multiplier = 1.0R
        Me.txtResMeasuredRes.PT_ShowBackground = True
        Me.txtResMeasuredRes.PT_ShowBtnCopy = False
        Me.txtResMeasuredRes.PT_SourceValue = 0.0R
        Me.txtResMeasuredRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResMeasuredRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResMeasuredRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResMeasuredRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResMeasuredRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasuredRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResMeasuredRes.PT_TxtFormatPrecision = 3
        Me.txtResMeasuredRes.PT_TxtIncStepsBig = 1.0R
        Me.txtResMeasuredRes.PT_TxtIncStepsLittle = 0.1R
        Me.txtResMeasuredRes.PT_TxtMaxValue = 9999999.0R
        Me.txtResMeasuredRes.PT_TxtMinValue = -9999999.0R
        Me.txtResMeasuredRes.PT_TxtPrecision = 3
        Me.txtResMeasuredRes.PT_TxtReadOnly = False
        Me.txtResMeasuredRes.PT_TxtUnitsText = "Ω"
        Me.txtResMeasuredRes.PT_TxtValue = 0.0R
        Me.txtResMeasuredRes.Size = New System.Drawing.Size(139, 28)
        Me.txtResMeasuredRes.TabIndex = 10
        '
        'lblResMeasuredRes100
        '
        Me.lblResMeasuredRes100.AutoSize = True
        Me.lblResMeasuredRes100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResMeasuredRes100.Location = New System.Drawing.Point(348, 27)
        Me.lblResMeasuredRes100.Name = "lblResMeasuredRes100"
        Me.lblResMeasuredRes100.Size = New System.Drawing.Size(49, 14)
        Me.lblResMeasuredRes100.TabIndex = 6
        Me.lblResMeasuredRes100.Text = "Error %"
        '
        'lblResMeasuredRes
        '
        Me.lblResMeasuredRes.AutoSize = True
        Me.lblResMeasuredRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResMeasuredRes.Location = New System.Drawing.Point(9, 27)
        Me.lblResMeasuredRes.Name = "lblResMeasuredRes"
        Me.lblResMeasuredRes.Size = New System.Drawing.Size(121, 14)
        Me.lblResMeasuredRes.TabIndex = 4
        Me.lblResMeasuredRes.Text = "Measured resistance:"
        '
        'gboLimits
        '
        Me.gboLimits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboLimits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboLimits.Controls.Add(Me.txtTestMaxRes)
        Me.gboLimits.Controls.Add(Me.txtTestMinRes)
        Me.gboLimits.Controls.Add(Me.lblTestMaxRes)
        Me.gboLimits.Controls.Add(Me.lblTestMinRes)
        Me.gboLimits.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboLimits.Location = New System.Drawing.Point(338, 95)
        Me.gboLimits.Name = "gboLimits"
        Me.gboLimits.Size = New System.Drawing.Size(344, 95)
        Me.gboLimits.TabIndex = 3
        Me.gboLimits.TabStop = False
        Me.gboLimits.Text = " Limits "
        '
        'txtTestMaxRes
        '
        Me.txtTestMaxRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestMaxRes.Enabled = False
        Me.txtTestMaxRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMaxRes.Location = New System.Drawing.Point(168, 55)
        Me.txtTestMaxRes.Name = "txtTestMaxRes"
        Me.txtTestMaxRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestMaxRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestMaxRes.PT_CtrlBlinkTime = 300
        Me.txtTestMaxRes.PT_CtrlEnableBlink = False
        Me.txtTestMaxRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMaxRes.PT_CtrlHasFocus = False
        Me.txtTestMaxRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMaxRes.PT_Multiplier = 1.0R
        Me.txtTestMaxRes.PT_ShowBackground = True
        Me.txtTestMaxRes.PT_ShowBtnCopy = False
        Me.txtTestMaxRes.PT_SourceValue = 0.0R
        Me.txtTestMaxRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestMaxRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestMaxRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestMaxRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestMaxRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMaxRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestMaxRes.PT_TxtFormatPrecision = 3
        Me.txtTestMaxRes.PT_TxtIncStepsBig = 1.0R
        Me.txtTestMaxRes.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestMaxRes.PT_TxtMaxValue = 9999999.0R
        Me.txtTestMaxRes.PT_TxtMinValue = -9999999.0R
        Me.txtTestMaxRes.PT_TxtPrecision = 3
        Me.txtTestMaxRes.PT_TxtReadOnly = False
        Me.txtTestMaxRes.PT_TxtUnitsText = "Ω"
        Me.txtTestMaxRes.PT_TxtValue = 0.0R
        Me.txtTestMaxRes.Size = New System.Drawing.Size(139, 28)
        Me.txtTestMaxRes.TabIndex = 9
        '
        'txtTestMinRes
        '
        Me.txtTestMinRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestMinRes.Enabled = False
        Me.txtTestMinRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMinRes.Location = New System.Drawing.Point(168, 21)
        Me.txtTestMinRes.Name = "txtTestMinRes"
        Me.txtTestMinRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestMinRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestMinRes.PT_CtrlBlinkTime = 300
        Me.txtTestMinRes.PT_CtrlEnableBlink = False
        Me.txtTestMinRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMinRes.PT_CtrlHasFocus = False
        Me.txtTestMinRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMinRes.PT_Multiplier = 1.0R
        Me.txtTestMinRes.PT_ShowBackground = True
        Me.txtTestMinRes.PT_ShowBtnCopy = False
        Me.txtTestMinRes.PT_SourceValue = 0.0R
        Me.txtTestMinRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestMinRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestMinRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestMinRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestMinRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMinRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestMinRes.PT_TxtFormatPrecision = 3
        Me.txtTestMinRes.PT_TxtIncStepsBig = 1.0R
        Me.txtTestMinRes.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestMinRes.PT_TxtMaxValue = 9999999.0R
        Me.txtTestMinRes.PT_TxtMinValue = -9999999.0R
        Me.txtTestMinRes.PT_TxtPrecision = 3
        Me.txtTestMinRes.PT_TxtReadOnly = False
        Me.txtTestMinRes.PT_TxtUnitsText = "Ω"
        Me.txtTestMinRes.PT_TxtValue = 0.0R
        Me.txtTestMinRes.Size = New System.Drawing.Size(139, 28)
        Me.txtTestMinRes.TabIndex = 8
        '
        'lblTestMaxRes
        '
        Me.lblTestMaxRes.AutoSize = True
        Me.lblTestMaxRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestMaxRes.Location = New System.Drawing.Point(9, 65)
        Me.lblTestMaxRes.Name = "lblTestMaxRes"
        Me.lblTestMaxRes.Size = New System.Drawing.Size(90, 14)
        Me.lblTestMaxRes.TabIndex = 6
        Me.lblTestMaxRes.Text = "Max resistance:"
        '
        'lblTestMinRes
        '
        Me.lblTestMinRes.AutoSize = True
        Me.lblTestMinRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestMinRes.Location = New System.Drawing.Point(9, 30)
        Me.lblTestMinRes.Name = "lblTestMinRes"
        Me.lblTestMinRes.Size = New System.Drawing.Size(87, 14)
        Me.lblTestMinRes.TabIndex = 2
        Me.lblTestMinRes.Text = "Min resistance:"
        '
        'PnlResistance
        '
        Me.PnlResistance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlResistance.Controls.Add(Me.gboExternalV)
        Me.PnlResistance.Controls.Add(Me.gboNominal)
        Me.PnlResistance.Controls.Add(Me.gboLimits)
        Me.PnlResistance.Controls.Add(Me.gboMeasures)
        Me.PnlResistance.Controls.Add(Me.gboResults)
        Me.PnlResistance.Controls.Add(Me.gboTestValues)
        Me.PnlResistance.Location = New System.Drawing.Point(0, 144)
        Me.PnlResistance.Name = "PnlResistance"
        Me.PnlResistance.Size = New System.Drawing.Size(681, 308)
        Me.PnlResistance.TabIndex = 6
        '
        'gboExternalV
        '
        Me.gboExternalV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboExternalV.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboExternalV.Controls.Add(Me.cmbInputRange)
        Me.gboExternalV.Controls.Add(Me.lblInputRange)
        Me.gboExternalV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboExternalV.Location = New System.Drawing.Point(0, 190)
        Me.gboExternalV.Name = "gboExternalV"
        Me.gboExternalV.Size = New System.Drawing.Size(682, 58)
        Me.gboExternalV.TabIndex = 6
        Me.gboExternalV.TabStop = False
        Me.gboExternalV.Text = " External V"
        '
        'cmbInputRange
        '
        Me.cmbInputRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInputRange.FormattingEnabled = True
        Me.cmbInputRange.Location = New System.Drawing.Point(191, 23)
        Me.cmbInputRange.Name = "cmbInputRange"
        Me.cmbInputRange.Size = New System.Drawing.Size(139, 22)
        Me.cmbInputRange.TabIndex = 5
        '
        'lblInputRange
        '
        Me.lblInputRange.AutoSize = True
        Me.lblInputRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputRange.Location = New System.Drawing.Point(9, 26)
        Me.lblInputRange.Name = "lblInputRange"
        Me.lblInputRange.Size = New System.Drawing.Size(85, 14)
        Me.lblInputRange.TabIndex = 6
        Me.lblInputRange.Text = "Voltage input:"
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
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 0
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 41
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 40
        '
        'Panel2
        '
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
        Me.Panel2.Size = New System.Drawing.Size(679, 75)
        Me.Panel2.TabIndex = 42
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
        Me.UcFlash1.Location = New System.Drawing.Point(602, 0)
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
        Me.lblHeader.Size = New System.Drawing.Size(681, 24)
        Me.lblHeader.TabIndex = 49
        Me.lblHeader.Text = "CBs - Contact Resistance μ Ω"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(258, 113)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 50
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 105)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 51
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucResistance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.PnlResistance)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucResistance"
        Me.Size = New System.Drawing.Size(681, 455)
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboLimits.ResumeLayout(False)
        Me.gboLimits.PerformLayout()
        Me.PnlResistance.ResumeLayout(False)
        Me.gboExternalV.ResumeLayout(False)
        Me.gboExternalV.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents lblNomResistance As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents lblMeasCurrentDC As System.Windows.Forms.Label
    Friend WithEvents lblMeasVoltageDC As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblResMeasuredRes As System.Windows.Forms.Label
    Friend WithEvents lblResMeasuredRes100 As System.Windows.Forms.Label
    Friend WithEvents gboLimits As System.Windows.Forms.GroupBox
    Friend WithEvents lblTestMaxRes As System.Windows.Forms.Label
    Friend WithEvents lblTestMinRes As System.Windows.Forms.Label
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtNomResistance As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestMaxRes As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestMinRes As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCurrentDC As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVoltageDC As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResMeasuredRes100 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResMeasuredRes As Ext_Controls.Ext_Textbox
    Friend WithEvents PnlResistance As System.Windows.Forms.Panel
    Friend WithEvents gboExternalV As System.Windows.Forms.GroupBox
    Friend WithEvents cmbInputRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblInputRange As System.Windows.Forms.Label
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
