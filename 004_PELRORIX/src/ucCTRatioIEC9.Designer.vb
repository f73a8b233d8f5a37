<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCTRatioIEC9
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTRatioIEC9))
        Me.PnlCTRatioI = New System.Windows.Forms.Panel()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtChannel = New System.Windows.Forms.TextBox()
        Me.txtSVID = New System.Windows.Forms.TextBox()
        Me.txtMacReceiver = New System.Windows.Forms.TextBox()
        Me.txtMacSender = New System.Windows.Forms.TextBox()
        Me.lblSVID = New System.Windows.Forms.Label()
        Me.lblChannel = New System.Windows.Forms.Label()
        Me.txtNomIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblNomIPrimary = New System.Windows.Forms.Label()
        Me.lblMacSender = New System.Windows.Forms.Label()
        Me.lblMacReceiver = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResPolarity = New System.Windows.Forms.TextBox()
        Me.txtResErrorPer100 = New Ext_Controls.Ext_Textbox()
        Me.txtResRatio = New Ext_Controls.Ext_Textbox()
        Me.txtResCorrectedISec = New Ext_Controls.Ext_Textbox()
        Me.lblResRatio = New System.Windows.Forms.Label()
        Me.lblResErrorPer100 = New System.Windows.Forms.Label()
        Me.lblResCorrectedISec = New System.Windows.Forms.Label()
        Me.lblResPolarity = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.txtMeasISecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.lblMeasVSecondaryAngle = New System.Windows.Forms.Label()
        Me.txtSampledMeasure = New Ext_Controls.Ext_Textbox()
        Me.txtMeasIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblMeasIPrimary = New System.Windows.Forms.Label()
        Me.lblMeasISecondary = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.lblBUXVoltageSelector = New System.Windows.Forms.Label()
        Me.imgBothDirections = New System.Windows.Forms.ImageList(Me.components)
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.tmrPollingIEC9 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrEndCapture = New System.Windows.Forms.Timer(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.PnlCTRatioI.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlCTRatioI
        '
        Me.PnlCTRatioI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTRatioI.Controls.Add(Me.gboNominal)
        Me.PnlCTRatioI.Controls.Add(Me.gboResults)
        Me.PnlCTRatioI.Controls.Add(Me.gboMeasures)
        Me.PnlCTRatioI.Controls.Add(Me.gboTestValues)
        Me.PnlCTRatioI.Location = New System.Drawing.Point(0, 144)
        Me.PnlCTRatioI.Name = "PnlCTRatioI"
        Me.PnlCTRatioI.Size = New System.Drawing.Size(687, 403)
        Me.PnlCTRatioI.TabIndex = 2
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtChannel)
        Me.gboNominal.Controls.Add(Me.txtSVID)
        Me.gboNominal.Controls.Add(Me.txtMacReceiver)
        Me.gboNominal.Controls.Add(Me.txtMacSender)
        Me.gboNominal.Controls.Add(Me.lblSVID)
        Me.gboNominal.Controls.Add(Me.lblChannel)
        Me.gboNominal.Controls.Add(Me.txtNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblMacSender)
        Me.gboNominal.Controls.Add(Me.lblMacReceiver)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 205)
        Me.gboNominal.TabIndex = 5
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtChannel
        '
        Me.txtChannel.BackColor = System.Drawing.SystemColors.Control
        Me.txtChannel.Enabled = False
        Me.txtChannel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChannel.Location = New System.Drawing.Point(168, 164)
        Me.txtChannel.Name = "txtChannel"
        Me.txtChannel.ReadOnly = True
        Me.txtChannel.Size = New System.Drawing.Size(139, 22)
        Me.txtChannel.TabIndex = 13
        Me.txtChannel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSVID
        '
        Me.txtSVID.BackColor = System.Drawing.SystemColors.Control
        Me.txtSVID.Enabled = False
        Me.txtSVID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSVID.Location = New System.Drawing.Point(168, 130)
        Me.txtSVID.Name = "txtSVID"
        Me.txtSVID.ReadOnly = True
        Me.txtSVID.Size = New System.Drawing.Size(139, 22)
        Me.txtSVID.TabIndex = 12
        Me.txtSVID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMacReceiver
        '
        Me.txtMacReceiver.BackColor = System.Drawing.SystemColors.Control
        Me.txtMacReceiver.Enabled = False
        Me.txtMacReceiver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacReceiver.Location = New System.Drawing.Point(168, 97)
        Me.txtMacReceiver.Name = "txtMacReceiver"
        Me.txtMacReceiver.ReadOnly = True
        Me.txtMacReceiver.Size = New System.Drawing.Size(139, 22)
        Me.txtMacReceiver.TabIndex = 11
        Me.txtMacReceiver.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMacSender
        '
        Me.txtMacSender.BackColor = System.Drawing.SystemColors.Control
        Me.txtMacSender.Enabled = False
        Me.txtMacSender.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMacSender.Location = New System.Drawing.Point(168, 64)
        Me.txtMacSender.Name = "txtMacSender"
        Me.txtMacSender.ReadOnly = True
        Me.txtMacSender.Size = New System.Drawing.Size(139, 22)
        Me.txtMacSender.TabIndex = 10
        Me.txtMacSender.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSVID
        '
        Me.lblSVID.AutoSize = True
        Me.lblSVID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSVID.Location = New System.Drawing.Point(9, 134)
        Me.lblSVID.Name = "lblSVID"
        Me.lblSVID.Size = New System.Drawing.Size(34, 14)
        Me.lblSVID.TabIndex = 6
        Me.lblSVID.Text = "svID:"
        '
        'lblChannel
        '
        Me.lblChannel.AutoSize = True
        Me.lblChannel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChannel.Location = New System.Drawing.Point(9, 167)
        Me.lblChannel.Name = "lblChannel"
        Me.lblChannel.Size = New System.Drawing.Size(100, 14)
        Me.lblChannel.TabIndex = 8
        Me.lblChannel.Text = "Channel number:"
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
        Me.txtNomIPrimary.PT_TxtMaxValue = 10000.0R
        Me.txtNomIPrimary.PT_TxtMinValue = 1.0R
        Me.txtNomIPrimary.PT_TxtPrecision = 1
        Me.txtNomIPrimary.PT_TxtReadOnly = False
        Me.txtNomIPrimary.PT_TxtUnitsText = "A"
        Me.txtNomIPrimary.PT_TxtValue = 25.0R
        Me.txtNomIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomIPrimary.TabIndex = 1
        '
        'lblNomIPrimary
        '
        Me.lblNomIPrimary.AutoSize = True
        Me.lblNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIPrimary.Location = New System.Drawing.Point(9, 30)
        Me.lblNomIPrimary.Name = "lblNomIPrimary"
        Me.lblNomIPrimary.Size = New System.Drawing.Size(95, 14)
        Me.lblNomIPrimary.TabIndex = 0
        Me.lblNomIPrimary.Text = "Primary Current:"
        '
        'lblMacSender
        '
        Me.lblMacSender.AutoSize = True
        Me.lblMacSender.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacSender.Location = New System.Drawing.Point(9, 67)
        Me.lblMacSender.Name = "lblMacSender"
        Me.lblMacSender.Size = New System.Drawing.Size(144, 14)
        Me.lblMacSender.TabIndex = 2
        Me.lblMacSender.Text = "MAC ADDRESS (Sender):"
        '
        'lblMacReceiver
        '
        Me.lblMacReceiver.AutoSize = True
        Me.lblMacReceiver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMacReceiver.Location = New System.Drawing.Point(9, 101)
        Me.lblMacReceiver.Name = "lblMacReceiver"
        Me.lblMacReceiver.Size = New System.Drawing.Size(139, 14)
        Me.lblMacReceiver.TabIndex = 4
        Me.lblMacReceiver.Text = "MAC ADDRESS (Destin):"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResPolarity)
        Me.gboResults.Controls.Add(Me.txtResErrorPer100)
        Me.gboResults.Controls.Add(Me.txtResRatio)
        Me.gboResults.Controls.Add(Me.txtResCorrectedISec)
        Me.gboResults.Controls.Add(Me.lblResRatio)
        Me.gboResults.Controls.Add(Me.lblResErrorPer100)
        Me.gboResults.Controls.Add(Me.lblResCorrectedISec)
        Me.gboResults.Controls.Add(Me.lblResPolarity)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 306)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(687, 95)
        Me.gboResults.TabIndex = 3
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
        Me.txtResPolarity.TabIndex = 3
        '
        'txtResErrorPer100
        '
        Me.txtResErrorPer100.BackColor = System.Drawing.SystemColors.Control
        Me.txtResErrorPer100.Enabled = False
        Me.txtResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResErrorPer100.Location = New System.Drawing.Point(486, 60)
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
        Me.txtResErrorPer100.PT_TxtValue = 800.0R
        Me.txtResErrorPer100.Size = New System.Drawing.Size(140, 28)
        Me.txtResErrorPer100.TabIndex = 7
        '
        'txtResRatio
        '
        Me.txtResRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtResRatio.Enabled = False
        Me.txtResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResRatio.Location = New System.Drawing.Point(486, 26)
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
        Me.txtResRatio.PT_TxtUnitsText = ""
        Me.txtResRatio.PT_TxtValue = 800.0R
        Me.txtResRatio.Size = New System.Drawing.Size(140, 28)
        Me.txtResRatio.TabIndex = 5
        '
        'txtResCorrectedISec
        '
        Me.txtResCorrectedISec.BackColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedISec.Enabled = False
        Me.txtResCorrectedISec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCorrectedISec.Location = New System.Drawing.Point(168, 26)
        Me.txtResCorrectedISec.Name = "txtResCorrectedISec"
        Me.txtResCorrectedISec.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedISec.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResCorrectedISec.PT_CtrlBlinkTime = 300
        Me.txtResCorrectedISec.PT_CtrlEnableBlink = False
        Me.txtResCorrectedISec.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCorrectedISec.PT_CtrlHasFocus = False
        Me.txtResCorrectedISec.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCorrectedISec.PT_Multiplier = 1.0R
        Me.txtResCorrectedISec.PT_ShowBackground = True
        Me.txtResCorrectedISec.PT_ShowBtnCopy = False
        Me.txtResCorrectedISec.PT_SourceValue = 0.0R
        Me.txtResCorrectedISec.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResCorrectedISec.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResCorrectedISec.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResCorrectedISec.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResCorrectedISec.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCorrectedISec.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResCorrectedISec.PT_TxtFormatPrecision = 3
        Me.txtResCorrectedISec.PT_TxtIncStepsBig = 1.0R
        Me.txtResCorrectedISec.PT_TxtIncStepsLittle = 0.1R
        Me.txtResCorrectedISec.PT_TxtMaxValue = 999999.0R
        Me.txtResCorrectedISec.PT_TxtMinValue = 0.0R
        Me.txtResCorrectedISec.PT_TxtPrecision = 3
        Me.txtResCorrectedISec.PT_TxtReadOnly = False
        Me.txtResCorrectedISec.PT_TxtUnitsText = "A"
        Me.txtResCorrectedISec.PT_TxtValue = 800.0R
        Me.txtResCorrectedISec.Size = New System.Drawing.Size(139, 28)
        Me.txtResCorrectedISec.TabIndex = 1
        '
        'lblResRatio
        '
        Me.lblResRatio.AutoSize = True
        Me.lblResRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResRatio.Location = New System.Drawing.Point(334, 30)
        Me.lblResRatio.Name = "lblResRatio"
        Me.lblResRatio.Size = New System.Drawing.Size(38, 14)
        Me.lblResRatio.TabIndex = 4
        Me.lblResRatio.Text = "Ratio:"
        '
        'lblResErrorPer100
        '
        Me.lblResErrorPer100.AutoSize = True
        Me.lblResErrorPer100.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResErrorPer100.Location = New System.Drawing.Point(334, 64)
        Me.lblResErrorPer100.Name = "lblResErrorPer100"
        Me.lblResErrorPer100.Size = New System.Drawing.Size(84, 14)
        Me.lblResErrorPer100.TabIndex = 6
        Me.lblResErrorPer100.Text = "Ratio % Error:"
        '
        'lblResCorrectedISec
        '
        Me.lblResCorrectedISec.AutoSize = True
        Me.lblResCorrectedISec.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResCorrectedISec.Location = New System.Drawing.Point(9, 30)
        Me.lblResCorrectedISec.Name = "lblResCorrectedISec"
        Me.lblResCorrectedISec.Size = New System.Drawing.Size(116, 14)
        Me.lblResCorrectedISec.TabIndex = 0
        Me.lblResCorrectedISec.Text = "Corrected I Primary:"
        '
        'lblResPolarity
        '
        Me.lblResPolarity.AutoSize = True
        Me.lblResPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResPolarity.Location = New System.Drawing.Point(9, 64)
        Me.lblResPolarity.Name = "lblResPolarity"
        Me.lblResPolarity.Size = New System.Drawing.Size(50, 14)
        Me.lblResPolarity.TabIndex = 2
        Me.lblResPolarity.Text = "Polarity:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.txtMeasISecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtSampledMeasure)
        Me.gboMeasures.Controls.Add(Me.txtMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.lblMeasIPrimary)
        Me.gboMeasures.Controls.Add(Me.lblMeasISecondary)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 205)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(687, 101)
        Me.gboMeasures.TabIndex = 2
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures "
        '
        'txtMeasISecondaryAngle
        '
        Me.txtMeasISecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.Enabled = False
        Me.txtMeasISecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondaryAngle.Location = New System.Drawing.Point(537, 60)
        Me.txtMeasISecondaryAngle.Name = "txtMeasISecondaryAngle"
        Me.txtMeasISecondaryAngle.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondaryAngle.PT_CtrlBlinkTime = 300
        Me.txtMeasISecondaryAngle.PT_CtrlEnableBlink = False
        Me.txtMeasISecondaryAngle.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasISecondaryAngle.PT_CtrlHasFocus = False
        Me.txtMeasISecondaryAngle.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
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
        Me.txtMeasISecondaryAngle.PT_TxtFormatPrecision = 1
        Me.txtMeasISecondaryAngle.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasISecondaryAngle.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasISecondaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtMeasISecondaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtMeasISecondaryAngle.PT_TxtPrecision = 1
        Me.txtMeasISecondaryAngle.PT_TxtReadOnly = False
        Me.txtMeasISecondaryAngle.PT_TxtUnitsText = "°"
        Me.txtMeasISecondaryAngle.PT_TxtValue = 5.0R
        Me.txtMeasISecondaryAngle.Size = New System.Drawing.Size(144, 28)
        Me.txtMeasISecondaryAngle.TabIndex = 18
        '
        'lblMeasVSecondaryAngle
        '
        Me.lblMeasVSecondaryAngle.AutoSize = True
        Me.lblMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondaryAngle.Location = New System.Drawing.Point(512, 67)
        Me.lblMeasVSecondaryAngle.Name = "lblMeasVSecondaryAngle"
        Me.lblMeasVSecondaryAngle.Size = New System.Drawing.Size(19, 13)
        Me.lblMeasVSecondaryAngle.TabIndex = 4
        Me.lblMeasVSecondaryAngle.Text = "Φ:"
        '
        'txtSampledMeasure
        '
        Me.txtSampledMeasure.BackColor = System.Drawing.SystemColors.Control
        Me.txtSampledMeasure.Enabled = False
        Me.txtSampledMeasure.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampledMeasure.Location = New System.Drawing.Point(318, 60)
        Me.txtSampledMeasure.Name = "txtSampledMeasure"
        Me.txtSampledMeasure.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtSampledMeasure.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtSampledMeasure.PT_CtrlBlinkTime = 300
        Me.txtSampledMeasure.PT_CtrlEnableBlink = False
        Me.txtSampledMeasure.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSampledMeasure.PT_CtrlHasFocus = False
        Me.txtSampledMeasure.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSampledMeasure.PT_Multiplier = 1.0R
        Me.txtSampledMeasure.PT_ShowBackground = True
        Me.txtSampledMeasure.PT_ShowBtnCopy = False
        Me.txtSampledMeasure.PT_SourceValue = 0.0R
        Me.txtSampledMeasure.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSampledMeasure.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtSampledMeasure.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtSampledMeasure.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtSampledMeasure.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampledMeasure.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSampledMeasure.PT_TxtFormatPrecision = 3
        Me.txtSampledMeasure.PT_TxtIncStepsBig = 1.0R
        Me.txtSampledMeasure.PT_TxtIncStepsLittle = 0.1R
        Me.txtSampledMeasure.PT_TxtMaxValue = 999999.0R
        Me.txtSampledMeasure.PT_TxtMinValue = 0.0R
        Me.txtSampledMeasure.PT_TxtPrecision = 3
        Me.txtSampledMeasure.PT_TxtReadOnly = False
        Me.txtSampledMeasure.PT_TxtUnitsText = "A"
        Me.txtSampledMeasure.PT_TxtValue = 16.0R
        Me.txtSampledMeasure.Size = New System.Drawing.Size(139, 28)
        Me.txtSampledMeasure.TabIndex = 3
        '
        'txtMeasIPrimary
        '
        Me.txtMeasIPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasIPrimary.Enabled = False
        Me.txtMeasIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasIPrimary.Location = New System.Drawing.Point(318, 26)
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
        Me.txtMeasIPrimary.PT_TxtValue = 500.0R
        Me.txtMeasIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasIPrimary.TabIndex = 1
        '
        'lblMeasIPrimary
        '
        Me.lblMeasIPrimary.AutoSize = True
        Me.lblMeasIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasIPrimary.Location = New System.Drawing.Point(9, 34)
        Me.lblMeasIPrimary.Name = "lblMeasIPrimary"
        Me.lblMeasIPrimary.Size = New System.Drawing.Size(95, 14)
        Me.lblMeasIPrimary.TabIndex = 0
        Me.lblMeasIPrimary.Text = "Primary Current:"
        '
        'lblMeasISecondary
        '
        Me.lblMeasISecondary.AutoSize = True
        Me.lblMeasISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasISecondary.Location = New System.Drawing.Point(9, 67)
        Me.lblMeasISecondary.Name = "lblMeasISecondary"
        Me.lblMeasISecondary.Size = New System.Drawing.Size(144, 14)
        Me.lblMeasISecondary.TabIndex = 2
        Me.lblMeasISecondary.Text = "Sampled values measure:"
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
        Me.gboTestValues.Location = New System.Drawing.Point(317, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(370, 205)
        Me.gboTestValues.TabIndex = 1
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values"
        '
        'lblBUXVoltageSelector
        '
        Me.lblBUXVoltageSelector.ImageIndex = 0
        Me.lblBUXVoltageSelector.ImageList = Me.imgBothDirections
        Me.lblBUXVoltageSelector.Location = New System.Drawing.Point(327, 26)
        Me.lblBUXVoltageSelector.Name = "lblBUXVoltageSelector"
        Me.lblBUXVoltageSelector.Size = New System.Drawing.Size(26, 26)
        Me.lblBUXVoltageSelector.TabIndex = 30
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
        Me.txtTestFrequency.TabIndex = 5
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
        Me.txtTestI.PT_TxtValue = 5.0R
        Me.txtTestI.Size = New System.Drawing.Size(142, 28)
        Me.txtTestI.TabIndex = 3
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(168, 26)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(142, 22)
        Me.cmbTestRange.TabIndex = 1
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 30)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(89, 14)
        Me.lblTestRange.TabIndex = 0
        Me.lblTestRange.Text = "Output Range:"
        '
        'lblTestI
        '
        Me.lblTestI.AutoSize = True
        Me.lblTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestI.Location = New System.Drawing.Point(9, 66)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(81, 14)
        Me.lblTestI.TabIndex = 2
        Me.lblTestI.Text = "Test Current:"
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(9, 98)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(97, 14)
        Me.lblTestFrequency.TabIndex = 4
        Me.lblTestFrequency.Text = "Test Frequency:"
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
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(687, 75)
        Me.Panel2.TabIndex = 38
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(433, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 39
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(347, 0)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 38
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(607, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 6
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
        Me.btnRemoveTap.Tag = "True"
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
        Me.btnAddTap.Tag = "True"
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
        Me.lblExecuted.TabIndex = 40
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(524, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 39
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
        Me.lblHeader.Size = New System.Drawing.Size(689, 24)
        Me.lblHeader.TabIndex = 47
        Me.lblHeader.Text = "CTs - Ratio IEC61850-9-2LE"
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
        Me.btnHelp.Location = New System.Drawing.Point(0, 105)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 48
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucCTRatioIEC9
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
        Me.Controls.Add(Me.PnlCTRatioI)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTRatioIEC9"
        Me.Size = New System.Drawing.Size(689, 548)
        Me.PnlCTRatioI.ResumeLayout(False)
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlCTRatioI As System.Windows.Forms.Panel
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtResPolarity As System.Windows.Forms.TextBox
    Friend WithEvents txtResErrorPer100 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResCorrectedISec As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResRatio As System.Windows.Forms.Label
    Friend WithEvents lblResErrorPer100 As System.Windows.Forms.Label
    Friend WithEvents lblResCorrectedISec As System.Windows.Forms.Label
    Friend WithEvents lblResPolarity As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents txtSampledMeasure As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMeasIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblMeasISecondary As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblMacSender As System.Windows.Forms.Label
    Friend WithEvents lblMacReceiver As System.Windows.Forms.Label
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblSVID As System.Windows.Forms.Label
    Friend WithEvents lblChannel As System.Windows.Forms.Label
    Friend WithEvents txtChannel As System.Windows.Forms.TextBox
    Friend WithEvents txtSVID As System.Windows.Forms.TextBox
    Friend WithEvents txtMacReceiver As System.Windows.Forms.TextBox
    Friend WithEvents txtMacSender As System.Windows.Forms.TextBox
    Friend WithEvents tmrPollingIEC9 As System.Windows.Forms.Timer
    Friend WithEvents tmrEndCapture As System.Windows.Forms.Timer
    Friend WithEvents lblMeasVSecondaryAngle As System.Windows.Forms.Label
    Friend WithEvents txtMeasISecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents lblBUXVoltageSelector As System.Windows.Forms.Label
    Friend WithEvents imgBothDirections As System.Windows.Forms.ImageList
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
