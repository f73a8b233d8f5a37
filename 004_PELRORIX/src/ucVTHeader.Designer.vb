<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucVTHeader
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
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
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVTHeader))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtTd1 = New Ext_Controls.Ext_Textbox()
        Me.lblTd1 = New System.Windows.Forms.Label()
        Me.txtCn1 = New Ext_Controls.Ext_Textbox()
        Me.lblCn1 = New System.Windows.Forms.Label()
        Me.txtPowerFactor = New Ext_Controls.Ext_Textbox()
        Me.lblPowerFactor = New System.Windows.Forms.Label()
        Me.txtVARating = New Ext_Controls.Ext_Textbox()
        Me.lblVARating = New System.Windows.Forms.Label()
        Me.txtSecondaryVoltage = New Ext_Controls.Ext_Textbox()
        Me.txtPrimaryVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbVPrimType = New DPFormLibraryNS.FlatComboBox()
        Me.cmbVSecType = New DPFormLibraryNS.FlatComboBox()
        Me.lblSecondaryVoltage = New System.Windows.Forms.Label()
        Me.lblPrimaryVoltage = New System.Windows.Forms.Label()
        Me.tbcVTHeader = New DPFormLibraryNS.TabControlEx()
        Me.tbpDescription = New System.Windows.Forms.TabPage()
        Me.optNotConventional = New System.Windows.Forms.RadioButton()
        Me.optConventional = New System.Windows.Forms.RadioButton()
        Me.lblTestType = New System.Windows.Forms.Label()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.cmbPhase = New DPFormLibraryNS.FlatComboBox()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.txtOperator = New System.Windows.Forms.TextBox()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.txtManufacturer = New System.Windows.Forms.TextBox()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.txtSubstation = New System.Windows.Forms.TextBox()
        Me.txtFeeder = New System.Windows.Forms.TextBox()
        Me.lblSubstation = New System.Windows.Forms.Label()
        Me.lblFeeder = New System.Windows.Forms.Label()
        Me.tbpNominals = New System.Windows.Forms.TabPage()
        Me.grpIECNominals = New System.Windows.Forms.GroupBox()
        Me.txtIEC9PrimaryVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbVPrimTypeIEC9 = New DPFormLibraryNS.FlatComboBox()
        Me.txtAdapterId = New System.Windows.Forms.TextBox()
        Me.txtAppId = New System.Windows.Forms.TextBox()
        Me.txtStreamNumber = New System.Windows.Forms.TextBox()
        Me.txtsvID = New System.Windows.Forms.TextBox()
        Me.txtMACDestination = New System.Windows.Forms.TextBox()
        Me.txtMACSender = New System.Windows.Forms.TextBox()
        Me.lblStreamNumber = New System.Windows.Forms.Label()
        Me.lblsvID = New System.Windows.Forms.Label()
        Me.lblMACDestination = New System.Windows.Forms.Label()
        Me.lblPrimaryCurrent = New System.Windows.Forms.Label()
        Me.lblMACSender = New System.Windows.Forms.Label()
        Me.grpAvailableDevices = New System.Windows.Forms.GroupBox()
        Me.cmbNetworks = New System.Windows.Forms.ComboBox()
        Me.btnScanNetworks = New System.Windows.Forms.Button()
        Me.prgStreamSearch = New System.Windows.Forms.ProgressBar()
        Me.btnStreamSearch = New System.Windows.Forms.Button()
        Me.dgvAvailableStreams = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAppID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gboTanDelta = New System.Windows.Forms.GroupBox()
        Me.gboNominals = New System.Windows.Forms.GroupBox()
        Me.tbpTolerances = New System.Windows.Forms.TabPage()
        Me.PnlAllTolerances = New System.Windows.Forms.Panel()
        Me.PnlTolerancesTd = New System.Windows.Forms.Panel()
        Me.txtTolCapacitance = New Ext_Controls.Ext_Textbox()
        Me.chkCapacitance = New System.Windows.Forms.CheckBox()
        Me.lblCapacitance = New System.Windows.Forms.Label()
        Me.chkDF = New System.Windows.Forms.CheckBox()
        Me.txtTolDF = New Ext_Controls.Ext_Textbox()
        Me.lblDF_TanDelta = New System.Windows.Forms.Label()
        Me.chkTolRatio = New System.Windows.Forms.CheckBox()
        Me.chkTolBurdenVA = New System.Windows.Forms.CheckBox()
        Me.lblCurrentClamp = New System.Windows.Forms.Label()
        Me.chkCurrentClamp = New System.Windows.Forms.CheckBox()
        Me.chkTolPolarity = New System.Windows.Forms.CheckBox()
        Me.lblTolBurdenCosFi = New System.Windows.Forms.Label()
        Me.txtTolClamp = New Ext_Controls.Ext_Textbox()
        Me.txtTolRatio = New Ext_Controls.Ext_Textbox()
        Me.txtTolBurdenCosFi = New Ext_Controls.Ext_Textbox()
        Me.lblTolPolarity = New System.Windows.Forms.Label()
        Me.chkTolBurdenCosFi = New System.Windows.Forms.CheckBox()
        Me.txtTolPolarity = New Ext_Controls.Ext_Textbox()
        Me.lblTolRatio = New System.Windows.Forms.Label()
        Me.chkTolAllTolerances = New System.Windows.Forms.CheckBox()
        Me.tmrStreamSearch = New System.Windows.Forms.Timer(Me.components)
        Me.tbcVTHeader.SuspendLayout()
        Me.tbpDescription.SuspendLayout()
        Me.tbpNominals.SuspendLayout()
        Me.grpIECNominals.SuspendLayout()
        Me.grpAvailableDevices.SuspendLayout()
        CType(Me.dgvAvailableStreams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboTanDelta.SuspendLayout()
        Me.gboNominals.SuspendLayout()
        Me.tbpTolerances.SuspendLayout()
        Me.PnlAllTolerances.SuspendLayout()
        Me.PnlTolerancesTd.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTd1
        '
        Me.txtTd1.BackColor = System.Drawing.SystemColors.Control
        Me.txtTd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTd1.Location = New System.Drawing.Point(177, 60)
        Me.txtTd1.Name = "txtTd1"
        Me.txtTd1.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTd1.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTd1.PT_CtrlBlinkTime = 300
        Me.txtTd1.PT_CtrlEnableBlink = False
        Me.txtTd1.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTd1.PT_CtrlHasFocus = False
        Me.txtTd1.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTd1.PT_Multiplier = 1.0R
        Me.txtTd1.PT_ShowBackground = True
        Me.txtTd1.PT_ShowBtnCopy = False
        Me.txtTd1.PT_SourceValue = 1.0E-09R
        Me.txtTd1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTd1.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTd1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTd1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTd1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTd1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTd1.PT_TxtFormatPrecision = 3
        Me.txtTd1.PT_TxtIncStepsBig = 1.0R
        Me.txtTd1.PT_TxtIncStepsLittle = 0.1R
        Me.txtTd1.PT_TxtMaxValue = 1000.0R
        Me.txtTd1.PT_TxtMinValue = 1.0E-09R
        Me.txtTd1.PT_TxtPrecision = 3
        Me.txtTd1.PT_TxtReadOnly = False
        Me.txtTd1.PT_TxtUnitsText = ""
        Me.txtTd1.PT_TxtValue = 1000.0R
        Me.txtTd1.Size = New System.Drawing.Size(140, 28)
        Me.txtTd1.TabIndex = 3
        '
        'lblTd1
        '
        Me.lblTd1.AutoSize = True
        Me.lblTd1.Location = New System.Drawing.Point(13, 60)
        Me.lblTd1.Name = "lblTd1"
        Me.lblTd1.Size = New System.Drawing.Size(29, 14)
        Me.lblTd1.TabIndex = 2
        Me.lblTd1.Text = "Tδn"
        '
        'txtCn1
        '
        Me.txtCn1.BackColor = System.Drawing.SystemColors.Control
        Me.txtCn1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCn1.Location = New System.Drawing.Point(177, 26)
        Me.txtCn1.Name = "txtCn1"
        Me.txtCn1.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCn1.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCn1.PT_CtrlBlinkTime = 300
        Me.txtCn1.PT_CtrlEnableBlink = False
        Me.txtCn1.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCn1.PT_CtrlHasFocus = False
        Me.txtCn1.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCn1.PT_Multiplier = 1.0R
        Me.txtCn1.PT_ShowBackground = True
        Me.txtCn1.PT_ShowBtnCopy = False
        Me.txtCn1.PT_SourceValue = 0R
        Me.txtCn1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCn1.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCn1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCn1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCn1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCn1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCn1.PT_TxtFormatPrecision = 3
        Me.txtCn1.PT_TxtIncStepsBig = 1.0R
        Me.txtCn1.PT_TxtIncStepsLittle = 0.1R
        Me.txtCn1.PT_TxtMaxValue = 999999.0R
        Me.txtCn1.PT_TxtMinValue = 0R
        Me.txtCn1.PT_TxtPrecision = 3
        Me.txtCn1.PT_TxtReadOnly = False
        Me.txtCn1.PT_TxtUnitsText = "F"
        Me.txtCn1.PT_TxtValue = 0.2R
        Me.txtCn1.Size = New System.Drawing.Size(140, 28)
        Me.txtCn1.TabIndex = 1
        '
        'lblCn1
        '
        Me.lblCn1.AutoSize = True
        Me.lblCn1.Location = New System.Drawing.Point(13, 26)
        Me.lblCn1.Name = "lblCn1"
        Me.lblCn1.Size = New System.Drawing.Size(21, 14)
        Me.lblCn1.TabIndex = 0
        Me.lblCn1.Text = "Cn"
        '
        'txtPowerFactor
        '
        Me.txtPowerFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerFactor.Location = New System.Drawing.Point(190, 128)
        Me.txtPowerFactor.Name = "txtPowerFactor"
        Me.txtPowerFactor.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPowerFactor.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPowerFactor.PT_CtrlBlinkTime = 300
        Me.txtPowerFactor.PT_CtrlEnableBlink = False
        Me.txtPowerFactor.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPowerFactor.PT_CtrlHasFocus = False
        Me.txtPowerFactor.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPowerFactor.PT_Multiplier = 1.0R
        Me.txtPowerFactor.PT_ShowBackground = True
        Me.txtPowerFactor.PT_ShowBtnCopy = False
        Me.txtPowerFactor.PT_SourceValue = 0R
        Me.txtPowerFactor.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPowerFactor.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtPowerFactor.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPowerFactor.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPowerFactor.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerFactor.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPowerFactor.PT_TxtFormatPrecision = 1
        Me.txtPowerFactor.PT_TxtIncStepsBig = 1.0R
        Me.txtPowerFactor.PT_TxtIncStepsLittle = 0.1R
        Me.txtPowerFactor.PT_TxtMaxValue = 1.0R
        Me.txtPowerFactor.PT_TxtMinValue = -1.0R
        Me.txtPowerFactor.PT_TxtPrecision = 1
        Me.txtPowerFactor.PT_TxtReadOnly = False
        Me.txtPowerFactor.PT_TxtUnitsText = ""
        Me.txtPowerFactor.PT_TxtValue = 0R
        Me.txtPowerFactor.Size = New System.Drawing.Size(140, 28)
        Me.txtPowerFactor.TabIndex = 9
        '
        'lblPowerFactor
        '
        Me.lblPowerFactor.AutoSize = True
        Me.lblPowerFactor.Location = New System.Drawing.Point(10, 128)
        Me.lblPowerFactor.Name = "lblPowerFactor"
        Me.lblPowerFactor.Size = New System.Drawing.Size(78, 14)
        Me.lblPowerFactor.TabIndex = 8
        Me.lblPowerFactor.Text = "Power factor"
        '
        'txtVARating
        '
        Me.txtVARating.BackColor = System.Drawing.SystemColors.Control
        Me.txtVARating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVARating.Location = New System.Drawing.Point(190, 94)
        Me.txtVARating.Name = "txtVARating"
        Me.txtVARating.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVARating.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVARating.PT_CtrlBlinkTime = 300
        Me.txtVARating.PT_CtrlEnableBlink = False
        Me.txtVARating.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVARating.PT_CtrlHasFocus = False
        Me.txtVARating.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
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
        Me.txtVARating.PT_TxtFormatPrecision = 1
        Me.txtVARating.PT_TxtIncStepsBig = 1.0R
        Me.txtVARating.PT_TxtIncStepsLittle = 0.1R
        Me.txtVARating.PT_TxtMaxValue = 10000.0R
        Me.txtVARating.PT_TxtMinValue = 0.1R
        Me.txtVARating.PT_TxtPrecision = 1
        Me.txtVARating.PT_TxtReadOnly = False
        Me.txtVARating.PT_TxtUnitsText = "VA"
        Me.txtVARating.PT_TxtValue = 0.1R
        Me.txtVARating.Size = New System.Drawing.Size(140, 28)
        Me.txtVARating.TabIndex = 7
        '
        'lblVARating
        '
        Me.lblVARating.AutoSize = True
        Me.lblVARating.Location = New System.Drawing.Point(10, 94)
        Me.lblVARating.Name = "lblVARating"
        Me.lblVARating.Size = New System.Drawing.Size(61, 14)
        Me.lblVARating.TabIndex = 6
        Me.lblVARating.Text = "VA Rating"
        '
        'txtSecondaryVoltage
        '
        Me.txtSecondaryVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtSecondaryVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondaryVoltage.Location = New System.Drawing.Point(190, 60)
        Me.txtSecondaryVoltage.Name = "txtSecondaryVoltage"
        Me.txtSecondaryVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtSecondaryVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtSecondaryVoltage.PT_CtrlBlinkTime = 300
        Me.txtSecondaryVoltage.PT_CtrlEnableBlink = False
        Me.txtSecondaryVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSecondaryVoltage.PT_CtrlHasFocus = False
        Me.txtSecondaryVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSecondaryVoltage.PT_Multiplier = 1.0R
        Me.txtSecondaryVoltage.PT_ShowBackground = True
        Me.txtSecondaryVoltage.PT_ShowBtnCopy = False
        Me.txtSecondaryVoltage.PT_SourceValue = 0.001R
        Me.txtSecondaryVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSecondaryVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtSecondaryVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtSecondaryVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtSecondaryVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondaryVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSecondaryVoltage.PT_TxtFormatPrecision = 2
        Me.txtSecondaryVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtSecondaryVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtSecondaryVoltage.PT_TxtMaxValue = 100000.0R
        Me.txtSecondaryVoltage.PT_TxtMinValue = 0.001R
        Me.txtSecondaryVoltage.PT_TxtPrecision = 2
        Me.txtSecondaryVoltage.PT_TxtReadOnly = False
        Me.txtSecondaryVoltage.PT_TxtUnitsText = "V"
        Me.txtSecondaryVoltage.PT_TxtValue = 200.0R
        Me.txtSecondaryVoltage.Size = New System.Drawing.Size(140, 28)
        Me.txtSecondaryVoltage.TabIndex = 4
        '
        'txtPrimaryVoltage
        '
        Me.txtPrimaryVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtPrimaryVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryVoltage.Location = New System.Drawing.Point(190, 26)
        Me.txtPrimaryVoltage.Name = "txtPrimaryVoltage"
        Me.txtPrimaryVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPrimaryVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPrimaryVoltage.PT_CtrlBlinkTime = 300
        Me.txtPrimaryVoltage.PT_CtrlEnableBlink = False
        Me.txtPrimaryVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPrimaryVoltage.PT_CtrlHasFocus = False
        Me.txtPrimaryVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPrimaryVoltage.PT_Multiplier = 1.0R
        Me.txtPrimaryVoltage.PT_ShowBackground = True
        Me.txtPrimaryVoltage.PT_ShowBtnCopy = False
        Me.txtPrimaryVoltage.PT_SourceValue = 100.0R
        Me.txtPrimaryVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrimaryVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtPrimaryVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPrimaryVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPrimaryVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrimaryVoltage.PT_TxtFormatPrecision = 1
        Me.txtPrimaryVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtPrimaryVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtPrimaryVoltage.PT_TxtMaxValue = 1000000.0R
        Me.txtPrimaryVoltage.PT_TxtMinValue = 100.0R
        Me.txtPrimaryVoltage.PT_TxtPrecision = 1
        Me.txtPrimaryVoltage.PT_TxtReadOnly = False
        Me.txtPrimaryVoltage.PT_TxtUnitsText = "V"
        Me.txtPrimaryVoltage.PT_TxtValue = 1000.0R
        Me.txtPrimaryVoltage.Size = New System.Drawing.Size(141, 28)
        Me.txtPrimaryVoltage.TabIndex = 1
        '
        'cmbVPrimType
        '
        Me.cmbVPrimType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVPrimType.FormattingEnabled = True
        Me.cmbVPrimType.Location = New System.Drawing.Point(340, 28)
        Me.cmbVPrimType.Name = "cmbVPrimType"
        Me.cmbVPrimType.Size = New System.Drawing.Size(139, 22)
        Me.cmbVPrimType.TabIndex = 2
        '
        'cmbVSecType
        '
        Me.cmbVSecType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVSecType.FormattingEnabled = True
        Me.cmbVSecType.Location = New System.Drawing.Point(340, 62)
        Me.cmbVSecType.Name = "cmbVSecType"
        Me.cmbVSecType.Size = New System.Drawing.Size(139, 22)
        Me.cmbVSecType.TabIndex = 5
        '
        'lblSecondaryVoltage
        '
        Me.lblSecondaryVoltage.AutoSize = True
        Me.lblSecondaryVoltage.Location = New System.Drawing.Point(10, 60)
        Me.lblSecondaryVoltage.Name = "lblSecondaryVoltage"
        Me.lblSecondaryVoltage.Size = New System.Drawing.Size(110, 14)
        Me.lblSecondaryVoltage.TabIndex = 3
        Me.lblSecondaryVoltage.Text = "Secondary Voltage"
        '
        'lblPrimaryVoltage
        '
        Me.lblPrimaryVoltage.AutoSize = True
        Me.lblPrimaryVoltage.Location = New System.Drawing.Point(10, 26)
        Me.lblPrimaryVoltage.Name = "lblPrimaryVoltage"
        Me.lblPrimaryVoltage.Size = New System.Drawing.Size(92, 14)
        Me.lblPrimaryVoltage.TabIndex = 0
        Me.lblPrimaryVoltage.Text = "Primary Voltage"
        '
        'tbcVTHeader
        '
        Me.tbcVTHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation1.AnimateOnlyDifferences = False
        Animation1.BlindCoeff = CType(resources.GetObject("Animation1.BlindCoeff"), System.Drawing.PointF)
        Animation1.LeafCoeff = 0!
        Animation1.MaxTime = 1.0!
        Animation1.MinTime = 0!
        Animation1.MosaicCoeff = CType(resources.GetObject("Animation1.MosaicCoeff"), System.Drawing.PointF)
        Animation1.MosaicShift = CType(resources.GetObject("Animation1.MosaicShift"), System.Drawing.PointF)
        Animation1.MosaicSize = 0
        Animation1.Padding = New System.Windows.Forms.Padding(0)
        Animation1.RotateCoeff = 0!
        Animation1.RotateLimit = 0!
        Animation1.ScaleCoeff = CType(resources.GetObject("Animation1.ScaleCoeff"), System.Drawing.PointF)
        Animation1.SlideCoeff = CType(resources.GetObject("Animation1.SlideCoeff"), System.Drawing.PointF)
        Animation1.TimeCoeff = 1.0!
        Animation1.TransparencyCoeff = 0!
        Me.tbcVTHeader.Animation = Animation1
        Me.tbcVTHeader.Controls.Add(Me.tbpDescription)
        Me.tbcVTHeader.Controls.Add(Me.tbpNominals)
        Me.tbcVTHeader.Controls.Add(Me.tbpTolerances)
        Me.tbcVTHeader.Location = New System.Drawing.Point(9, 9)
        Me.tbcVTHeader.Name = "tbcVTHeader"
        Me.tbcVTHeader.SelectedIndex = 0
        Me.tbcVTHeader.Size = New System.Drawing.Size(851, 551)
        Me.tbcVTHeader.TabIndex = 0
        '
        'tbpDescription
        '
        Me.tbpDescription.Controls.Add(Me.optNotConventional)
        Me.tbpDescription.Controls.Add(Me.optConventional)
        Me.tbpDescription.Controls.Add(Me.lblTestType)
        Me.tbpDescription.Controls.Add(Me.lblPhase)
        Me.tbpDescription.Controls.Add(Me.cmbPhase)
        Me.tbpDescription.Controls.Add(Me.txtLocation)
        Me.tbpDescription.Controls.Add(Me.lblLocation)
        Me.tbpDescription.Controls.Add(Me.txtSerialNumber)
        Me.tbpDescription.Controls.Add(Me.txtOperator)
        Me.tbpDescription.Controls.Add(Me.lblSerialNumber)
        Me.tbpDescription.Controls.Add(Me.lblOperator)
        Me.tbpDescription.Controls.Add(Me.txtManufacturer)
        Me.tbpDescription.Controls.Add(Me.txtModel)
        Me.tbpDescription.Controls.Add(Me.lblManufacturer)
        Me.tbpDescription.Controls.Add(Me.lblModel)
        Me.tbpDescription.Controls.Add(Me.txtSubstation)
        Me.tbpDescription.Controls.Add(Me.txtFeeder)
        Me.tbpDescription.Controls.Add(Me.lblSubstation)
        Me.tbpDescription.Controls.Add(Me.lblFeeder)
        Me.tbpDescription.Location = New System.Drawing.Point(4, 23)
        Me.tbpDescription.Name = "tbpDescription"
        Me.tbpDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpDescription.Size = New System.Drawing.Size(843, 524)
        Me.tbpDescription.TabIndex = 0
        Me.tbpDescription.Text = "Description"
        Me.tbpDescription.UseVisualStyleBackColor = True
        '
        'optNotConventional
        '
        Me.optNotConventional.AutoSize = True
        Me.optNotConventional.Location = New System.Drawing.Point(160, 328)
        Me.optNotConventional.Name = "optNotConventional"
        Me.optNotConventional.Size = New System.Drawing.Size(351, 18)
        Me.optNotConventional.TabIndex = 20
        Me.optNotConventional.TabStop = True
        Me.optNotConventional.Text = "Non conventional (IEC 61869-9, protocol IEC 61850-9-2LE)"
        Me.optNotConventional.UseVisualStyleBackColor = True
        '
        'optConventional
        '
        Me.optConventional.AutoSize = True
        Me.optConventional.Location = New System.Drawing.Point(160, 304)
        Me.optConventional.Name = "optConventional"
        Me.optConventional.Size = New System.Drawing.Size(253, 18)
        Me.optConventional.TabIndex = 19
        Me.optConventional.TabStop = True
        Me.optConventional.Text = "Conventional (IEC 60044, IEEE C57.13.1)"
        Me.optConventional.UseVisualStyleBackColor = True
        '
        'lblTestType
        '
        Me.lblTestType.AutoSize = True
        Me.lblTestType.Location = New System.Drawing.Point(18, 318)
        Me.lblTestType.Name = "lblTestType"
        Me.lblTestType.Size = New System.Drawing.Size(35, 14)
        Me.lblTestType.TabIndex = 18
        Me.lblTestType.Text = "Type"
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Location = New System.Drawing.Point(18, 97)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(39, 14)
        Me.lblPhase.TabIndex = 15
        Me.lblPhase.Text = "Phase"
        '
        'cmbPhase
        '
        Me.cmbPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhase.FormattingEnabled = True
        Me.cmbPhase.Location = New System.Drawing.Point(160, 94)
        Me.cmbPhase.Name = "cmbPhase"
        Me.cmbPhase.Size = New System.Drawing.Size(119, 22)
        Me.cmbPhase.TabIndex = 14
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(160, 128)
        Me.txtLocation.MaxLength = 50
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(530, 22)
        Me.txtLocation.TabIndex = 5
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(18, 131)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(53, 14)
        Me.lblLocation.TabIndex = 4
        Me.lblLocation.Text = "Location"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(160, 264)
        Me.txtSerialNumber.MaxLength = 50
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(530, 22)
        Me.txtSerialNumber.TabIndex = 13
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(160, 162)
        Me.txtOperator.MaxLength = 50
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(530, 22)
        Me.txtOperator.TabIndex = 7
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(18, 267)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(81, 14)
        Me.lblSerialNumber.TabIndex = 12
        Me.lblSerialNumber.Text = "Serial number"
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Location = New System.Drawing.Point(18, 165)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(56, 14)
        Me.lblOperator.TabIndex = 6
        Me.lblOperator.Text = "Operator"
        '
        'txtManufacturer
        '
        Me.txtManufacturer.Location = New System.Drawing.Point(160, 196)
        Me.txtManufacturer.MaxLength = 50
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.Size = New System.Drawing.Size(530, 22)
        Me.txtManufacturer.TabIndex = 9
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(160, 230)
        Me.txtModel.MaxLength = 50
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(530, 22)
        Me.txtModel.TabIndex = 11
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.Location = New System.Drawing.Point(18, 199)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(79, 14)
        Me.lblManufacturer.TabIndex = 8
        Me.lblManufacturer.Text = "Manufacturer"
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(18, 233)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(39, 14)
        Me.lblModel.TabIndex = 10
        Me.lblModel.Text = "Model"
        '
        'txtSubstation
        '
        Me.txtSubstation.Location = New System.Drawing.Point(160, 26)
        Me.txtSubstation.MaxLength = 50
        Me.txtSubstation.Name = "txtSubstation"
        Me.txtSubstation.Size = New System.Drawing.Size(530, 22)
        Me.txtSubstation.TabIndex = 1
        '
        'txtFeeder
        '
        Me.txtFeeder.Location = New System.Drawing.Point(160, 60)
        Me.txtFeeder.MaxLength = 50
        Me.txtFeeder.Name = "txtFeeder"
        Me.txtFeeder.Size = New System.Drawing.Size(530, 22)
        Me.txtFeeder.TabIndex = 3
        '
        'lblSubstation
        '
        Me.lblSubstation.AutoSize = True
        Me.lblSubstation.Location = New System.Drawing.Point(18, 29)
        Me.lblSubstation.Name = "lblSubstation"
        Me.lblSubstation.Size = New System.Drawing.Size(65, 14)
        Me.lblSubstation.TabIndex = 0
        Me.lblSubstation.Text = "Substation"
        '
        'lblFeeder
        '
        Me.lblFeeder.AutoSize = True
        Me.lblFeeder.Location = New System.Drawing.Point(18, 63)
        Me.lblFeeder.Name = "lblFeeder"
        Me.lblFeeder.Size = New System.Drawing.Size(26, 14)
        Me.lblFeeder.TabIndex = 2
        Me.lblFeeder.Text = "Bay"
        '
        'tbpNominals
        '
        Me.tbpNominals.Controls.Add(Me.grpIECNominals)
        Me.tbpNominals.Controls.Add(Me.grpAvailableDevices)
        Me.tbpNominals.Controls.Add(Me.gboTanDelta)
        Me.tbpNominals.Controls.Add(Me.gboNominals)
        Me.tbpNominals.Location = New System.Drawing.Point(4, 23)
        Me.tbpNominals.Name = "tbpNominals"
        Me.tbpNominals.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpNominals.Size = New System.Drawing.Size(843, 524)
        Me.tbpNominals.TabIndex = 1
        Me.tbpNominals.Text = "Nominals"
        Me.tbpNominals.UseVisualStyleBackColor = True
        '
        'grpIECNominals
        '
        Me.grpIECNominals.Controls.Add(Me.txtIEC9PrimaryVoltage)
        Me.grpIECNominals.Controls.Add(Me.cmbVPrimTypeIEC9)
        Me.grpIECNominals.Controls.Add(Me.txtAdapterId)
        Me.grpIECNominals.Controls.Add(Me.txtAppId)
        Me.grpIECNominals.Controls.Add(Me.txtStreamNumber)
        Me.grpIECNominals.Controls.Add(Me.txtsvID)
        Me.grpIECNominals.Controls.Add(Me.txtMACDestination)
        Me.grpIECNominals.Controls.Add(Me.txtMACSender)
        Me.grpIECNominals.Controls.Add(Me.lblStreamNumber)
        Me.grpIECNominals.Controls.Add(Me.lblsvID)
        Me.grpIECNominals.Controls.Add(Me.lblMACDestination)
        Me.grpIECNominals.Controls.Add(Me.lblPrimaryCurrent)
        Me.grpIECNominals.Controls.Add(Me.lblMACSender)
        Me.grpIECNominals.Location = New System.Drawing.Point(9, 9)
        Me.grpIECNominals.Name = "grpIECNominals"
        Me.grpIECNominals.Size = New System.Drawing.Size(494, 199)
        Me.grpIECNominals.TabIndex = 7
        Me.grpIECNominals.TabStop = False
        Me.grpIECNominals.Text = " Nominal values"
        Me.grpIECNominals.Visible = False
        '
        'txtIEC9PrimaryVoltage
        '
        Me.txtIEC9PrimaryVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtIEC9PrimaryVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIEC9PrimaryVoltage.Location = New System.Drawing.Point(190, 26)
        Me.txtIEC9PrimaryVoltage.Name = "txtIEC9PrimaryVoltage"
        Me.txtIEC9PrimaryVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtIEC9PrimaryVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtIEC9PrimaryVoltage.PT_CtrlBlinkTime = 300
        Me.txtIEC9PrimaryVoltage.PT_CtrlEnableBlink = False
        Me.txtIEC9PrimaryVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtIEC9PrimaryVoltage.PT_CtrlHasFocus = False
        Me.txtIEC9PrimaryVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtIEC9PrimaryVoltage.PT_Multiplier = 1.0R
        Me.txtIEC9PrimaryVoltage.PT_ShowBackground = True
        Me.txtIEC9PrimaryVoltage.PT_ShowBtnCopy = False
        Me.txtIEC9PrimaryVoltage.PT_SourceValue = 100.0R
        Me.txtIEC9PrimaryVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIEC9PrimaryVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtIEC9PrimaryVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtIEC9PrimaryVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtIEC9PrimaryVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIEC9PrimaryVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIEC9PrimaryVoltage.PT_TxtFormatPrecision = 1
        Me.txtIEC9PrimaryVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtIEC9PrimaryVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtIEC9PrimaryVoltage.PT_TxtMaxValue = 1000000.0R
        Me.txtIEC9PrimaryVoltage.PT_TxtMinValue = 100.0R
        Me.txtIEC9PrimaryVoltage.PT_TxtPrecision = 1
        Me.txtIEC9PrimaryVoltage.PT_TxtReadOnly = False
        Me.txtIEC9PrimaryVoltage.PT_TxtUnitsText = "V"
        Me.txtIEC9PrimaryVoltage.PT_TxtValue = 1000.0R
        Me.txtIEC9PrimaryVoltage.Size = New System.Drawing.Size(141, 28)
        Me.txtIEC9PrimaryVoltage.TabIndex = 15
        '
        'cmbVPrimTypeIEC9
        '
        Me.cmbVPrimTypeIEC9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVPrimTypeIEC9.FormattingEnabled = True
        Me.cmbVPrimTypeIEC9.Location = New System.Drawing.Point(340, 30)
        Me.cmbVPrimTypeIEC9.Name = "cmbVPrimTypeIEC9"
        Me.cmbVPrimTypeIEC9.Size = New System.Drawing.Size(139, 22)
        Me.cmbVPrimTypeIEC9.TabIndex = 14
        '
        'txtAdapterId
        '
        Me.txtAdapterId.BackColor = System.Drawing.SystemColors.Control
        Me.txtAdapterId.Enabled = False
        Me.txtAdapterId.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdapterId.Location = New System.Drawing.Point(242, 1)
        Me.txtAdapterId.Name = "txtAdapterId"
        Me.txtAdapterId.ReadOnly = True
        Me.txtAdapterId.Size = New System.Drawing.Size(46, 22)
        Me.txtAdapterId.TabIndex = 13
        Me.txtAdapterId.Visible = False
        '
        'txtAppId
        '
        Me.txtAppId.BackColor = System.Drawing.SystemColors.Control
        Me.txtAppId.Enabled = False
        Me.txtAppId.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppId.Location = New System.Drawing.Point(190, 1)
        Me.txtAppId.Name = "txtAppId"
        Me.txtAppId.ReadOnly = True
        Me.txtAppId.Size = New System.Drawing.Size(46, 22)
        Me.txtAppId.TabIndex = 12
        Me.txtAppId.Visible = False
        '
        'txtStreamNumber
        '
        Me.txtStreamNumber.BackColor = System.Drawing.SystemColors.Control
        Me.txtStreamNumber.Enabled = False
        Me.txtStreamNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreamNumber.Location = New System.Drawing.Point(190, 162)
        Me.txtStreamNumber.Name = "txtStreamNumber"
        Me.txtStreamNumber.ReadOnly = True
        Me.txtStreamNumber.Size = New System.Drawing.Size(139, 22)
        Me.txtStreamNumber.TabIndex = 10
        '
        'txtsvID
        '
        Me.txtsvID.BackColor = System.Drawing.SystemColors.Control
        Me.txtsvID.Enabled = False
        Me.txtsvID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsvID.Location = New System.Drawing.Point(190, 128)
        Me.txtsvID.Name = "txtsvID"
        Me.txtsvID.ReadOnly = True
        Me.txtsvID.Size = New System.Drawing.Size(139, 22)
        Me.txtsvID.TabIndex = 9
        '
        'txtMACDestination
        '
        Me.txtMACDestination.BackColor = System.Drawing.SystemColors.Control
        Me.txtMACDestination.Enabled = False
        Me.txtMACDestination.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMACDestination.Location = New System.Drawing.Point(190, 94)
        Me.txtMACDestination.Name = "txtMACDestination"
        Me.txtMACDestination.ReadOnly = True
        Me.txtMACDestination.Size = New System.Drawing.Size(139, 22)
        Me.txtMACDestination.TabIndex = 8
        '
        'txtMACSender
        '
        Me.txtMACSender.BackColor = System.Drawing.SystemColors.Control
        Me.txtMACSender.Enabled = False
        Me.txtMACSender.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMACSender.Location = New System.Drawing.Point(190, 60)
        Me.txtMACSender.Name = "txtMACSender"
        Me.txtMACSender.ReadOnly = True
        Me.txtMACSender.Size = New System.Drawing.Size(139, 22)
        Me.txtMACSender.TabIndex = 7
        '
        'lblStreamNumber
        '
        Me.lblStreamNumber.AutoSize = True
        Me.lblStreamNumber.Location = New System.Drawing.Point(10, 169)
        Me.lblStreamNumber.Name = "lblStreamNumber"
        Me.lblStreamNumber.Size = New System.Drawing.Size(92, 14)
        Me.lblStreamNumber.TabIndex = 6
        Me.lblStreamNumber.Text = "Stream number"
        '
        'lblsvID
        '
        Me.lblsvID.AutoSize = True
        Me.lblsvID.Location = New System.Drawing.Point(10, 135)
        Me.lblsvID.Name = "lblsvID"
        Me.lblsvID.Size = New System.Drawing.Size(30, 14)
        Me.lblsvID.TabIndex = 5
        Me.lblsvID.Text = "svID"
        '
        'lblMACDestination
        '
        Me.lblMACDestination.AutoSize = True
        Me.lblMACDestination.Location = New System.Drawing.Point(10, 101)
        Me.lblMACDestination.Name = "lblMACDestination"
        Me.lblMACDestination.Size = New System.Drawing.Size(106, 14)
        Me.lblMACDestination.TabIndex = 4
        Me.lblMACDestination.Text = "MAC (Destination)"
        '
        'lblPrimaryCurrent
        '
        Me.lblPrimaryCurrent.AutoSize = True
        Me.lblPrimaryCurrent.Location = New System.Drawing.Point(10, 33)
        Me.lblPrimaryCurrent.Name = "lblPrimaryCurrent"
        Me.lblPrimaryCurrent.Size = New System.Drawing.Size(92, 14)
        Me.lblPrimaryCurrent.TabIndex = 0
        Me.lblPrimaryCurrent.Text = "Primary Voltage"
        '
        'lblMACSender
        '
        Me.lblMACSender.AutoSize = True
        Me.lblMACSender.Location = New System.Drawing.Point(10, 67)
        Me.lblMACSender.Name = "lblMACSender"
        Me.lblMACSender.Size = New System.Drawing.Size(84, 14)
        Me.lblMACSender.TabIndex = 2
        Me.lblMACSender.Text = "MAC (Sender)"
        '
        'grpAvailableDevices
        '
        Me.grpAvailableDevices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAvailableDevices.Controls.Add(Me.cmbNetworks)
        Me.grpAvailableDevices.Controls.Add(Me.btnScanNetworks)
        Me.grpAvailableDevices.Controls.Add(Me.prgStreamSearch)
        Me.grpAvailableDevices.Controls.Add(Me.btnStreamSearch)
        Me.grpAvailableDevices.Controls.Add(Me.dgvAvailableStreams)
        Me.grpAvailableDevices.Location = New System.Drawing.Point(10, 239)
        Me.grpAvailableDevices.Name = "grpAvailableDevices"
        Me.grpAvailableDevices.Size = New System.Drawing.Size(825, 279)
        Me.grpAvailableDevices.TabIndex = 6
        Me.grpAvailableDevices.TabStop = False
        Me.grpAvailableDevices.Text = "Available streams"
        Me.grpAvailableDevices.Visible = False
        '
        'cmbNetworks
        '
        Me.cmbNetworks.FormattingEnabled = True
        Me.cmbNetworks.Location = New System.Drawing.Point(174, 20)
        Me.cmbNetworks.Name = "cmbNetworks"
        Me.cmbNetworks.Size = New System.Drawing.Size(298, 22)
        Me.cmbNetworks.TabIndex = 5
        '
        'btnScanNetworks
        '
        Me.btnScanNetworks.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnScanNetworks.Location = New System.Drawing.Point(6, 17)
        Me.btnScanNetworks.Name = "btnScanNetworks"
        Me.btnScanNetworks.Size = New System.Drawing.Size(162, 26)
        Me.btnScanNetworks.TabIndex = 4
        Me.btnScanNetworks.Text = "Scan networks"
        Me.btnScanNetworks.UseVisualStyleBackColor = True
        '
        'prgStreamSearch
        '
        Me.prgStreamSearch.Location = New System.Drawing.Point(174, 49)
        Me.prgStreamSearch.Maximum = 10
        Me.prgStreamSearch.Name = "prgStreamSearch"
        Me.prgStreamSearch.Size = New System.Drawing.Size(298, 26)
        Me.prgStreamSearch.Step = 1
        Me.prgStreamSearch.TabIndex = 3
        Me.prgStreamSearch.Visible = False
        '
        'btnStreamSearch
        '
        Me.btnStreamSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStreamSearch.Location = New System.Drawing.Point(6, 49)
        Me.btnStreamSearch.Name = "btnStreamSearch"
        Me.btnStreamSearch.Size = New System.Drawing.Size(162, 26)
        Me.btnStreamSearch.TabIndex = 1
        Me.btnStreamSearch.Text = "Stream search"
        Me.btnStreamSearch.UseVisualStyleBackColor = True
        '
        'dgvAvailableStreams
        '
        Me.dgvAvailableStreams.AllowUserToAddRows = False
        Me.dgvAvailableStreams.AllowUserToDeleteRows = False
        Me.dgvAvailableStreams.AllowUserToResizeColumns = False
        Me.dgvAvailableStreams.AllowUserToResizeRows = False
        Me.dgvAvailableStreams.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAvailableStreams.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAvailableStreams.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAvailableStreams.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.colAppID})
        Me.dgvAvailableStreams.Location = New System.Drawing.Point(7, 81)
        Me.dgvAvailableStreams.MultiSelect = False
        Me.dgvAvailableStreams.Name = "dgvAvailableStreams"
        Me.dgvAvailableStreams.ReadOnly = True
        Me.dgvAvailableStreams.RowHeadersVisible = False
        Me.dgvAvailableStreams.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAvailableStreams.Size = New System.Drawing.Size(812, 192)
        Me.dgvAvailableStreams.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "colNumber"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.FillWeight = 10.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "#"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "colMACAddressSender"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn2.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "MAC (Sender)"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "colMACAddressDestination"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn3.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "MAC (Destination)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "colsvID"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn4.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "svID"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "colStream"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn5.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Stream"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colAppID
        '
        Me.colAppID.DataPropertyName = "colAppID"
        Me.colAppID.HeaderText = "AppID"
        Me.colAppID.Name = "colAppID"
        Me.colAppID.ReadOnly = True
        '
        'gboTanDelta
        '
        Me.gboTanDelta.Controls.Add(Me.txtCn1)
        Me.gboTanDelta.Controls.Add(Me.lblCn1)
        Me.gboTanDelta.Controls.Add(Me.txtTd1)
        Me.gboTanDelta.Controls.Add(Me.lblTd1)
        Me.gboTanDelta.Location = New System.Drawing.Point(512, 9)
        Me.gboTanDelta.Name = "gboTanDelta"
        Me.gboTanDelta.Size = New System.Drawing.Size(323, 200)
        Me.gboTanDelta.TabIndex = 1
        Me.gboTanDelta.TabStop = False
        Me.gboTanDelta.Text = " Tδn Nominal "
        '
        'gboNominals
        '
        Me.gboNominals.Controls.Add(Me.txtPrimaryVoltage)
        Me.gboNominals.Controls.Add(Me.lblVARating)
        Me.gboNominals.Controls.Add(Me.txtSecondaryVoltage)
        Me.gboNominals.Controls.Add(Me.txtVARating)
        Me.gboNominals.Controls.Add(Me.lblPrimaryVoltage)
        Me.gboNominals.Controls.Add(Me.lblPowerFactor)
        Me.gboNominals.Controls.Add(Me.lblSecondaryVoltage)
        Me.gboNominals.Controls.Add(Me.cmbVPrimType)
        Me.gboNominals.Controls.Add(Me.txtPowerFactor)
        Me.gboNominals.Controls.Add(Me.cmbVSecType)
        Me.gboNominals.Location = New System.Drawing.Point(9, 9)
        Me.gboNominals.Name = "gboNominals"
        Me.gboNominals.Size = New System.Drawing.Size(494, 200)
        Me.gboNominals.TabIndex = 0
        Me.gboNominals.TabStop = False
        Me.gboNominals.Text = " Nominal values"
        '
        'tbpTolerances
        '
        Me.tbpTolerances.Controls.Add(Me.PnlAllTolerances)
        Me.tbpTolerances.Controls.Add(Me.chkTolAllTolerances)
        Me.tbpTolerances.Location = New System.Drawing.Point(4, 23)
        Me.tbpTolerances.Name = "tbpTolerances"
        Me.tbpTolerances.Size = New System.Drawing.Size(843, 524)
        Me.tbpTolerances.TabIndex = 2
        Me.tbpTolerances.Text = "Tolerances"
        Me.tbpTolerances.UseVisualStyleBackColor = True
        '
        'PnlAllTolerances
        '
        Me.PnlAllTolerances.Controls.Add(Me.PnlTolerancesTd)
        Me.PnlAllTolerances.Controls.Add(Me.chkTolRatio)
        Me.PnlAllTolerances.Controls.Add(Me.chkTolBurdenVA)
        Me.PnlAllTolerances.Controls.Add(Me.lblCurrentClamp)
        Me.PnlAllTolerances.Controls.Add(Me.chkCurrentClamp)
        Me.PnlAllTolerances.Controls.Add(Me.chkTolPolarity)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolBurdenCosFi)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolClamp)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolRatio)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolBurdenCosFi)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolPolarity)
        Me.PnlAllTolerances.Controls.Add(Me.chkTolBurdenCosFi)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolPolarity)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolRatio)
        Me.PnlAllTolerances.Location = New System.Drawing.Point(26, 53)
        Me.PnlAllTolerances.Name = "PnlAllTolerances"
        Me.PnlAllTolerances.Size = New System.Drawing.Size(647, 133)
        Me.PnlAllTolerances.TabIndex = 1
        '
        'PnlTolerancesTd
        '
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.chkCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.lblCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.chkDF)
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolDF)
        Me.PnlTolerancesTd.Controls.Add(Me.lblDF_TanDelta)
        Me.PnlTolerancesTd.Location = New System.Drawing.Point(313, 34)
        Me.PnlTolerancesTd.Name = "PnlTolerancesTd"
        Me.PnlTolerancesTd.Size = New System.Drawing.Size(294, 71)
        Me.PnlTolerancesTd.TabIndex = 13
        '
        'txtTolCapacitance
        '
        Me.txtTolCapacitance.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolCapacitance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolCapacitance.Location = New System.Drawing.Point(190, 0)
        Me.txtTolCapacitance.Name = "txtTolCapacitance"
        Me.txtTolCapacitance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolCapacitance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolCapacitance.PT_CtrlBlinkTime = 300
        Me.txtTolCapacitance.PT_CtrlEnableBlink = False
        Me.txtTolCapacitance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolCapacitance.PT_CtrlHasFocus = False
        Me.txtTolCapacitance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolCapacitance.PT_Multiplier = 1.0R
        Me.txtTolCapacitance.PT_ShowBackground = True
        Me.txtTolCapacitance.PT_ShowBtnCopy = False
        Me.txtTolCapacitance.PT_SourceValue = 0R
        Me.txtTolCapacitance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolCapacitance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolCapacitance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolCapacitance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolCapacitance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolCapacitance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolCapacitance.PT_TxtFormatPrecision = 3
        Me.txtTolCapacitance.PT_TxtIncStepsBig = 1.0R
        Me.txtTolCapacitance.PT_TxtIncStepsLittle = 0.1R
        Me.txtTolCapacitance.PT_TxtMaxValue = 999999.0R
        Me.txtTolCapacitance.PT_TxtMinValue = 0R
        Me.txtTolCapacitance.PT_TxtPrecision = 3
        Me.txtTolCapacitance.PT_TxtReadOnly = False
        Me.txtTolCapacitance.PT_TxtUnitsText = "%"
        Me.txtTolCapacitance.PT_TxtValue = 0R
        Me.txtTolCapacitance.Size = New System.Drawing.Size(100, 28)
        Me.txtTolCapacitance.TabIndex = 2
        '
        'chkCapacitance
        '
        Me.chkCapacitance.AutoSize = True
        Me.chkCapacitance.Location = New System.Drawing.Point(0, 4)
        Me.chkCapacitance.Name = "chkCapacitance"
        Me.chkCapacitance.Size = New System.Drawing.Size(91, 18)
        Me.chkCapacitance.TabIndex = 0
        Me.chkCapacitance.Text = "Capacitance"
        Me.chkCapacitance.UseVisualStyleBackColor = True
        '
        'lblCapacitance
        '
        Me.lblCapacitance.AutoSize = True
        Me.lblCapacitance.Location = New System.Drawing.Point(163, 6)
        Me.lblCapacitance.Name = "lblCapacitance"
        Me.lblCapacitance.Size = New System.Drawing.Size(15, 14)
        Me.lblCapacitance.TabIndex = 1
        Me.lblCapacitance.Text = "±"
        '
        'chkDF
        '
        Me.chkDF.AutoSize = True
        Me.chkDF.Location = New System.Drawing.Point(0, 40)
        Me.chkDF.Name = "chkDF"
        Me.chkDF.Size = New System.Drawing.Size(83, 18)
        Me.chkDF.TabIndex = 3
        Me.chkDF.Text = "DF (tan δ)"
        Me.chkDF.UseVisualStyleBackColor = True
        '
        'txtTolDF
        '
        Me.txtTolDF.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolDF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolDF.Location = New System.Drawing.Point(190, 36)
        Me.txtTolDF.Name = "txtTolDF"
        Me.txtTolDF.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolDF.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolDF.PT_CtrlBlinkTime = 300
        Me.txtTolDF.PT_CtrlEnableBlink = False
        Me.txtTolDF.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolDF.PT_CtrlHasFocus = False
        Me.txtTolDF.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolDF.PT_Multiplier = 1.0R
        Me.txtTolDF.PT_ShowBackground = True
        Me.txtTolDF.PT_ShowBtnCopy = False
        Me.txtTolDF.PT_SourceValue = 1.0R
        Me.txtTolDF.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolDF.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolDF.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolDF.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolDF.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolDF.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolDF.PT_TxtFormatPrecision = 1
        Me.txtTolDF.PT_TxtIncStepsBig = 1.0R
        Me.txtTolDF.PT_TxtIncStepsLittle = 0.1R
        Me.txtTolDF.PT_TxtMaxValue = 999999.0R
        Me.txtTolDF.PT_TxtMinValue = 1.0R
        Me.txtTolDF.PT_TxtPrecision = 1
        Me.txtTolDF.PT_TxtReadOnly = False
        Me.txtTolDF.PT_TxtUnitsText = "x"
        Me.txtTolDF.PT_TxtValue = 1.0R
        Me.txtTolDF.Size = New System.Drawing.Size(100, 28)
        Me.txtTolDF.TabIndex = 5
        '
        'lblDF_TanDelta
        '
        Me.lblDF_TanDelta.AutoSize = True
        Me.lblDF_TanDelta.Location = New System.Drawing.Point(163, 42)
        Me.lblDF_TanDelta.Name = "lblDF_TanDelta"
        Me.lblDF_TanDelta.Size = New System.Drawing.Size(16, 14)
        Me.lblDF_TanDelta.TabIndex = 4
        Me.lblDF_TanDelta.Text = "<"
        '
        'chkTolRatio
        '
        Me.chkTolRatio.AutoSize = True
        Me.chkTolRatio.Location = New System.Drawing.Point(3, 4)
        Me.chkTolRatio.Name = "chkTolRatio"
        Me.chkTolRatio.Size = New System.Drawing.Size(53, 18)
        Me.chkTolRatio.TabIndex = 0
        Me.chkTolRatio.Text = "Ratio"
        Me.chkTolRatio.UseVisualStyleBackColor = True
        '
        'chkTolBurdenVA
        '
        Me.chkTolBurdenVA.AutoSize = True
        Me.chkTolBurdenVA.Location = New System.Drawing.Point(3, 72)
        Me.chkTolBurdenVA.Name = "chkTolBurdenVA"
        Me.chkTolBurdenVA.Size = New System.Drawing.Size(166, 18)
        Me.chkTolBurdenVA.TabIndex = 6
        Me.chkTolBurdenVA.Text = "Burden (VA) < VA Rating"
        Me.chkTolBurdenVA.UseVisualStyleBackColor = True
        '
        'lblCurrentClamp
        '
        Me.lblCurrentClamp.AutoSize = True
        Me.lblCurrentClamp.Location = New System.Drawing.Point(476, 6)
        Me.lblCurrentClamp.Name = "lblCurrentClamp"
        Me.lblCurrentClamp.Size = New System.Drawing.Size(15, 14)
        Me.lblCurrentClamp.TabIndex = 11
        Me.lblCurrentClamp.Text = "±"
        '
        'chkCurrentClamp
        '
        Me.chkCurrentClamp.AutoSize = True
        Me.chkCurrentClamp.Location = New System.Drawing.Point(313, 4)
        Me.chkCurrentClamp.Name = "chkCurrentClamp"
        Me.chkCurrentClamp.Size = New System.Drawing.Size(103, 18)
        Me.chkCurrentClamp.TabIndex = 10
        Me.chkCurrentClamp.Text = "Current Clamp"
        Me.chkCurrentClamp.UseVisualStyleBackColor = True
        '
        'chkTolPolarity
        '
        Me.chkTolPolarity.AutoSize = True
        Me.chkTolPolarity.Location = New System.Drawing.Point(3, 38)
        Me.chkTolPolarity.Name = "chkTolPolarity"
        Me.chkTolPolarity.Size = New System.Drawing.Size(65, 18)
        Me.chkTolPolarity.TabIndex = 3
        Me.chkTolPolarity.Text = "Polarity"
        Me.chkTolPolarity.UseVisualStyleBackColor = True
        '
        'lblTolBurdenCosFi
        '
        Me.lblTolBurdenCosFi.AutoSize = True
        Me.lblTolBurdenCosFi.Location = New System.Drawing.Point(146, 110)
        Me.lblTolBurdenCosFi.Name = "lblTolBurdenCosFi"
        Me.lblTolBurdenCosFi.Size = New System.Drawing.Size(15, 14)
        Me.lblTolBurdenCosFi.TabIndex = 8
        Me.lblTolBurdenCosFi.Text = "±"
        '
        'txtTolClamp
        '
        Me.txtTolClamp.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolClamp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolClamp.Location = New System.Drawing.Point(503, 0)
        Me.txtTolClamp.Name = "txtTolClamp"
        Me.txtTolClamp.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolClamp.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolClamp.PT_CtrlBlinkTime = 300
        Me.txtTolClamp.PT_CtrlEnableBlink = False
        Me.txtTolClamp.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolClamp.PT_CtrlHasFocus = False
        Me.txtTolClamp.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolClamp.PT_Multiplier = 1.0R
        Me.txtTolClamp.PT_ShowBackground = True
        Me.txtTolClamp.PT_ShowBtnCopy = False
        Me.txtTolClamp.PT_SourceValue = 0R
        Me.txtTolClamp.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolClamp.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolClamp.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolClamp.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolClamp.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolClamp.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolClamp.PT_TxtFormatPrecision = 2
        Me.txtTolClamp.PT_TxtIncStepsBig = 1.0R
        Me.txtTolClamp.PT_TxtIncStepsLittle = 0.1R
        Me.txtTolClamp.PT_TxtMaxValue = 999999.0R
        Me.txtTolClamp.PT_TxtMinValue = 0R
        Me.txtTolClamp.PT_TxtPrecision = 2
        Me.txtTolClamp.PT_TxtReadOnly = False
        Me.txtTolClamp.PT_TxtUnitsText = "%"
        Me.txtTolClamp.PT_TxtValue = 0R
        Me.txtTolClamp.Size = New System.Drawing.Size(100, 28)
        Me.txtTolClamp.TabIndex = 12
        '
        'txtTolRatio
        '
        Me.txtTolRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolRatio.Location = New System.Drawing.Point(173, 0)
        Me.txtTolRatio.Name = "txtTolRatio"
        Me.txtTolRatio.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolRatio.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolRatio.PT_CtrlBlinkTime = 300
        Me.txtTolRatio.PT_CtrlEnableBlink = False
        Me.txtTolRatio.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolRatio.PT_CtrlHasFocus = False
        Me.txtTolRatio.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolRatio.PT_Multiplier = 1.0R
        Me.txtTolRatio.PT_ShowBackground = True
        Me.txtTolRatio.PT_ShowBtnCopy = False
        Me.txtTolRatio.PT_SourceValue = 0.001R
        Me.txtTolRatio.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolRatio.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolRatio.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolRatio.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolRatio.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolRatio.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolRatio.PT_TxtFormatPrecision = 2
        Me.txtTolRatio.PT_TxtIncStepsBig = 0.1R
        Me.txtTolRatio.PT_TxtIncStepsLittle = 1.0E-02R
        Me.txtTolRatio.PT_TxtMaxValue = 999.999R
        Me.txtTolRatio.PT_TxtMinValue = 0.001R
        Me.txtTolRatio.PT_TxtPrecision = 2
        Me.txtTolRatio.PT_TxtReadOnly = False
        Me.txtTolRatio.PT_TxtUnitsText = "%"
        Me.txtTolRatio.PT_TxtValue = 0R
        Me.txtTolRatio.Size = New System.Drawing.Size(100, 28)
        Me.txtTolRatio.TabIndex = 2
        '
        'txtTolBurdenCosFi
        '
        Me.txtTolBurdenCosFi.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolBurdenCosFi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolBurdenCosFi.Location = New System.Drawing.Point(173, 104)
        Me.txtTolBurdenCosFi.Name = "txtTolBurdenCosFi"
        Me.txtTolBurdenCosFi.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolBurdenCosFi.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolBurdenCosFi.PT_CtrlBlinkTime = 300
        Me.txtTolBurdenCosFi.PT_CtrlEnableBlink = False
        Me.txtTolBurdenCosFi.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolBurdenCosFi.PT_CtrlHasFocus = False
        Me.txtTolBurdenCosFi.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolBurdenCosFi.PT_Multiplier = 1.0R
        Me.txtTolBurdenCosFi.PT_ShowBackground = True
        Me.txtTolBurdenCosFi.PT_ShowBtnCopy = False
        Me.txtTolBurdenCosFi.PT_SourceValue = 0R
        Me.txtTolBurdenCosFi.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolBurdenCosFi.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolBurdenCosFi.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolBurdenCosFi.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolBurdenCosFi.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolBurdenCosFi.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolBurdenCosFi.PT_TxtFormatPrecision = 3
        Me.txtTolBurdenCosFi.PT_TxtIncStepsBig = 1.0R
        Me.txtTolBurdenCosFi.PT_TxtIncStepsLittle = 0.1R
        Me.txtTolBurdenCosFi.PT_TxtMaxValue = 999999.0R
        Me.txtTolBurdenCosFi.PT_TxtMinValue = 0R
        Me.txtTolBurdenCosFi.PT_TxtPrecision = 3
        Me.txtTolBurdenCosFi.PT_TxtReadOnly = False
        Me.txtTolBurdenCosFi.PT_TxtUnitsText = ""
        Me.txtTolBurdenCosFi.PT_TxtValue = 0R
        Me.txtTolBurdenCosFi.Size = New System.Drawing.Size(100, 28)
        Me.txtTolBurdenCosFi.TabIndex = 9
        '
        'lblTolPolarity
        '
        Me.lblTolPolarity.AutoSize = True
        Me.lblTolPolarity.Location = New System.Drawing.Point(146, 40)
        Me.lblTolPolarity.Name = "lblTolPolarity"
        Me.lblTolPolarity.Size = New System.Drawing.Size(15, 14)
        Me.lblTolPolarity.TabIndex = 4
        Me.lblTolPolarity.Text = "±"
        '
        'chkTolBurdenCosFi
        '
        Me.chkTolBurdenCosFi.AutoSize = True
        Me.chkTolBurdenCosFi.Location = New System.Drawing.Point(3, 108)
        Me.chkTolBurdenCosFi.Name = "chkTolBurdenCosFi"
        Me.chkTolBurdenCosFi.Size = New System.Drawing.Size(111, 18)
        Me.chkTolBurdenCosFi.TabIndex = 7
        Me.chkTolBurdenCosFi.Text = "Burden (cos Φ)"
        Me.chkTolBurdenCosFi.UseVisualStyleBackColor = True
        '
        'txtTolPolarity
        '
        Me.txtTolPolarity.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolPolarity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolPolarity.Location = New System.Drawing.Point(173, 34)
        Me.txtTolPolarity.Name = "txtTolPolarity"
        Me.txtTolPolarity.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolPolarity.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolPolarity.PT_CtrlBlinkTime = 300
        Me.txtTolPolarity.PT_CtrlEnableBlink = False
        Me.txtTolPolarity.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolPolarity.PT_CtrlHasFocus = False
        Me.txtTolPolarity.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolPolarity.PT_Multiplier = 1.0R
        Me.txtTolPolarity.PT_ShowBackground = True
        Me.txtTolPolarity.PT_ShowBtnCopy = False
        Me.txtTolPolarity.PT_SourceValue = 0R
        Me.txtTolPolarity.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolPolarity.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolPolarity.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolPolarity.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolPolarity.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolPolarity.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolPolarity.PT_TxtFormatPrecision = 2
        Me.txtTolPolarity.PT_TxtIncStepsBig = 0.1R
        Me.txtTolPolarity.PT_TxtIncStepsLittle = 1.0E-02R
        Me.txtTolPolarity.PT_TxtMaxValue = 999999.0R
        Me.txtTolPolarity.PT_TxtMinValue = 0R
        Me.txtTolPolarity.PT_TxtPrecision = 2
        Me.txtTolPolarity.PT_TxtReadOnly = False
        Me.txtTolPolarity.PT_TxtUnitsText = "°"
        Me.txtTolPolarity.PT_TxtValue = 0R
        Me.txtTolPolarity.Size = New System.Drawing.Size(100, 28)
        Me.txtTolPolarity.TabIndex = 5
        '
        'lblTolRatio
        '
        Me.lblTolRatio.AutoSize = True
        Me.lblTolRatio.Location = New System.Drawing.Point(146, 6)
        Me.lblTolRatio.Name = "lblTolRatio"
        Me.lblTolRatio.Size = New System.Drawing.Size(15, 14)
        Me.lblTolRatio.TabIndex = 1
        Me.lblTolRatio.Text = "±"
        '
        'chkTolAllTolerances
        '
        Me.chkTolAllTolerances.AutoSize = True
        Me.chkTolAllTolerances.Location = New System.Drawing.Point(14, 26)
        Me.chkTolAllTolerances.Name = "chkTolAllTolerances"
        Me.chkTolAllTolerances.Size = New System.Drawing.Size(98, 18)
        Me.chkTolAllTolerances.TabIndex = 0
        Me.chkTolAllTolerances.Text = "All tolerances"
        Me.chkTolAllTolerances.UseVisualStyleBackColor = True
        '
        'tmrStreamSearch
        '
        Me.tmrStreamSearch.Interval = 250
        '
        'ucVTHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.tbcVTHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucVTHeader"
        Me.Size = New System.Drawing.Size(867, 570)
        Me.tbcVTHeader.ResumeLayout(False)
        Me.tbpDescription.ResumeLayout(False)
        Me.tbpDescription.PerformLayout()
        Me.tbpNominals.ResumeLayout(False)
        Me.grpIECNominals.ResumeLayout(False)
        Me.grpIECNominals.PerformLayout()
        Me.grpAvailableDevices.ResumeLayout(False)
        CType(Me.dgvAvailableStreams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboTanDelta.ResumeLayout(False)
        Me.gboTanDelta.PerformLayout()
        Me.gboNominals.ResumeLayout(False)
        Me.gboNominals.PerformLayout()
        Me.tbpTolerances.ResumeLayout(False)
        Me.tbpTolerances.PerformLayout()
        Me.PnlAllTolerances.ResumeLayout(False)
        Me.PnlAllTolerances.PerformLayout()
        Me.PnlTolerancesTd.ResumeLayout(False)
        Me.PnlTolerancesTd.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSecondaryVoltage As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryVoltage As System.Windows.Forms.Label
    Friend WithEvents cmbVPrimType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbVSecType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtPrimaryVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents txtSecondaryVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPowerFactor As Ext_Controls.Ext_Textbox
    Friend WithEvents lblPowerFactor As System.Windows.Forms.Label
    Friend WithEvents txtVARating As Ext_Controls.Ext_Textbox
    Friend WithEvents lblVARating As System.Windows.Forms.Label
    Friend WithEvents txtTd1 As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTd1 As System.Windows.Forms.Label
    Friend WithEvents txtCn1 As Ext_Controls.Ext_Textbox
    Friend WithEvents lblCn1 As System.Windows.Forms.Label
    Friend WithEvents tbcVTHeader As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpDescription As System.Windows.Forms.TabPage
    Friend WithEvents tbpNominals As System.Windows.Forms.TabPage
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtOperator As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents txtManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents txtSubstation As System.Windows.Forms.TextBox
    Friend WithEvents txtFeeder As System.Windows.Forms.TextBox
    Friend WithEvents lblSubstation As System.Windows.Forms.Label
    Friend WithEvents lblFeeder As System.Windows.Forms.Label
    Friend WithEvents tbpTolerances As System.Windows.Forms.TabPage
    Friend WithEvents chkTolAllTolerances As System.Windows.Forms.CheckBox
    Friend WithEvents txtTolDF As Ext_Controls.Ext_Textbox
    Friend WithEvents chkTolRatio As System.Windows.Forms.CheckBox
    Friend WithEvents txtTolCapacitance As Ext_Controls.Ext_Textbox
    Friend WithEvents chkTolPolarity As System.Windows.Forms.CheckBox
    Friend WithEvents txtTolClamp As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolBurdenCosFi As Ext_Controls.Ext_Textbox
    Friend WithEvents chkTolBurdenCosFi As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolRatio As System.Windows.Forms.Label
    Friend WithEvents txtTolPolarity As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTolPolarity As System.Windows.Forms.Label
    Friend WithEvents txtTolRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents lblDF_TanDelta As System.Windows.Forms.Label
    Friend WithEvents lblTolBurdenCosFi As System.Windows.Forms.Label
    Friend WithEvents chkDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurrentClamp As System.Windows.Forms.CheckBox
    Friend WithEvents lblCapacitance As System.Windows.Forms.Label
    Friend WithEvents lblCurrentClamp As System.Windows.Forms.Label
    Friend WithEvents chkCapacitance As System.Windows.Forms.CheckBox
    Friend WithEvents chkTolBurdenVA As System.Windows.Forms.CheckBox
    Friend WithEvents gboNominals As System.Windows.Forms.GroupBox
    Friend WithEvents gboTanDelta As System.Windows.Forms.GroupBox
    Friend WithEvents PnlAllTolerances As System.Windows.Forms.Panel
    Friend WithEvents PnlTolerancesTd As System.Windows.Forms.Panel
    Friend WithEvents lblPhase As System.Windows.Forms.Label
    Friend WithEvents cmbPhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents optNotConventional As System.Windows.Forms.RadioButton
    Friend WithEvents optConventional As System.Windows.Forms.RadioButton
    Friend WithEvents lblTestType As System.Windows.Forms.Label
    Friend WithEvents grpAvailableDevices As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNetworks As System.Windows.Forms.ComboBox
    Friend WithEvents btnScanNetworks As System.Windows.Forms.Button
    Friend WithEvents prgStreamSearch As System.Windows.Forms.ProgressBar
    Friend WithEvents btnStreamSearch As System.Windows.Forms.Button
    Friend WithEvents dgvAvailableStreams As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAppID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpIECNominals As System.Windows.Forms.GroupBox
    Friend WithEvents txtIEC9PrimaryVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbVPrimTypeIEC9 As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtAdapterId As System.Windows.Forms.TextBox
    Friend WithEvents txtAppId As System.Windows.Forms.TextBox
    Friend WithEvents txtStreamNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtsvID As System.Windows.Forms.TextBox
    Friend WithEvents txtMACDestination As System.Windows.Forms.TextBox
    Friend WithEvents txtMACSender As System.Windows.Forms.TextBox
    Friend WithEvents lblStreamNumber As System.Windows.Forms.Label
    Friend WithEvents lblsvID As System.Windows.Forms.Label
    Friend WithEvents lblMACDestination As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryCurrent As System.Windows.Forms.Label
    Friend WithEvents lblMACSender As System.Windows.Forms.Label
    Friend WithEvents tmrStreamSearch As System.Windows.Forms.Timer
End Class
