Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVTBurden
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVTBurden))
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestV = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestV = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.txtMeasCCSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasCCPrimary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasISecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.txtMeasISecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVSecondary = New Ext_Controls.Ext_Textbox()
        Me.chkMeasIManualInput = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkMeasCCEnabled = New System.Windows.Forms.CheckBox()
        Me.cmbMeasCCOutput = New DPFormLibraryNS.FlatComboBox()
        Me.lblMeasCCOutput = New System.Windows.Forms.Label()
        Me.lblMeasVSecondary = New System.Windows.Forms.Label()
        Me.lblMeasISecondary = New System.Windows.Forms.Label()
        Me.lblMeasISecondaryAngle = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResPowerFactor = New Ext_Controls.Ext_Textbox()
        Me.txtResBurden = New Ext_Controls.Ext_Textbox()
        Me.lblResPowerFactor = New System.Windows.Forms.Label()
        Me.lblResBurden = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomVSecondary = New Ext_Controls.Ext_Textbox()
        Me.cmbNomVSecType = New DPFormLibraryNS.FlatComboBox()
        Me.lblNomVSecondary = New System.Windows.Forms.Label()
        Me.PnlVTBurden = New System.Windows.Forms.Panel()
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
        Me.BtnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.lblVARating = New System.Windows.Forms.Label()
        Me.txtVARating = New Ext_Controls.Ext_Textbox()
        Me.lblPowerFactor = New System.Windows.Forms.Label()
        Me.txtPowerFactor = New Ext_Controls.Ext_Textbox()
        Me.gboTestValues.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.PnlVTBurden.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.gboTestValues.Location = New System.Drawing.Point(379, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(318, 130)
        Me.gboTestValues.TabIndex = 1
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values"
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
        Me.txtTestFrequency.PT_TxtFormatPrecision = CType(1, Byte)
        Me.txtTestFrequency.PT_TxtIncStepsBig = 0.0R
        Me.txtTestFrequency.PT_TxtIncStepsLittle = 0.0R
        Me.txtTestFrequency.PT_TxtMaxValue = 500.0R
        Me.txtTestFrequency.PT_TxtMinValue = 15.0R
        Me.txtTestFrequency.PT_TxtPrecision = CType(1, Byte)
        Me.txtTestFrequency.PT_TxtReadOnly = False
        Me.txtTestFrequency.PT_TxtUnitsText = "Hz"
        Me.txtTestFrequency.PT_TxtValue = 50.0R
        Me.txtTestFrequency.Size = New System.Drawing.Size(140, 28)
        Me.txtTestFrequency.TabIndex = 2
        '
        'txtTestV
        '
        Me.txtTestV.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestV.Location = New System.Drawing.Point(168, 60)
        Me.txtTestV.Name = "txtTestV"
        Me.txtTestV.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestV.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestV.PT_CtrlBlinkTime = 300
        Me.txtTestV.PT_CtrlEnableBlink = False
        Me.txtTestV.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtTestV.PT_CtrlHasFocus = False
        Me.txtTestV.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtTestV.PT_Multiplier = 1.0R
        Me.txtTestV.PT_ShowBackground = True
        Me.txtTestV.PT_ShowBtnCopy = False
        Me.txtTestV.PT_SourceValue = 0.0R
        Me.txtTestV.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestV.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestV.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestV.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestV.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestV.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestV.PT_TxtFormatPrecision = CType(1, Byte)
        Me.txtTestV.PT_TxtIncStepsBig = 1.0R
        Me.txtTestV.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestV.PT_TxtMaxValue = 500.0R
        Me.txtTestV.PT_TxtMinValue = 0.0R
        Me.txtTestV.PT_TxtPrecision = CType(1, Byte)
        Me.txtTestV.PT_TxtReadOnly = False
        Me.txtTestV.PT_TxtUnitsText = "V"
        Me.txtTestV.PT_TxtValue = 230.0R
        Me.txtTestV.Size = New System.Drawing.Size(140, 28)
        Me.txtTestV.TabIndex = 1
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
        Me.lblTestRange.Location = New System.Drawing.Point(9, 30)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(89, 14)
        Me.lblTestRange.TabIndex = 4
        Me.lblTestRange.Text = "Output Range:"
        '
        'lblTestV
        '
        Me.lblTestV.AutoSize = True
        Me.lblTestV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestV.Location = New System.Drawing.Point(9, 64)
        Me.lblTestV.Name = "lblTestV"
        Me.lblTestV.Size = New System.Drawing.Size(82, 14)
        Me.lblTestV.TabIndex = 0
        Me.lblTestV.Text = "Test Voltage:"
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 98)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(97, 14)
        Me.lblTestFrequency.TabIndex = 2
        Me.lblTestFrequency.Text = "Test Frequency:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.txtMeasCCSecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasCCPrimary)
        Me.gboMeasures.Controls.Add(Me.txtMeasISecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasISecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.chkMeasIManualInput)
        Me.gboMeasures.Controls.Add(Me.Label13)
        Me.gboMeasures.Controls.Add(Me.chkMeasCCEnabled)
        Me.gboMeasures.Controls.Add(Me.cmbMeasCCOutput)
        Me.gboMeasures.Controls.Add(Me.lblMeasCCOutput)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.lblMeasISecondary)
        Me.gboMeasures.Controls.Add(Me.lblMeasISecondaryAngle)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 130)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(697, 130)
        Me.gboMeasures.TabIndex = 2
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures"
        '
        'txtMeasCCSecondary
        '
        Me.txtMeasCCSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCCSecondary.Enabled = False
        Me.txtMeasCCSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCCSecondary.Location = New System.Drawing.Point(334, 94)
        Me.txtMeasCCSecondary.Name = "txtMeasCCSecondary"
        Me.txtMeasCCSecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCCSecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCCSecondary.PT_CtrlBlinkTime = 300
        Me.txtMeasCCSecondary.PT_CtrlEnableBlink = False
        Me.txtMeasCCSecondary.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasCCSecondary.PT_CtrlHasFocus = False
        Me.txtMeasCCSecondary.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasCCSecondary.PT_Multiplier = 1.0R
        Me.txtMeasCCSecondary.PT_ShowBackground = True
        Me.txtMeasCCSecondary.PT_ShowBtnCopy = False
        Me.txtMeasCCSecondary.PT_SourceValue = 0.0R
        Me.txtMeasCCSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCCSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCCSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCCSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCCSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCCSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCCSecondary.PT_TxtFormatPrecision = CType(1, Byte)
        Me.txtMeasCCSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCCSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCCSecondary.PT_TxtMaxValue = 800.0R
        Me.txtMeasCCSecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasCCSecondary.PT_TxtPrecision = CType(1, Byte)
        Me.txtMeasCCSecondary.PT_TxtReadOnly = False
        Me.txtMeasCCSecondary.PT_TxtUnitsText = "A"
        Me.txtMeasCCSecondary.PT_TxtValue = 1.0R
        Me.txtMeasCCSecondary.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasCCSecondary.TabIndex = 23
        '
        'txtMeasCCPrimary
        '
        Me.txtMeasCCPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCCPrimary.Enabled = False
        Me.txtMeasCCPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCCPrimary.Location = New System.Drawing.Point(168, 94)
        Me.txtMeasCCPrimary.Name = "txtMeasCCPrimary"
        Me.txtMeasCCPrimary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCCPrimary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCCPrimary.PT_CtrlBlinkTime = 300
        Me.txtMeasCCPrimary.PT_CtrlEnableBlink = False
        Me.txtMeasCCPrimary.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasCCPrimary.PT_CtrlHasFocus = False
        Me.txtMeasCCPrimary.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasCCPrimary.PT_Multiplier = 1.0R
        Me.txtMeasCCPrimary.PT_ShowBackground = True
        Me.txtMeasCCPrimary.PT_ShowBtnCopy = False
        Me.txtMeasCCPrimary.PT_SourceValue = 0.0R
        Me.txtMeasCCPrimary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCCPrimary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCCPrimary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCCPrimary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCCPrimary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCCPrimary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCCPrimary.PT_TxtFormatPrecision = CType(1, Byte)
        Me.txtMeasCCPrimary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCCPrimary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCCPrimary.PT_TxtMaxValue = 99999.0R
        Me.txtMeasCCPrimary.PT_TxtMinValue = 0.0R
        Me.txtMeasCCPrimary.PT_TxtPrecision = CType(1, Byte)
        Me.txtMeasCCPrimary.PT_TxtReadOnly = False
        Me.txtMeasCCPrimary.PT_TxtUnitsText = "A"
        Me.txtMeasCCPrimary.PT_TxtValue = 10.0R
        Me.txtMeasCCPrimary.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasCCPrimary.TabIndex = 22
        '
        'txtMeasISecondaryAngle
        '
        Me.txtMeasISecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.Enabled = False
        Me.txtMeasISecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondaryAngle.Location = New System.Drawing.Point(547, 60)
        Me.txtMeasISecondaryAngle.Name = "txtMeasISecondaryAngle"
        Me.txtMeasISecondaryAngle.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.PT_CtrlBlinkTime = 300
        Me.txtMeasISecondaryAngle.PT_CtrlEnableBlink = False
        Me.txtMeasISecondaryAngle.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasISecondaryAngle.PT_CtrlHasFocus = False
        Me.txtMeasISecondaryAngle.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtMeasISecondaryAngle.PT_TxtFormatPrecision = CType(1, Byte)
        Me.txtMeasISecondaryAngle.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasISecondaryAngle.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasISecondaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtMeasISecondaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtMeasISecondaryAngle.PT_TxtPrecision = CType(1, Byte)
        Me.txtMeasISecondaryAngle.PT_TxtReadOnly = False
        Me.txtMeasISecondaryAngle.PT_TxtUnitsText = "°"
        Me.txtMeasISecondaryAngle.PT_TxtValue = 0.0R
        Me.txtMeasISecondaryAngle.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasISecondaryAngle.TabIndex = 21
        '
        'txtMeasISecondary
        '
        Me.txtMeasISecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.Enabled = False
        Me.txtMeasISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondary.Location = New System.Drawing.Point(168, 60)
        Me.txtMeasISecondary.Name = "txtMeasISecondary"
        Me.txtMeasISecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.PT_CtrlBlinkTime = 300
        Me.txtMeasISecondary.PT_CtrlEnableBlink = False
        Me.txtMeasISecondary.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtMeasISecondary.PT_CtrlHasFocus = False
        Me.txtMeasISecondary.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtMeasISecondary.PT_TxtFormatPrecision = CType(3, Byte)
        Me.txtMeasISecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasISecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasISecondary.PT_TxtMaxValue = 800.0R
        Me.txtMeasISecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasISecondary.PT_TxtPrecision = CType(3, Byte)
        Me.txtMeasISecondary.PT_TxtReadOnly = False
        Me.txtMeasISecondary.PT_TxtUnitsText = "A"
        Me.txtMeasISecondary.PT_TxtValue = 16.0R
        Me.txtMeasISecondary.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasISecondary.TabIndex = 20
        '
        'txtMeasVSecondary
        '
        Me.txtMeasVSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondary.Enabled = False
        Me.txtMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondary.Location = New System.Drawing.Point(168, 26)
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
        Me.txtMeasVSecondary.PT_TxtFormatPrecision = CType(3, Byte)
        Me.txtMeasVSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVSecondary.PT_TxtMaxValue = 3000.0R
        Me.txtMeasVSecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasVSecondary.PT_TxtPrecision = CType(3, Byte)
        Me.txtMeasVSecondary.PT_TxtReadOnly = False
        Me.txtMeasVSecondary.PT_TxtUnitsText = "V"
        Me.txtMeasVSecondary.PT_TxtValue = 500.0R
        Me.txtMeasVSecondary.Size = New System.Drawing.Size(140, 28)
        Me.txtMeasVSecondary.TabIndex = 19
        '
        'chkMeasIManualInput
        '
        Me.chkMeasIManualInput.AutoSize = True
        Me.chkMeasIManualInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasIManualInput.Location = New System.Drawing.Point(336, 66)
        Me.chkMeasIManualInput.Name = "chkMeasIManualInput"
        Me.chkMeasIManualInput.Size = New System.Drawing.Size(107, 18)
        Me.chkMeasIManualInput.TabIndex = 2
        Me.chkMeasIManualInput.Text = "Manual reading"
        Me.chkMeasIManualInput.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label13.Location = New System.Drawing.Point(315, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "/"
        '
        'chkMeasCCEnabled
        '
        Me.chkMeasCCEnabled.AutoSize = True
        Me.chkMeasCCEnabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasCCEnabled.Location = New System.Drawing.Point(9, 98)
        Me.chkMeasCCEnabled.Name = "chkMeasCCEnabled"
        Me.chkMeasCCEnabled.Size = New System.Drawing.Size(103, 18)
        Me.chkMeasCCEnabled.TabIndex = 8
        Me.chkMeasCCEnabled.Text = "Current Clamp"
        Me.chkMeasCCEnabled.UseVisualStyleBackColor = True
        '
        'cmbMeasCCOutput
        '
        Me.cmbMeasCCOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeasCCOutput.Enabled = False
        Me.cmbMeasCCOutput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMeasCCOutput.FormattingEnabled = True
        Me.cmbMeasCCOutput.Location = New System.Drawing.Point(548, 94)
        Me.cmbMeasCCOutput.Name = "cmbMeasCCOutput"
        Me.cmbMeasCCOutput.Size = New System.Drawing.Size(139, 22)
        Me.cmbMeasCCOutput.TabIndex = 6
        '
        'lblMeasCCOutput
        '
        Me.lblMeasCCOutput.AutoSize = True
        Me.lblMeasCCOutput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasCCOutput.Location = New System.Drawing.Point(489, 98)
        Me.lblMeasCCOutput.Name = "lblMeasCCOutput"
        Me.lblMeasCCOutput.Size = New System.Drawing.Size(41, 14)
        Me.lblMeasCCOutput.TabIndex = 6
        Me.lblMeasCCOutput.Text = "Input:"
        '
        'lblMeasVSecondary
        '
        Me.lblMeasVSecondary.AutoSize = True
        Me.lblMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondary.Location = New System.Drawing.Point(9, 30)
        Me.lblMeasVSecondary.Name = "lblMeasVSecondary"
        Me.lblMeasVSecondary.Size = New System.Drawing.Size(114, 14)
        Me.lblMeasVSecondary.TabIndex = 4
        Me.lblMeasVSecondary.Text = "Secondary Voltage:"
        '
        'lblMeasISecondary
        '
        Me.lblMeasISecondary.AutoSize = True
        Me.lblMeasISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasISecondary.Location = New System.Drawing.Point(9, 64)
        Me.lblMeasISecondary.Name = "lblMeasISecondary"
        Me.lblMeasISecondary.Size = New System.Drawing.Size(113, 14)
        Me.lblMeasISecondary.TabIndex = 0
        Me.lblMeasISecondary.Text = "Secondary Current:"
        '
        'lblMeasISecondaryAngle
        '
        Me.lblMeasISecondaryAngle.AutoSize = True
        Me.lblMeasISecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasISecondaryAngle.Location = New System.Drawing.Point(489, 64)
        Me.lblMeasISecondaryAngle.Name = "lblMeasISecondaryAngle"
        Me.lblMeasISecondaryAngle.Size = New System.Drawing.Size(21, 14)
        Me.lblMeasISecondaryAngle.TabIndex = 2
        Me.lblMeasISecondaryAngle.Text = "Φ:"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResPowerFactor)
        Me.gboResults.Controls.Add(Me.txtResBurden)
        Me.gboResults.Controls.Add(Me.lblResPowerFactor)
        Me.gboResults.Controls.Add(Me.lblResBurden)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 260)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(697, 95)
        Me.gboResults.TabIndex = 3
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results"
        '
        'txtResPowerFactor
        '
        Me.txtResPowerFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.Enabled = False
        Me.txtResPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResPowerFactor.Location = New System.Drawing.Point(170, 60)
        Me.txtResPowerFactor.Name = "txtResPowerFactor"
        Me.txtResPowerFactor.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.PT_CtrlBlinkTime = 300
        Me.txtResPowerFactor.PT_CtrlEnableBlink = False
        Me.txtResPowerFactor.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtResPowerFactor.PT_CtrlHasFocus = False
        Me.txtResPowerFactor.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtResPowerFactor.PT_TxtFormatPrecision = CType(3, Byte)
        Me.txtResPowerFactor.PT_TxtIncStepsBig = 1.0R
        Me.txtResPowerFactor.PT_TxtIncStepsLittle = 0.1R
        Me.txtResPowerFactor.PT_TxtMaxValue = 99999.0R
        Me.txtResPowerFactor.PT_TxtMinValue = -99999.0R
        Me.txtResPowerFactor.PT_TxtPrecision = CType(3, Byte)
        Me.txtResPowerFactor.PT_TxtReadOnly = False
        Me.txtResPowerFactor.PT_TxtUnitsText = ""
        Me.txtResPowerFactor.PT_TxtValue = 0.0R
        Me.txtResPowerFactor.Size = New System.Drawing.Size(140, 28)
        Me.txtResPowerFactor.TabIndex = 24
        '
        'txtResBurden
        '
        Me.txtResBurden.BackColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.Enabled = False
        Me.txtResBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResBurden.Location = New System.Drawing.Point(170, 26)
        Me.txtResBurden.Name = "txtResBurden"
        Me.txtResBurden.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.PT_CtrlBlinkTime = 300
        Me.txtResBurden.PT_CtrlEnableBlink = False
        Me.txtResBurden.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtResBurden.PT_CtrlHasFocus = False
        Me.txtResBurden.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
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
        Me.txtResBurden.PT_TxtFormatPrecision = CType(3, Byte)
        Me.txtResBurden.PT_TxtIncStepsBig = 1.0R
        Me.txtResBurden.PT_TxtIncStepsLittle = 0.1R
        Me.txtResBurden.PT_TxtMaxValue = 100000.0R
        Me.txtResBurden.PT_TxtMinValue = 0.0R
        Me.txtResBurden.PT_TxtPrecision = CType(3, Byte)
        Me.txtResBurden.PT_TxtReadOnly = False
        Me.txtResBurden.PT_TxtUnitsText = "VA"
        Me.txtResBurden.PT_TxtValue = 10.0R
        Me.txtResBurden.Size = New System.Drawing.Size(140, 28)
        Me.txtResBurden.TabIndex = 23
        '
        'lblResPowerFactor
        '
        Me.lblResPowerFactor.AutoSize = True
        Me.lblResPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResPowerFactor.Location = New System.Drawing.Point(10, 64)
        Me.lblResPowerFactor.Name = "lblResPowerFactor"
        Me.lblResPowerFactor.Size = New System.Drawing.Size(40, 14)
        Me.lblResPowerFactor.TabIndex = 12
        Me.lblResPowerFactor.Text = "Cos Φ"
        '
        'lblResBurden
        '
        Me.lblResBurden.AutoSize = True
        Me.lblResBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResBurden.Location = New System.Drawing.Point(9, 32)
        Me.lblResBurden.Name = "lblResBurden"
        Me.lblResBurden.Size = New System.Drawing.Size(46, 14)
        Me.lblResBurden.TabIndex = 10
        Me.lblResBurden.Text = "Burden"
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.lblVARating)
        Me.gboNominal.Controls.Add(Me.txtVARating)
        Me.gboNominal.Controls.Add(Me.lblPowerFactor)
        Me.gboNominal.Controls.Add(Me.txtPowerFactor)
        Me.gboNominal.Controls.Add(Me.txtNomVSecondary)
        Me.gboNominal.Controls.Add(Me.cmbNomVSecType)
        Me.gboNominal.Controls.Add(Me.lblNomVSecondary)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(380, 130)
        Me.gboNominal.TabIndex = 0
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomVSecondary
        '
        Me.txtNomVSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVSecondary.Location = New System.Drawing.Point(168, 26)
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
        Me.txtNomVSecondary.PT_SourceValue = 1.0R
        Me.txtNomVSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomVSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomVSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomVSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomVSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomVSecondary.PT_TxtFormatPrecision = CType(2, Byte)
        Me.txtNomVSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtNomVSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomVSecondary.PT_TxtMaxValue = 2000.0R
        Me.txtNomVSecondary.PT_TxtMinValue = 1.0R
        Me.txtNomVSecondary.PT_TxtPrecision = CType(2, Byte)
        Me.txtNomVSecondary.PT_TxtReadOnly = False
        Me.txtNomVSecondary.PT_TxtUnitsText = "V"
        Me.txtNomVSecondary.PT_TxtValue = 230.0R
        Me.txtNomVSecondary.Size = New System.Drawing.Size(140, 28)
        Me.txtNomVSecondary.TabIndex = 13
        '
        'cmbNomVSecType
        '
        Me.cmbNomVSecType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNomVSecType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNomVSecType.FormattingEnabled = True
        Me.cmbNomVSecType.Location = New System.Drawing.Point(311, 30)
        Me.cmbNomVSecType.Name = "cmbNomVSecType"
        Me.cmbNomVSecType.Size = New System.Drawing.Size(65, 22)
        Me.cmbNomVSecType.TabIndex = 1
        '
        'lblNomVSecondary
        '
        Me.lblNomVSecondary.AutoSize = True
        Me.lblNomVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomVSecondary.Location = New System.Drawing.Point(9, 30)
        Me.lblNomVSecondary.Name = "lblNomVSecondary"
        Me.lblNomVSecondary.Size = New System.Drawing.Size(114, 14)
        Me.lblNomVSecondary.TabIndex = 0
        Me.lblNomVSecondary.Text = "Secondary Voltage:"
        '
        'PnlVTBurden
        '
        Me.PnlVTBurden.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlVTBurden.Controls.Add(Me.gboNominal)
        Me.PnlVTBurden.Controls.Add(Me.gboTestValues)
        Me.PnlVTBurden.Controls.Add(Me.gboResults)
        Me.PnlVTBurden.Controls.Add(Me.gboMeasures)
        Me.PnlVTBurden.Location = New System.Drawing.Point(0, 144)
        Me.PnlVTBurden.Name = "PnlVTBurden"
        Me.PnlVTBurden.Size = New System.Drawing.Size(697, 352)
        Me.PnlVTBurden.TabIndex = 4
        '
        'imgExecuted
        '
        Me.imgExecuted.ImageStream = CType(resources.GetObject("imgExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecuted.Images.SetKeyName(0, "Unchecked 32x32.png")
        Me.imgExecuted.Images.SetKeyName(1, "CheckedUndetermined 32x32.png")
        Me.imgExecuted.Images.SetKeyName(2, "Checked 24x24.png")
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
        Me.lblExecuted.ImageIndex = 2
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
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnKeepValues)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.BtnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(697, 75)
        Me.Panel2.TabIndex = 42
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(344, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 43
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
        Me.btnClear.TabIndex = 41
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
        Me.btnEvaluate.TabIndex = 40
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(617, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 25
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
        'BtnRemoveTap
        '
        Me.BtnRemoveTap.Image = CType(resources.GetObject("BtnRemoveTap.Image"), System.Drawing.Image)
        Me.BtnRemoveTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRemoveTap.Location = New System.Drawing.Point(86, 0)
        Me.BtnRemoveTap.Name = "BtnRemoveTap"
        Me.BtnRemoveTap.Size = New System.Drawing.Size(80, 75)
        Me.BtnRemoveTap.TabIndex = 2
        Me.BtnRemoveTap.Text = "Remove from test plan"
        Me.BtnRemoveTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRemoveTap.UseVisualStyleBackColor = True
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
        Me.chkAuto.Location = New System.Drawing.Point(258, 114)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 44
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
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
        Me.lblHeader.Size = New System.Drawing.Size(700, 24)
        Me.lblHeader.TabIndex = 57
        Me.lblHeader.Text = "VTs - Burden"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Image = Global.PELRORIX.My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 106)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 58
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'lblVARating
        '
        Me.lblVARating.AutoSize = True
        Me.lblVARating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVARating.Location = New System.Drawing.Point(9, 60)
        Me.lblVARating.Name = "lblVARating"
        Me.lblVARating.Size = New System.Drawing.Size(61, 14)
        Me.lblVARating.TabIndex = 14
        Me.lblVARating.Text = "VA Rating"
        '
        'txtVARating
        '
        Me.txtVARating.BackColor = System.Drawing.SystemColors.Control
        Me.txtVARating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVARating.Location = New System.Drawing.Point(168, 60)
        Me.txtVARating.Name = "txtVARating"
        Me.txtVARating.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVARating.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVARating.PT_CtrlBlinkTime = 300
        Me.txtVARating.PT_CtrlEnableBlink = False
        Me.txtVARating.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtVARating.PT_CtrlHasFocus = False
        Me.txtVARating.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtVARating.PT_Multiplier = 1.0R
        Me.txtVARating.PT_ShowBackground = True
        Me.txtVARating.PT_ShowBtnCopy = False
        Me.txtVARating.PT_SourceValue = 0.1R
        Me.txtVARating.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVARating.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVARating.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVARating.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVARating.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVARating.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVARating.PT_TxtFormatPrecision = CType(1, Byte)
        Me.txtVARating.PT_TxtIncStepsBig = 1.0R
        Me.txtVARating.PT_TxtIncStepsLittle = 0.1R
        Me.txtVARating.PT_TxtMaxValue = 10000.0R
        Me.txtVARating.PT_TxtMinValue = 0.1R
        Me.txtVARating.PT_TxtPrecision = CType(1, Byte)
        Me.txtVARating.PT_TxtReadOnly = False
        Me.txtVARating.PT_TxtUnitsText = "VA"
        Me.txtVARating.PT_TxtValue = 0.1R
        Me.txtVARating.Size = New System.Drawing.Size(140, 28)
        Me.txtVARating.TabIndex = 15
        '
        'lblPowerFactor
        '
        Me.lblPowerFactor.AutoSize = True
        Me.lblPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPowerFactor.Location = New System.Drawing.Point(9, 94)
        Me.lblPowerFactor.Name = "lblPowerFactor"
        Me.lblPowerFactor.Size = New System.Drawing.Size(78, 14)
        Me.lblPowerFactor.TabIndex = 16
        Me.lblPowerFactor.Text = "Power factor"
        '
        'txtPowerFactor
        '
        Me.txtPowerFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerFactor.Location = New System.Drawing.Point(168, 94)
        Me.txtPowerFactor.Name = "txtPowerFactor"
        Me.txtPowerFactor.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPowerFactor.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPowerFactor.PT_CtrlBlinkTime = 300
        Me.txtPowerFactor.PT_CtrlEnableBlink = False
        Me.txtPowerFactor.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtPowerFactor.PT_CtrlHasFocus = False
        Me.txtPowerFactor.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtPowerFactor.PT_Multiplier = 1.0R
        Me.txtPowerFactor.PT_ShowBackground = True
        Me.txtPowerFactor.PT_ShowBtnCopy = False
        Me.txtPowerFactor.PT_SourceValue = 0.0R
        Me.txtPowerFactor.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPowerFactor.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtPowerFactor.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPowerFactor.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPowerFactor.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerFactor.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPowerFactor.PT_TxtFormatPrecision = CType(1, Byte)
        Me.txtPowerFactor.PT_TxtIncStepsBig = 1.0R
        Me.txtPowerFactor.PT_TxtIncStepsLittle = 0.1R
        Me.txtPowerFactor.PT_TxtMaxValue = 1.0R
        Me.txtPowerFactor.PT_TxtMinValue = -1.0R
        Me.txtPowerFactor.PT_TxtPrecision = CType(1, Byte)
        Me.txtPowerFactor.PT_TxtReadOnly = False
        Me.txtPowerFactor.PT_TxtUnitsText = ""
        Me.txtPowerFactor.PT_TxtValue = 0.0R
        Me.txtPowerFactor.Size = New System.Drawing.Size(140, 28)
        Me.txtPowerFactor.TabIndex = 17
        '
        'ucVTBurden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.PnlVTBurden)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucVTBurden"
        Me.Size = New System.Drawing.Size(700, 498)
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.PnlVTBurden.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestV As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkMeasCCEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMeasCCOutput As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblMeasCCOutput As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondary As System.Windows.Forms.Label
    Friend WithEvents lblMeasISecondary As System.Windows.Forms.Label
    Friend WithEvents lblMeasISecondaryAngle As System.Windows.Forms.Label
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblResPowerFactor As System.Windows.Forms.Label
    Friend WithEvents lblResBurden As System.Windows.Forms.Label
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNomVSecType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblNomVSecondary As System.Windows.Forms.Label
    Friend WithEvents chkMeasIManualInput As System.Windows.Forms.CheckBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestV As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCCSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCCPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasISecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasISecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResPowerFactor As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResBurden As Ext_Controls.Ext_Textbox
    Friend WithEvents PnlVTBurden As System.Windows.Forms.Panel
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblVARating As System.Windows.Forms.Label
    Friend WithEvents txtVARating As Ext_Controls.Ext_Textbox
    Friend WithEvents lblPowerFactor As System.Windows.Forms.Label
    Friend WithEvents txtPowerFactor As Ext_Controls.Ext_Textbox

End Class
