Partial Class ucVTRatioIEC9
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVTRatioIEC9))
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResPolarity = New System.Windows.Forms.TextBox()
        Me.txtResErrorPer100 = New Ext_Controls.Ext_Textbox()
        Me.txtResRatio = New Ext_Controls.Ext_Textbox()
        Me.txtResCorrectedVSec = New Ext_Controls.Ext_Textbox()
        Me.lblResRatio = New System.Windows.Forms.Label()
        Me.lblResErrorPer100 = New System.Windows.Forms.Label()
        Me.lblResCorrectedVSec = New System.Windows.Forms.Label()
        Me.lblResPolarity = New System.Windows.Forms.Label()
        Me.gboMeasured = New System.Windows.Forms.GroupBox()
        Me.txtMeasVSecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblMeasVPrimary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondaryAngle = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestV = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestV = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboNominals = New System.Windows.Forms.GroupBox()
        Me.txtChannel = New System.Windows.Forms.TextBox()
        Me.txtSVID = New System.Windows.Forms.TextBox()
        Me.txtMacReceiver = New System.Windows.Forms.TextBox()
        Me.txtMacSender = New System.Windows.Forms.TextBox()
        Me.lblSVID = New System.Windows.Forms.Label()
        Me.lblChannel = New System.Windows.Forms.Label()
        Me.lblMacSender = New System.Windows.Forms.Label()
        Me.lblMacReceiver = New System.Windows.Forms.Label()
        Me.txtNomVPrimary = New Ext_Controls.Ext_Textbox()
        Me.cmbNomVPrimType = New DPFormLibraryNS.FlatComboBox()
        Me.lblNomVPrimary = New System.Windows.Forms.Label()
        Me.PnlVTRatio = New System.Windows.Forms.Panel()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.BtnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.tmrPollingIEC9 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrEndCapture = New System.Windows.Forms.Timer(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.gboResults.SuspendLayout()
        Me.gboMeasured.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboNominals.SuspendLayout()
        Me.PnlVTRatio.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.gboResults.Controls.Add(Me.lblResErrorPer100)
        Me.gboResults.Controls.Add(Me.lblResCorrectedVSec)
        Me.gboResults.Controls.Add(Me.lblResPolarity)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 304)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(721, 95)
        Me.gboResults.TabIndex = 4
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
        Me.txtResPolarity.TabIndex = 24
        '
        'txtResErrorPer100
        '
        Me.txtResErrorPer100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.Enabled = False
        Me.txtResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResErrorPer100.Location = New System.Drawing.Point(547, 54)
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
        Me.txtResErrorPer100.PT_TxtFormatPrecision = 2
        Me.txtResErrorPer100.PT_TxtIncStepsBig = 1.0R
        Me.txtResErrorPer100.PT_TxtIncStepsLittle = 0.1R
        Me.txtResErrorPer100.PT_TxtMaxValue = 999999.0R
        Me.txtResErrorPer100.PT_TxtMinValue = -999999.0R
        Me.txtResErrorPer100.PT_TxtPrecision = 2
        Me.txtResErrorPer100.PT_TxtReadOnly = False
        Me.txtResErrorPer100.PT_TxtUnitsText = "%"
        Me.txtResErrorPer100.PT_TxtValue = 5.0R
        Me.txtResErrorPer100.Size = New System.Drawing.Size(144, 28)
        Me.txtResErrorPer100.TabIndex = 19
        '
        'txtResRatio
        '
        Me.txtResRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.Enabled = False
        Me.txtResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResRatio.Location = New System.Drawing.Point(547, 22)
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
        Me.txtResRatio.PT_TxtFormatPrecision = 3
        Me.txtResRatio.PT_TxtIncStepsBig = 1.0R
        Me.txtResRatio.PT_TxtIncStepsLittle = 0.1R
        Me.txtResRatio.PT_TxtMaxValue = 999999.0R
        Me.txtResRatio.PT_TxtMinValue = 0R
        Me.txtResRatio.PT_TxtPrecision = 3
        Me.txtResRatio.PT_TxtReadOnly = False
        Me.txtResRatio.PT_TxtUnitsText = ""
        Me.txtResRatio.PT_TxtValue = 5.0R
        Me.txtResRatio.Size = New System.Drawing.Size(144, 28)
        Me.txtResRatio.TabIndex = 18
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
        Me.txtResCorrectedVSec.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCorrectedVSec.PT_CtrlHasFocus = False
        Me.txtResCorrectedVSec.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCorrectedVSec.PT_Multiplier = 1.0R
        Me.txtResCorrectedVSec.PT_ShowBackground = True
        Me.txtResCorrectedVSec.PT_ShowBtnCopy = False
        Me.txtResCorrectedVSec.PT_SourceValue = 0R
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
        Me.txtResCorrectedVSec.PT_TxtMinValue = 0R
        Me.txtResCorrectedVSec.PT_TxtPrecision = 3
        Me.txtResCorrectedVSec.PT_TxtReadOnly = False
        Me.txtResCorrectedVSec.PT_TxtUnitsText = ""
        Me.txtResCorrectedVSec.PT_TxtValue = 5.0R
        Me.txtResCorrectedVSec.Size = New System.Drawing.Size(139, 28)
        Me.txtResCorrectedVSec.TabIndex = 17
        '
        'lblResRatio
        '
        Me.lblResRatio.AutoSize = True
        Me.lblResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResRatio.Location = New System.Drawing.Point(388, 26)
        Me.lblResRatio.Name = "lblResRatio"
        Me.lblResRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblResRatio.TabIndex = 8
        Me.lblResRatio.Text = "Ratio:"
        '
        'lblResErrorPer100
        '
        Me.lblResErrorPer100.AutoSize = True
        Me.lblResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResErrorPer100.Location = New System.Drawing.Point(388, 63)
        Me.lblResErrorPer100.Name = "lblResErrorPer100"
        Me.lblResErrorPer100.Size = New System.Drawing.Size(84, 14)
        Me.lblResErrorPer100.TabIndex = 6
        Me.lblResErrorPer100.Text = "Ratio % Error:"
        '
        'lblResCorrectedVSec
        '
        Me.lblResCorrectedVSec.AutoSize = True
        Me.lblResCorrectedVSec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResCorrectedVSec.Location = New System.Drawing.Point(9, 26)
        Me.lblResCorrectedVSec.Name = "lblResCorrectedVSec"
        Me.lblResCorrectedVSec.Size = New System.Drawing.Size(120, 14)
        Me.lblResCorrectedVSec.TabIndex = 4
        Me.lblResCorrectedVSec.Text = "Corrected V primary:"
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
        'gboMeasured
        '
        Me.gboMeasured.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasured.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasured.Controls.Add(Me.txtMeasVSecondaryAngle)
        Me.gboMeasured.Controls.Add(Me.txtMeasVSecondary)
        Me.gboMeasured.Controls.Add(Me.txtMeasVPrimary)
        Me.gboMeasured.Controls.Add(Me.lblMeasVPrimary)
        Me.gboMeasured.Controls.Add(Me.lblMeasVSecondary)
        Me.gboMeasured.Controls.Add(Me.lblMeasVSecondaryAngle)
        Me.gboMeasured.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasured.Location = New System.Drawing.Point(0, 209)
        Me.gboMeasured.Name = "gboMeasured"
        Me.gboMeasured.Size = New System.Drawing.Size(721, 95)
        Me.gboMeasured.TabIndex = 3
        Me.gboMeasured.TabStop = False
        Me.gboMeasured.Text = " Measured"
        '
        'txtMeasVSecondaryAngle
        '
        Me.txtMeasVSecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.Enabled = False
        Me.txtMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondaryAngle.Location = New System.Drawing.Point(547, 60)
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
        Me.txtMeasVSecondaryAngle.PT_SourceValue = 0R
        Me.txtMeasVSecondaryAngle.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecondaryAngle.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecondaryAngle.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondaryAngle.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondaryAngle.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondaryAngle.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecondaryAngle.PT_TxtFormatPrecision = 1
        Me.txtMeasVSecondaryAngle.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVSecondaryAngle.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVSecondaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVSecondaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtMeasVSecondaryAngle.PT_TxtPrecision = 1
        Me.txtMeasVSecondaryAngle.PT_TxtReadOnly = False
        Me.txtMeasVSecondaryAngle.PT_TxtUnitsText = "°"
        Me.txtMeasVSecondaryAngle.PT_TxtValue = 5.0R
        Me.txtMeasVSecondaryAngle.Size = New System.Drawing.Size(144, 28)
        Me.txtMeasVSecondaryAngle.TabIndex = 17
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
        Me.txtMeasVSecondary.PT_SourceValue = 0R
        Me.txtMeasVSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecondary.PT_TxtFormatPrecision = 3
        Me.txtMeasVSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVSecondary.PT_TxtMaxValue = 1000000.0R
        Me.txtMeasVSecondary.PT_TxtMinValue = 0R
        Me.txtMeasVSecondary.PT_TxtPrecision = 3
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
        Me.txtMeasVPrimary.Location = New System.Drawing.Point(168, 26)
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
        Me.txtMeasVPrimary.PT_TxtMinValue = 0R
        Me.txtMeasVPrimary.PT_TxtPrecision = 3
        Me.txtMeasVPrimary.PT_TxtReadOnly = False
        Me.txtMeasVPrimary.PT_TxtUnitsText = "V"
        Me.txtMeasVPrimary.PT_TxtValue = 800.0R
        Me.txtMeasVPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVPrimary.TabIndex = 15
        '
        'lblMeasVPrimary
        '
        Me.lblMeasVPrimary.AutoSize = True
        Me.lblMeasVPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVPrimary.Location = New System.Drawing.Point(9, 26)
        Me.lblMeasVPrimary.Name = "lblMeasVPrimary"
        Me.lblMeasVPrimary.Size = New System.Drawing.Size(96, 14)
        Me.lblMeasVPrimary.TabIndex = 4
        Me.lblMeasVPrimary.Text = "Primary Voltage:"
        '
        'lblMeasVSecondary
        '
        Me.lblMeasVSecondary.AutoSize = True
        Me.lblMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondary.Location = New System.Drawing.Point(9, 60)
        Me.lblMeasVSecondary.Name = "lblMeasVSecondary"
        Me.lblMeasVSecondary.Size = New System.Drawing.Size(137, 14)
        Me.lblMeasVSecondary.TabIndex = 0
        Me.lblMeasVSecondary.Text = "Sample values measure:"
        '
        'lblMeasVSecondaryAngle
        '
        Me.lblMeasVSecondaryAngle.AutoSize = True
        Me.lblMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondaryAngle.Location = New System.Drawing.Point(522, 67)
        Me.lblMeasVSecondaryAngle.Name = "lblMeasVSecondaryAngle"
        Me.lblMeasVSecondaryAngle.Size = New System.Drawing.Size(19, 13)
        Me.lblMeasVSecondaryAngle.TabIndex = 2
        Me.lblMeasVSecondaryAngle.Text = "Φ:"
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
        Me.gboTestValues.Size = New System.Drawing.Size(342, 209)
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
        Me.txtTestFrequency.PT_TxtIncStepsBig = 0.0R
        Me.txtTestFrequency.PT_TxtIncStepsLittle = 0.0R
        Me.txtTestFrequency.PT_TxtMaxValue = 500.0R
        Me.txtTestFrequency.PT_TxtMinValue = 15.0R
        Me.txtTestFrequency.PT_TxtPrecision = 1
        Me.txtTestFrequency.PT_TxtReadOnly = False
        Me.txtTestFrequency.PT_TxtUnitsText = "Hz"
        Me.txtTestFrequency.PT_TxtValue = 50.0R
        Me.txtTestFrequency.Size = New System.Drawing.Size(139, 28)
        Me.txtTestFrequency.TabIndex = 13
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
        Me.txtTestV.PT_TxtMinValue = 0R
        Me.txtTestV.PT_TxtPrecision = 1
        Me.txtTestV.PT_TxtReadOnly = False
        Me.txtTestV.PT_TxtUnitsText = "V"
        Me.txtTestV.PT_TxtValue = 0R
        Me.txtTestV.Size = New System.Drawing.Size(139, 28)
        Me.txtTestV.TabIndex = 12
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
        'gboNominals
        '
        Me.gboNominals.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominals.Controls.Add(Me.txtChannel)
        Me.gboNominals.Controls.Add(Me.txtSVID)
        Me.gboNominals.Controls.Add(Me.txtMacReceiver)
        Me.gboNominals.Controls.Add(Me.txtMacSender)
        Me.gboNominals.Controls.Add(Me.lblSVID)
        Me.gboNominals.Controls.Add(Me.lblChannel)
        Me.gboNominals.Controls.Add(Me.lblMacSender)
        Me.gboNominals.Controls.Add(Me.lblMacReceiver)
        Me.gboNominals.Controls.Add(Me.txtNomVPrimary)
        Me.gboNominals.Controls.Add(Me.cmbNomVPrimType)
        Me.gboNominals.Controls.Add(Me.lblNomVPrimary)
        Me.gboNominals.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominals.Location = New System.Drawing.Point(0, 0)
        Me.gboNominals.Name = "gboNominals"
        Me.gboNominals.Size = New System.Drawing.Size(380, 209)
        Me.gboNominals.TabIndex = 0
        Me.gboNominals.TabStop = False
        Me.gboNominals.Text = " Nominal values"
        '
        'txtChannel
        '
        Me.txtChannel.BackColor = System.Drawing.SystemColors.Control
        Me.txtChannel.Enabled = False
        Me.txtChannel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChannel.Location = New System.Drawing.Point(168, 165)
        Me.txtChannel.Name = "txtChannel"
        Me.txtChannel.ReadOnly = True
        Me.txtChannel.Size = New System.Drawing.Size(139, 22)
        Me.txtChannel.TabIndex = 21
        Me.txtChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSVID
        '
        Me.txtSVID.BackColor = System.Drawing.SystemColors.Control
        Me.txtSVID.Enabled = False
        Me.txtSVID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSVID.Location = New System.Drawing.Point(168, 131)
        Me.txtSVID.Name = "txtSVID"
        Me.txtSVID.ReadOnly = True
        Me.txtSVID.Size = New System.Drawing.Size(139, 22)
        Me.txtSVID.TabIndex = 20
        Me.txtSVID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMacReceiver
        '
        Me.txtMacReceiver.BackColor = System.Drawing.SystemColors.Control
        Me.txtMacReceiver.Enabled = False
        Me.txtMacReceiver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacReceiver.Location = New System.Drawing.Point(168, 98)
        Me.txtMacReceiver.Name = "txtMacReceiver"
        Me.txtMacReceiver.ReadOnly = True
        Me.txtMacReceiver.Size = New System.Drawing.Size(139, 22)
        Me.txtMacReceiver.TabIndex = 19
        Me.txtMacReceiver.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMacSender
        '
        Me.txtMacSender.BackColor = System.Drawing.SystemColors.Control
        Me.txtMacSender.Enabled = False
        Me.txtMacSender.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacSender.Location = New System.Drawing.Point(168, 65)
        Me.txtMacSender.Name = "txtMacSender"
        Me.txtMacSender.ReadOnly = True
        Me.txtMacSender.Size = New System.Drawing.Size(139, 22)
        Me.txtMacSender.TabIndex = 18
        Me.txtMacSender.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSVID
        '
        Me.lblSVID.AutoSize = True
        Me.lblSVID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSVID.Location = New System.Drawing.Point(9, 135)
        Me.lblSVID.Name = "lblSVID"
        Me.lblSVID.Size = New System.Drawing.Size(34, 14)
        Me.lblSVID.TabIndex = 16
        Me.lblSVID.Text = "svID:"
        '
        'lblChannel
        '
        Me.lblChannel.AutoSize = True
        Me.lblChannel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChannel.Location = New System.Drawing.Point(9, 168)
        Me.lblChannel.Name = "lblChannel"
        Me.lblChannel.Size = New System.Drawing.Size(100, 14)
        Me.lblChannel.TabIndex = 17
        Me.lblChannel.Text = "Channel number:"
        '
        'lblMacSender
        '
        Me.lblMacSender.AutoSize = True
        Me.lblMacSender.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacSender.Location = New System.Drawing.Point(9, 68)
        Me.lblMacSender.Name = "lblMacSender"
        Me.lblMacSender.Size = New System.Drawing.Size(144, 14)
        Me.lblMacSender.TabIndex = 14
        Me.lblMacSender.Text = "MAC ADDRESS (Sender):"
        '
        'lblMacReceiver
        '
        Me.lblMacReceiver.AutoSize = True
        Me.lblMacReceiver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacReceiver.Location = New System.Drawing.Point(9, 102)
        Me.lblMacReceiver.Name = "lblMacReceiver"
        Me.lblMacReceiver.Size = New System.Drawing.Size(139, 14)
        Me.lblMacReceiver.TabIndex = 15
        Me.lblMacReceiver.Text = "MAC ADDRESS (Destin):"
        '
        'txtNomVPrimary
        '
        Me.txtNomVPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomVPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVPrimary.Location = New System.Drawing.Point(168, 26)
        Me.txtNomVPrimary.Name = "txtNomVPrimary"
        Me.txtNomVPrimary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomVPrimary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomVPrimary.PT_CtrlBlinkTime = 300
        Me.txtNomVPrimary.PT_CtrlEnableBlink = False
        Me.txtNomVPrimary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVPrimary.PT_CtrlHasFocus = False
        Me.txtNomVPrimary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVPrimary.PT_Multiplier = 1.0R
        Me.txtNomVPrimary.PT_ShowBackground = True
        Me.txtNomVPrimary.PT_ShowBtnCopy = False
        Me.txtNomVPrimary.PT_SourceValue = 100.0R
        Me.txtNomVPrimary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomVPrimary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomVPrimary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomVPrimary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomVPrimary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVPrimary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomVPrimary.PT_TxtFormatPrecision = 1
        Me.txtNomVPrimary.PT_TxtIncStepsBig = 1.0R
        Me.txtNomVPrimary.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomVPrimary.PT_TxtMaxValue = 1000000.0R
        Me.txtNomVPrimary.PT_TxtMinValue = 100.0R
        Me.txtNomVPrimary.PT_TxtPrecision = 1
        Me.txtNomVPrimary.PT_TxtReadOnly = False
        Me.txtNomVPrimary.PT_TxtUnitsText = "V"
        Me.txtNomVPrimary.PT_TxtValue = 100.0R
        Me.txtNomVPrimary.Size = New System.Drawing.Size(140, 28)
        Me.txtNomVPrimary.TabIndex = 6
        '
        'cmbNomVPrimType
        '
        Me.cmbNomVPrimType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNomVPrimType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNomVPrimType.FormattingEnabled = True
        Me.cmbNomVPrimType.Location = New System.Drawing.Point(310, 30)
        Me.cmbNomVPrimType.Name = "cmbNomVPrimType"
        Me.cmbNomVPrimType.Size = New System.Drawing.Size(65, 22)
        Me.cmbNomVPrimType.TabIndex = 1
        '
        'lblNomVPrimary
        '
        Me.lblNomVPrimary.AutoSize = True
        Me.lblNomVPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomVPrimary.Location = New System.Drawing.Point(9, 32)
        Me.lblNomVPrimary.Name = "lblNomVPrimary"
        Me.lblNomVPrimary.Size = New System.Drawing.Size(96, 14)
        Me.lblNomVPrimary.TabIndex = 4
        Me.lblNomVPrimary.Text = "Primary Voltage:"
        '
        'PnlVTRatio
        '
        Me.PnlVTRatio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlVTRatio.Controls.Add(Me.gboNominals)
        Me.PnlVTRatio.Controls.Add(Me.gboTestValues)
        Me.PnlVTRatio.Controls.Add(Me.gboResults)
        Me.PnlVTRatio.Controls.Add(Me.gboMeasured)
        Me.PnlVTRatio.Location = New System.Drawing.Point(0, 144)
        Me.PnlVTRatio.Name = "PnlVTRatio"
        Me.PnlVTRatio.Size = New System.Drawing.Size(719, 400)
        Me.PnlVTRatio.TabIndex = 5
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
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.BtnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(719, 75)
        Me.Panel2.TabIndex = 43
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(432, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 47
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(345, 0)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 46
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(641, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 45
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
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 0
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 49
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 48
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
        Me.lblHeader.Size = New System.Drawing.Size(721, 24)
        Me.lblHeader.TabIndex = 58
        Me.lblHeader.Text = "VTs - Ratio IEC61850-9-2LE"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrPollingIEC9
        '
        Me.tmrPollingIEC9.Interval = 1000
        '
        'tmrEndCapture
        '
        Me.tmrEndCapture.Interval = 8000
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 106)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 59
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucVTRatioIEC9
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
        Me.Controls.Add(Me.PnlVTRatio)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucVTRatioIEC9"
        Me.Size = New System.Drawing.Size(721, 547)
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasured.ResumeLayout(False)
        Me.gboMeasured.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboNominals.ResumeLayout(False)
        Me.gboNominals.PerformLayout()
        Me.PnlVTRatio.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblResCorrectedVSec As System.Windows.Forms.Label
    Friend WithEvents lblResPolarity As System.Windows.Forms.Label
    Friend WithEvents gboMeasured As System.Windows.Forms.GroupBox
    Friend WithEvents lblMeasVPrimary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondaryAngle As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestV As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboNominals As System.Windows.Forms.GroupBox
    Friend WithEvents lblNomVPrimary As System.Windows.Forms.Label
    Friend WithEvents lblResRatio As System.Windows.Forms.Label
    Friend WithEvents lblResErrorPer100 As System.Windows.Forms.Label
    Friend WithEvents cmbNomVPrimType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtNomVPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVSecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestV As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResCorrectedVSec As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResErrorPer100 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResPolarity As System.Windows.Forms.TextBox
    Friend WithEvents PnlVTRatio As System.Windows.Forms.Panel
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If

    End Sub
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents txtChannel As System.Windows.Forms.TextBox
    Friend WithEvents txtSVID As System.Windows.Forms.TextBox
    Friend WithEvents txtMacReceiver As System.Windows.Forms.TextBox
    Friend WithEvents txtMacSender As System.Windows.Forms.TextBox
    Friend WithEvents lblSVID As System.Windows.Forms.Label
    Friend WithEvents lblChannel As System.Windows.Forms.Label
    Friend WithEvents lblMacSender As System.Windows.Forms.Label
    Friend WithEvents lblMacReceiver As System.Windows.Forms.Label
    Friend WithEvents tmrPollingIEC9 As System.Windows.Forms.Timer
    Friend WithEvents tmrEndCapture As System.Windows.Forms.Timer
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
