<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCTBurdenSS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTBurdenSS))
        Me.lblTaps = New System.Windows.Forms.Label()
        Me.cmbTaps = New DPFormLibraryNS.FlatComboBox()
        Me.PnlCTBurdernSS = New System.Windows.Forms.Panel()
        Me.gboExternalV = New System.Windows.Forms.GroupBox()
        Me.lblExternalV = New System.Windows.Forms.Label()
        Me.cmbExternalV = New DPFormLibraryNS.FlatComboBox()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResPowerFactor = New Ext_Controls.Ext_Textbox()
        Me.txtResBurden = New Ext_Controls.Ext_Textbox()
        Me.lblResBurden = New System.Windows.Forms.Label()
        Me.lblResPowerFactor = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.txtMeasVSecondaryAngle = New Ext_Controls.Ext_Textbox()
        Me.txtMeasVSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtMeasISecondary = New Ext_Controls.Ext_Textbox()
        Me.chkMeasVPrimManualInput = New System.Windows.Forms.CheckBox()
        Me.lblMeasISecondary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondary = New System.Windows.Forms.Label()
        Me.lblMeasVSecondaryAngle = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomVARating = New Ext_Controls.Ext_Textbox()
        Me.lblNomVARating = New System.Windows.Forms.Label()
        Me.txtNomIPrimary = New Ext_Controls.Ext_Textbox()
        Me.lblNomIPrimary = New System.Windows.Forms.Label()
        Me.txtNomISecondary = New Ext_Controls.Ext_Textbox()
        Me.lblNomISecondary = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New ucFlash()
        Me.BtnRemoveTap = New System.Windows.Forms.Button()
        Me.BtnStop = New System.Windows.Forms.Button()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnAddTap = New System.Windows.Forms.Button()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.PnlCTBurdernSS.SuspendLayout()
        Me.gboExternalV.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTaps
        '
        Me.lblTaps.AutoSize = True
        Me.lblTaps.Location = New System.Drawing.Point(83, 114)
        Me.lblTaps.Name = "lblTaps"
        Me.lblTaps.Size = New System.Drawing.Size(28, 14)
        Me.lblTaps.TabIndex = 11
        Me.lblTaps.Text = "Tap"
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
        'PnlCTBurdernSS
        '
        Me.PnlCTBurdernSS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTBurdernSS.Controls.Add(Me.gboExternalV)
        Me.PnlCTBurdernSS.Controls.Add(Me.gboResults)
        Me.PnlCTBurdernSS.Controls.Add(Me.gboMeasures)
        Me.PnlCTBurdernSS.Controls.Add(Me.gboTestValues)
        Me.PnlCTBurdernSS.Controls.Add(Me.gboNominal)
        Me.PnlCTBurdernSS.Location = New System.Drawing.Point(0, 144)
        Me.PnlCTBurdernSS.Name = "PnlCTBurdernSS"
        Me.PnlCTBurdernSS.Size = New System.Drawing.Size(681, 378)
        Me.PnlCTBurdernSS.TabIndex = 12
        '
        'gboExternalV
        '
        Me.gboExternalV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboExternalV.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboExternalV.Controls.Add(Me.lblExternalV)
        Me.gboExternalV.Controls.Add(Me.cmbExternalV)
        Me.gboExternalV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboExternalV.Location = New System.Drawing.Point(0, 130)
        Me.gboExternalV.Name = "gboExternalV"
        Me.gboExternalV.Size = New System.Drawing.Size(680, 60)
        Me.gboExternalV.TabIndex = 8
        Me.gboExternalV.TabStop = False
        Me.gboExternalV.Text = " Voltage input"
        '
        'lblExternalV
        '
        Me.lblExternalV.AutoSize = True
        Me.lblExternalV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExternalV.Location = New System.Drawing.Point(9, 26)
        Me.lblExternalV.Name = "lblExternalV"
        Me.lblExternalV.Size = New System.Drawing.Size(45, 14)
        Me.lblExternalV.TabIndex = 5
        Me.lblExternalV.Text = "Range:"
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
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResPowerFactor)
        Me.gboResults.Controls.Add(Me.txtResBurden)
        Me.gboResults.Controls.Add(Me.lblResBurden)
        Me.gboResults.Controls.Add(Me.lblResPowerFactor)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 285)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(680, 95)
        Me.gboResults.TabIndex = 10
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results"
        '
        'txtResPowerFactor
        '
        Me.txtResPowerFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.Enabled = False
        Me.txtResPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResPowerFactor.Location = New System.Drawing.Point(168, 60)
        Me.txtResPowerFactor.Name = "txtResPowerFactor"
        Me.txtResPowerFactor.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResPowerFactor.PT_CtrlBlinkTime = 300
        Me.txtResPowerFactor.PT_CtrlEnableBlink = False
        Me.txtResPowerFactor.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResPowerFactor.PT_CtrlHasFocus = False
        Me.txtResPowerFactor.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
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
        Me.txtResPowerFactor.PT_TxtFormatPrecision = 3
        Me.txtResPowerFactor.PT_TxtIncStepsBig = 0.0R
        Me.txtResPowerFactor.PT_TxtIncStepsLittle = 0.0R
        Me.txtResPowerFactor.PT_TxtMaxValue = 999999.0R
        Me.txtResPowerFactor.PT_TxtMinValue = -999999.0R
        Me.txtResPowerFactor.PT_TxtPrecision = 3
        Me.txtResPowerFactor.PT_TxtReadOnly = False
        Me.txtResPowerFactor.PT_TxtUnitsText = ""
        Me.txtResPowerFactor.PT_TxtValue = 0.0R
        Me.txtResPowerFactor.Size = New System.Drawing.Size(139, 28)
        Me.txtResPowerFactor.TabIndex = 7
        '
        'txtResBurden
        '
        Me.txtResBurden.BackColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.Enabled = False
        Me.txtResBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResBurden.Location = New System.Drawing.Point(168, 26)
        Me.txtResBurden.Name = "txtResBurden"
        Me.txtResBurden.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResBurden.PT_CtrlBlinkTime = 300
        Me.txtResBurden.PT_CtrlEnableBlink = False
        Me.txtResBurden.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResBurden.PT_CtrlHasFocus = False
        Me.txtResBurden.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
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
        Me.txtResBurden.PT_TxtFormatPrecision = 3
        Me.txtResBurden.PT_TxtIncStepsBig = 0.0R
        Me.txtResBurden.PT_TxtIncStepsLittle = 0.0R
        Me.txtResBurden.PT_TxtMaxValue = 999999.0R
        Me.txtResBurden.PT_TxtMinValue = -999999.0R
        Me.txtResBurden.PT_TxtPrecision = 3
        Me.txtResBurden.PT_TxtReadOnly = False
        Me.txtResBurden.PT_TxtUnitsText = "VA"
        Me.txtResBurden.PT_TxtValue = 0.0R
        Me.txtResBurden.Size = New System.Drawing.Size(139, 28)
        Me.txtResBurden.TabIndex = 6
        '
        'lblResBurden
        '
        Me.lblResBurden.AutoSize = True
        Me.lblResBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResBurden.Location = New System.Drawing.Point(9, 33)
        Me.lblResBurden.Name = "lblResBurden"
        Me.lblResBurden.Size = New System.Drawing.Size(50, 14)
        Me.lblResBurden.TabIndex = 4
        Me.lblResBurden.Text = "Burden:"
        '
        'lblResPowerFactor
        '
        Me.lblResPowerFactor.AutoSize = True
        Me.lblResPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResPowerFactor.Location = New System.Drawing.Point(9, 64)
        Me.lblResPowerFactor.Name = "lblResPowerFactor"
        Me.lblResPowerFactor.Size = New System.Drawing.Size(84, 14)
        Me.lblResPowerFactor.TabIndex = 0
        Me.lblResPowerFactor.Text = "Power Factor:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondaryAngle)
        Me.gboMeasures.Controls.Add(Me.txtMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.txtMeasISecondary)
        Me.gboMeasures.Controls.Add(Me.chkMeasVPrimManualInput)
        Me.gboMeasures.Controls.Add(Me.lblMeasISecondary)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondary)
        Me.gboMeasures.Controls.Add(Me.lblMeasVSecondaryAngle)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 190)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(680, 95)
        Me.gboMeasures.TabIndex = 9
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures "
        '
        'txtMeasVSecondaryAngle
        '
        Me.txtMeasVSecondaryAngle.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVSecondaryAngle.Enabled = False
        Me.txtMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondaryAngle.Location = New System.Drawing.Point(483, 26)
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
        Me.txtMeasVSecondaryAngle.PT_SourceValue = 0.0R
        Me.txtMeasVSecondaryAngle.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecondaryAngle.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecondaryAngle.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondaryAngle.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondaryAngle.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondaryAngle.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecondaryAngle.PT_TxtFormatPrecision = 1
        Me.txtMeasVSecondaryAngle.PT_TxtIncStepsBig = 0.0R
        Me.txtMeasVSecondaryAngle.PT_TxtIncStepsLittle = 0.0R
        Me.txtMeasVSecondaryAngle.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVSecondaryAngle.PT_TxtMinValue = -999999.0R
        Me.txtMeasVSecondaryAngle.PT_TxtPrecision = 1
        Me.txtMeasVSecondaryAngle.PT_TxtReadOnly = False
        Me.txtMeasVSecondaryAngle.PT_TxtUnitsText = "°"
        Me.txtMeasVSecondaryAngle.PT_TxtValue = 0.0R
        Me.txtMeasVSecondaryAngle.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVSecondaryAngle.TabIndex = 7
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
        Me.txtMeasVSecondary.PT_SourceValue = 0.0R
        Me.txtMeasVSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVSecondary.PT_TxtFormatPrecision = 3
        Me.txtMeasVSecondary.PT_TxtIncStepsBig = 0.0R
        Me.txtMeasVSecondary.PT_TxtIncStepsLittle = 0.0R
        Me.txtMeasVSecondary.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVSecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasVSecondary.PT_TxtPrecision = 3
        Me.txtMeasVSecondary.PT_TxtReadOnly = False
        Me.txtMeasVSecondary.PT_TxtUnitsText = "V"
        Me.txtMeasVSecondary.PT_TxtValue = 0.0R
        Me.txtMeasVSecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVSecondary.TabIndex = 6
        '
        'txtMeasISecondary
        '
        Me.txtMeasISecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.Enabled = False
        Me.txtMeasISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasISecondary.Location = New System.Drawing.Point(168, 26)
        Me.txtMeasISecondary.Name = "txtMeasISecondary"
        Me.txtMeasISecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasISecondary.PT_CtrlBlinkTime = 300
        Me.txtMeasISecondary.PT_CtrlEnableBlink = False
        Me.txtMeasISecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasISecondary.PT_CtrlHasFocus = False
        Me.txtMeasISecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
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
        Me.txtMeasISecondary.PT_TxtFormatPrecision = 3
        Me.txtMeasISecondary.PT_TxtIncStepsBig = 0.0R
        Me.txtMeasISecondary.PT_TxtIncStepsLittle = 0.0R
        Me.txtMeasISecondary.PT_TxtMaxValue = 999999.0R
        Me.txtMeasISecondary.PT_TxtMinValue = 0.0R
        Me.txtMeasISecondary.PT_TxtPrecision = 3
        Me.txtMeasISecondary.PT_TxtReadOnly = False
        Me.txtMeasISecondary.PT_TxtUnitsText = "A"
        Me.txtMeasISecondary.PT_TxtValue = 0.0R
        Me.txtMeasISecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasISecondary.TabIndex = 5
        '
        'chkMeasVPrimManualInput
        '
        Me.chkMeasVPrimManualInput.AutoSize = True
        Me.chkMeasVPrimManualInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMeasVPrimManualInput.Location = New System.Drawing.Point(336, 65)
        Me.chkMeasVPrimManualInput.Name = "chkMeasVPrimManualInput"
        Me.chkMeasVPrimManualInput.Size = New System.Drawing.Size(107, 18)
        Me.chkMeasVPrimManualInput.TabIndex = 3
        Me.chkMeasVPrimManualInput.Text = "Manual reading"
        Me.chkMeasVPrimManualInput.UseVisualStyleBackColor = True
        '
        'lblMeasISecondary
        '
        Me.lblMeasISecondary.AutoSize = True
        Me.lblMeasISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasISecondary.Location = New System.Drawing.Point(9, 32)
        Me.lblMeasISecondary.Name = "lblMeasISecondary"
        Me.lblMeasISecondary.Size = New System.Drawing.Size(113, 14)
        Me.lblMeasISecondary.TabIndex = 4
        Me.lblMeasISecondary.Text = "Secondary Current:"
        '
        'lblMeasVSecondary
        '
        Me.lblMeasVSecondary.AutoSize = True
        Me.lblMeasVSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondary.Location = New System.Drawing.Point(9, 66)
        Me.lblMeasVSecondary.Name = "lblMeasVSecondary"
        Me.lblMeasVSecondary.Size = New System.Drawing.Size(114, 14)
        Me.lblMeasVSecondary.TabIndex = 0
        Me.lblMeasVSecondary.Text = "Secondary Voltage:"
        '
        'lblMeasVSecondaryAngle
        '
        Me.lblMeasVSecondaryAngle.AutoSize = True
        Me.lblMeasVSecondaryAngle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVSecondaryAngle.Location = New System.Drawing.Point(336, 32)
        Me.lblMeasVSecondaryAngle.Name = "lblMeasVSecondaryAngle"
        Me.lblMeasVSecondaryAngle.Size = New System.Drawing.Size(21, 14)
        Me.lblMeasVSecondaryAngle.TabIndex = 2
        Me.lblMeasVSecondaryAngle.Text = "Φ:"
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
        Me.gboTestValues.Location = New System.Drawing.Point(315, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(365, 130)
        Me.gboTestValues.TabIndex = 7
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values"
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
        Me.txtTestFrequency.TabIndex = 6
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
        Me.txtTestI.PT_TxtMaxValue = 6.0R
        Me.txtTestI.PT_TxtMinValue = 0.0R
        Me.txtTestI.PT_TxtPrecision = 3
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 0.0R
        Me.txtTestI.Size = New System.Drawing.Size(139, 28)
        Me.txtTestI.TabIndex = 5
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
        'lblTestI
        '
        Me.lblTestI.AutoSize = True
        Me.lblTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestI.Location = New System.Drawing.Point(9, 68)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(81, 14)
        Me.lblTestI.TabIndex = 0
        Me.lblTestI.Text = "Test Current:"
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
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomVARating)
        Me.gboNominal.Controls.Add(Me.lblNomVARating)
        Me.gboNominal.Controls.Add(Me.txtNomIPrimary)
        Me.gboNominal.Controls.Add(Me.lblNomIPrimary)
        Me.gboNominal.Controls.Add(Me.txtNomISecondary)
        Me.gboNominal.Controls.Add(Me.lblNomISecondary)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 130)
        Me.gboNominal.TabIndex = 6
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomVARating
        '
        Me.txtNomVARating.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomVARating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVARating.Location = New System.Drawing.Point(168, 95)
        Me.txtNomVARating.Name = "txtNomVARating"
        Me.txtNomVARating.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomVARating.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomVARating.PT_CtrlBlinkTime = 300
        Me.txtNomVARating.PT_CtrlEnableBlink = False
        Me.txtNomVARating.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVARating.PT_CtrlHasFocus = False
        Me.txtNomVARating.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVARating.PT_Multiplier = 1.0R
        Me.txtNomVARating.PT_ShowBackground = True
        Me.txtNomVARating.PT_ShowBtnCopy = False
        Me.txtNomVARating.PT_SourceValue = 0.1R
        Me.txtNomVARating.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomVARating.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomVARating.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomVARating.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomVARating.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVARating.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomVARating.PT_TxtFormatPrecision = 1
        Me.txtNomVARating.PT_TxtIncStepsBig = 1.0R
        Me.txtNomVARating.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomVARating.PT_TxtMaxValue = 10000.0R
        Me.txtNomVARating.PT_TxtMinValue = 0.1R
        Me.txtNomVARating.PT_TxtPrecision = 1
        Me.txtNomVARating.PT_TxtReadOnly = False
        Me.txtNomVARating.PT_TxtUnitsText = "VA"
        Me.txtNomVARating.PT_TxtValue = 1.0R
        Me.txtNomVARating.Size = New System.Drawing.Size(139, 28)
        Me.txtNomVARating.TabIndex = 6
        '
        'lblNomVARating
        '
        Me.lblNomVARating.AutoSize = True
        Me.lblNomVARating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomVARating.Location = New System.Drawing.Point(9, 100)
        Me.lblNomVARating.Name = "lblNomVARating"
        Me.lblNomVARating.Size = New System.Drawing.Size(65, 14)
        Me.lblNomVARating.TabIndex = 5
        Me.lblNomVARating.Text = "VA Rating:"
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
        Me.txtNomIPrimary.PT_TxtValue = 1.0R
        Me.txtNomIPrimary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomIPrimary.TabIndex = 4
        Me.txtNomIPrimary.Visible = False
        '
        'lblNomIPrimary
        '
        Me.lblNomIPrimary.AutoSize = True
        Me.lblNomIPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomIPrimary.Location = New System.Drawing.Point(9, 33)
        Me.lblNomIPrimary.Name = "lblNomIPrimary"
        Me.lblNomIPrimary.Size = New System.Drawing.Size(95, 14)
        Me.lblNomIPrimary.TabIndex = 3
        Me.lblNomIPrimary.Text = "Primary Current:"
        Me.lblNomIPrimary.Visible = False
        '
        'txtNomISecondary
        '
        Me.txtNomISecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomISecondary.Location = New System.Drawing.Point(168, 60)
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
        Me.txtNomISecondary.PT_SourceValue = 0.1R
        Me.txtNomISecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomISecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomISecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomISecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomISecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomISecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomISecondary.PT_TxtFormatPrecision = 1
        Me.txtNomISecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtNomISecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomISecondary.PT_TxtMaxValue = 800.0R
        Me.txtNomISecondary.PT_TxtMinValue = 0.1R
        Me.txtNomISecondary.PT_TxtPrecision = 1
        Me.txtNomISecondary.PT_TxtReadOnly = False
        Me.txtNomISecondary.PT_TxtUnitsText = "A"
        Me.txtNomISecondary.PT_TxtValue = 1.0R
        Me.txtNomISecondary.Size = New System.Drawing.Size(139, 28)
        Me.txtNomISecondary.TabIndex = 2
        '
        'lblNomISecondary
        '
        Me.lblNomISecondary.AutoSize = True
        Me.lblNomISecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomISecondary.Location = New System.Drawing.Point(9, 69)
        Me.lblNomISecondary.Name = "lblNomISecondary"
        Me.lblNomISecondary.Size = New System.Drawing.Size(113, 14)
        Me.lblNomISecondary.TabIndex = 0
        Me.lblNomISecondary.Text = "Secondary Current:"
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
        Me.imgEvaluated.Images.SetKeyName(0, "Thumb_GRAY 48x48.png")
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
        Me.chkAuto.TabIndex = 17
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
        Me.Panel2.Controls.Add(Me.BtnRemoveTap)
        Me.Panel2.Controls.Add(Me.BtnStop)
        Me.Panel2.Controls.Add(Me.BtnStart)
        Me.Panel2.Controls.Add(Me.BtnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(682, 75)
        Me.Panel2.TabIndex = 18
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(344, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 42
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(516, 0)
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
        Me.UcFlash1.Location = New System.Drawing.Point(602, 0)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 21
        '
        'BtnRemoveTap
        '
        Me.BtnRemoveTap.Image = CType(resources.GetObject("BtnRemoveTap.Image"), System.Drawing.Image)
        Me.BtnRemoveTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRemoveTap.Location = New System.Drawing.Point(86, 0)
        Me.BtnRemoveTap.Name = "BtnRemoveTap"
        Me.BtnRemoveTap.Size = New System.Drawing.Size(80, 75)
        Me.BtnRemoveTap.TabIndex = 4
        Me.BtnRemoveTap.Text = "Remove tap from test plan"
        Me.BtnRemoveTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRemoveTap.UseVisualStyleBackColor = True
        '
        'BtnStop
        '
        Me.BtnStop.Image = CType(resources.GetObject("BtnStop.Image"), System.Drawing.Image)
        Me.BtnStop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnStop.Location = New System.Drawing.Point(258, 0)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(80, 75)
        Me.BtnStop.TabIndex = 3
        Me.BtnStop.Text = "Stop"
        Me.BtnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnStop.UseVisualStyleBackColor = True
        '
        'BtnStart
        '
        Me.BtnStart.Image = CType(resources.GetObject("BtnStart.Image"), System.Drawing.Image)
        Me.BtnStart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnStart.Location = New System.Drawing.Point(172, 0)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(80, 75)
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
        Me.BtnAddTap.Size = New System.Drawing.Size(80, 75)
        Me.BtnAddTap.TabIndex = 1
        Me.BtnAddTap.Text = "Add tap to test plan"
        Me.BtnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAddTap.UseVisualStyleBackColor = True
        '
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(523, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 23
        '
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 24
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
        Me.lblHeader.TabIndex = 25
        Me.lblHeader.Text = "CTs - Burden Secondary Side"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 104)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 46
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucCTBurdenSS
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
        Me.Controls.Add(Me.PnlCTBurdernSS)
        Me.Controls.Add(Me.cmbTaps)
        Me.Controls.Add(Me.lblTaps)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTBurdenSS"
        Me.Size = New System.Drawing.Size(682, 525)
        Me.PnlCTBurdernSS.ResumeLayout(False)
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
    Friend WithEvents lblTaps As System.Windows.Forms.Label
    Friend WithEvents cmbTaps As DPFormLibraryNS.FlatComboBox
    Friend WithEvents PnlCTBurdernSS As System.Windows.Forms.Panel
    Friend WithEvents gboExternalV As System.Windows.Forms.GroupBox
    Friend WithEvents lblExternalV As System.Windows.Forms.Label
    Friend WithEvents cmbExternalV As DPFormLibraryNS.FlatComboBox
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtResPowerFactor As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResBurden As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResBurden As System.Windows.Forms.Label
    Friend WithEvents lblResPowerFactor As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents txtMeasVSecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasISecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents chkMeasVPrimManualInput As System.Windows.Forms.CheckBox
    Friend WithEvents lblMeasISecondary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondaryAngle As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomVARating As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomVARating As System.Windows.Forms.Label
    Friend WithEvents txtNomIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomIPrimary As System.Windows.Forms.Label
    Friend WithEvents txtNomISecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomISecondary As System.Windows.Forms.Label
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnAddTap As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As ucFlash
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents lblHeader As Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
