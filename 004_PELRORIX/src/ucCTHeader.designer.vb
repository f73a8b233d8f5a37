Partial Class ucCTHeader
    Inherits System.Windows.Forms.UserControl

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTHeader))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblSubstation = New System.Windows.Forms.Label()
        Me.txtSubstation = New System.Windows.Forms.TextBox()
        Me.txtFeeder = New System.Windows.Forms.TextBox()
        Me.lblFeeder = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.cmbPhase = New DPFormLibraryNS.FlatComboBox()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.txtOperator = New System.Windows.Forms.TextBox()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.txtManufacturer = New System.Windows.Forms.TextBox()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.ctxMenuTaps = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTapsInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTapsAppend = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTapsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbcCTHeader = New DPFormLibraryNS.TabControlEx()
        Me.tbpDescription = New System.Windows.Forms.TabPage()
        Me.optNotConventional = New System.Windows.Forms.RadioButton()
        Me.optConventional = New System.Windows.Forms.RadioButton()
        Me.lblTestType = New System.Windows.Forms.Label()
        Me.tbpNominals = New System.Windows.Forms.TabPage()
        Me.gboCTType = New System.Windows.Forms.GroupBox()
        Me.txtPowerFactor = New Ext_Controls.Ext_Textbox()
        Me.txtFactor = New Ext_Controls.Ext_Textbox()
        Me.txtBurden = New Ext_Controls.Ext_Textbox()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.cmbClass = New DPFormLibraryNS.FlatComboBox()
        Me.lblFactor = New System.Windows.Forms.Label()
        Me.lblPowerFactor = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblBurden = New System.Windows.Forms.Label()
        Me.cmbType = New DPFormLibraryNS.FlatComboBox()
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
        Me.grpIECNominals = New System.Windows.Forms.GroupBox()
        Me.txtAdapterId = New System.Windows.Forms.TextBox()
        Me.txtAppId = New System.Windows.Forms.TextBox()
        Me.txtIEC9PrimaryCurrent = New Ext_Controls.Ext_Textbox()
        Me.txtStreamNumber = New System.Windows.Forms.TextBox()
        Me.txtsvID = New System.Windows.Forms.TextBox()
        Me.txtMACDestination = New System.Windows.Forms.TextBox()
        Me.txtMACSender = New System.Windows.Forms.TextBox()
        Me.lblStreamNumber = New System.Windows.Forms.Label()
        Me.lblsvID = New System.Windows.Forms.Label()
        Me.lblMACDestination = New System.Windows.Forms.Label()
        Me.lblPrimaryCurrent = New System.Windows.Forms.Label()
        Me.lblMACSender = New System.Windows.Forms.Label()
        Me.gboCTTaps = New System.Windows.Forms.GroupBox()
        Me.griCTTaps = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrimaryCurrent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCurrentKnee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVoltageKnee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gboTanDelta = New System.Windows.Forms.GroupBox()
        Me.txtTd2 = New Ext_Controls.Ext_Textbox()
        Me.txtCn2 = New Ext_Controls.Ext_Textbox()
        Me.lblTd2 = New System.Windows.Forms.Label()
        Me.lblC2TdGND = New System.Windows.Forms.Label()
        Me.lblCn2 = New System.Windows.Forms.Label()
        Me.txtTd1 = New Ext_Controls.Ext_Textbox()
        Me.txtCn1 = New Ext_Controls.Ext_Textbox()
        Me.lblTd1 = New System.Windows.Forms.Label()
        Me.lblC1HVTd = New System.Windows.Forms.Label()
        Me.lblCn1 = New System.Windows.Forms.Label()
        Me.gboNominals = New System.Windows.Forms.GroupBox()
        Me.txtSecondaryCurrent = New Ext_Controls.Ext_Textbox()
        Me.lblSecondaryCurrent = New System.Windows.Forms.Label()
        Me.lblStandard = New System.Windows.Forms.Label()
        Me.cmbStandard = New DPFormLibraryNS.FlatComboBox()
        Me.tbpTolerances = New System.Windows.Forms.TabPage()
        Me.PnlAllTolerances = New System.Windows.Forms.Panel()
        Me.chkRatio = New System.Windows.Forms.CheckBox()
        Me.PnlTolerancesTd = New System.Windows.Forms.Panel()
        Me.txtTolCapacitance = New Ext_Controls.Ext_Textbox()
        Me.lblTolDF = New System.Windows.Forms.Label()
        Me.chkCapacitance = New System.Windows.Forms.CheckBox()
        Me.lblTolCapacitance = New System.Windows.Forms.Label()
        Me.txtTolDF = New Ext_Controls.Ext_Textbox()
        Me.chkDF = New System.Windows.Forms.CheckBox()
        Me.chkKneeV = New System.Windows.Forms.CheckBox()
        Me.lblTolBurdenCosFi = New System.Windows.Forms.Label()
        Me.chkKneeI = New System.Windows.Forms.CheckBox()
        Me.txtTolClamp = New Ext_Controls.Ext_Textbox()
        Me.chkResistance = New System.Windows.Forms.CheckBox()
        Me.txtTolBurdenCosFi = New Ext_Controls.Ext_Textbox()
        Me.chkPolarity = New System.Windows.Forms.CheckBox()
        Me.txtTolPolarity = New Ext_Controls.Ext_Textbox()
        Me.chkBurdenVA = New System.Windows.Forms.CheckBox()
        Me.txtTolRatio = New Ext_Controls.Ext_Textbox()
        Me.chkBurdenCosFi = New System.Windows.Forms.CheckBox()
        Me.lblTolClamp = New System.Windows.Forms.Label()
        Me.lblTolRatio = New System.Windows.Forms.Label()
        Me.chkClamp = New System.Windows.Forms.CheckBox()
        Me.lblTolPolarity = New System.Windows.Forms.Label()
        Me.chkAllTolerances = New System.Windows.Forms.CheckBox()
        Me.tmrStreamSearch = New System.Windows.Forms.Timer(Me.components)
        Me.ctxMenuTaps.SuspendLayout()
        Me.tbcCTHeader.SuspendLayout()
        Me.tbpDescription.SuspendLayout()
        Me.tbpNominals.SuspendLayout()
        Me.gboCTType.SuspendLayout()
        Me.grpAvailableDevices.SuspendLayout()
        CType(Me.dgvAvailableStreams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpIECNominals.SuspendLayout()
        Me.gboCTTaps.SuspendLayout()
        CType(Me.griCTTaps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboTanDelta.SuspendLayout()
        Me.gboNominals.SuspendLayout()
        Me.tbpTolerances.SuspendLayout()
        Me.PnlAllTolerances.SuspendLayout()
        Me.PnlTolerancesTd.SuspendLayout()
        Me.SuspendLayout()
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
        'txtSubstation
        '
        Me.txtSubstation.Location = New System.Drawing.Point(160, 26)
        Me.txtSubstation.MaxLength = 50
        Me.txtSubstation.Name = "txtSubstation"
        Me.txtSubstation.Size = New System.Drawing.Size(530, 22)
        Me.txtSubstation.TabIndex = 0
        '
        'txtFeeder
        '
        Me.txtFeeder.Location = New System.Drawing.Point(160, 60)
        Me.txtFeeder.MaxLength = 50
        Me.txtFeeder.Name = "txtFeeder"
        Me.txtFeeder.Size = New System.Drawing.Size(530, 22)
        Me.txtFeeder.TabIndex = 1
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
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(160, 128)
        Me.txtLocation.MaxLength = 50
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(530, 22)
        Me.txtLocation.TabIndex = 3
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(18, 131)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(53, 14)
        Me.lblLocation.TabIndex = 14
        Me.lblLocation.Text = "Location"
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Location = New System.Drawing.Point(18, 97)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(39, 14)
        Me.lblPhase.TabIndex = 13
        Me.lblPhase.Text = "Phase"
        '
        'cmbPhase
        '
        Me.cmbPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhase.FormattingEnabled = True
        Me.cmbPhase.Location = New System.Drawing.Point(160, 94)
        Me.cmbPhase.Name = "cmbPhase"
        Me.cmbPhase.Size = New System.Drawing.Size(119, 22)
        Me.cmbPhase.TabIndex = 2
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(160, 267)
        Me.txtSerialNumber.MaxLength = 50
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(530, 22)
        Me.txtSerialNumber.TabIndex = 6
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(160, 163)
        Me.txtOperator.MaxLength = 50
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(530, 22)
        Me.txtOperator.TabIndex = 7
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(18, 270)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(81, 14)
        Me.lblSerialNumber.TabIndex = 8
        Me.lblSerialNumber.Text = "Serial number"
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Location = New System.Drawing.Point(18, 166)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(56, 14)
        Me.lblOperator.TabIndex = 10
        Me.lblOperator.Text = "Operator"
        '
        'txtManufacturer
        '
        Me.txtManufacturer.Location = New System.Drawing.Point(160, 199)
        Me.txtManufacturer.MaxLength = 50
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.Size = New System.Drawing.Size(530, 22)
        Me.txtManufacturer.TabIndex = 4
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(160, 233)
        Me.txtModel.MaxLength = 50
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(530, 22)
        Me.txtModel.TabIndex = 5
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.Location = New System.Drawing.Point(18, 202)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(79, 14)
        Me.lblManufacturer.TabIndex = 4
        Me.lblManufacturer.Text = "Manufacturer"
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(18, 236)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(39, 14)
        Me.lblModel.TabIndex = 6
        Me.lblModel.Text = "Model"
        '
        'ctxMenuTaps
        '
        Me.ctxMenuTaps.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTapsInsert, Me.mnuTapsAppend, Me.mnuTapsDelete})
        Me.ctxMenuTaps.Name = "ctxMenu5051NomChar"
        Me.ctxMenuTaps.Size = New System.Drawing.Size(137, 70)
        '
        'mnuTapsInsert
        '
        Me.mnuTapsInsert.Name = "mnuTapsInsert"
        Me.mnuTapsInsert.Size = New System.Drawing.Size(136, 22)
        Me.mnuTapsInsert.Text = "Insert tap"
        '
        'mnuTapsAppend
        '
        Me.mnuTapsAppend.Name = "mnuTapsAppend"
        Me.mnuTapsAppend.Size = New System.Drawing.Size(136, 22)
        Me.mnuTapsAppend.Text = "Append tap"
        '
        'mnuTapsDelete
        '
        Me.mnuTapsDelete.Name = "mnuTapsDelete"
        Me.mnuTapsDelete.Size = New System.Drawing.Size(136, 22)
        Me.mnuTapsDelete.Text = "Delete tap"
        '
        'tbcCTHeader
        '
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
        Me.tbcCTHeader.Animation = Animation1
        Me.tbcCTHeader.Controls.Add(Me.tbpDescription)
        Me.tbcCTHeader.Controls.Add(Me.tbpNominals)
        Me.tbcCTHeader.Controls.Add(Me.tbpTolerances)
        Me.tbcCTHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcCTHeader.Location = New System.Drawing.Point(0, 0)
        Me.tbcCTHeader.Name = "tbcCTHeader"
        Me.tbcCTHeader.SelectedIndex = 0
        Me.tbcCTHeader.Size = New System.Drawing.Size(685, 610)
        Me.tbcCTHeader.TabIndex = 0
        '
        'tbpDescription
        '
        Me.tbpDescription.Controls.Add(Me.optNotConventional)
        Me.tbpDescription.Controls.Add(Me.optConventional)
        Me.tbpDescription.Controls.Add(Me.lblTestType)
        Me.tbpDescription.Controls.Add(Me.txtLocation)
        Me.tbpDescription.Controls.Add(Me.txtOperator)
        Me.tbpDescription.Controls.Add(Me.lblLocation)
        Me.tbpDescription.Controls.Add(Me.lblFeeder)
        Me.tbpDescription.Controls.Add(Me.lblPhase)
        Me.tbpDescription.Controls.Add(Me.lblSubstation)
        Me.tbpDescription.Controls.Add(Me.cmbPhase)
        Me.tbpDescription.Controls.Add(Me.txtFeeder)
        Me.tbpDescription.Controls.Add(Me.txtSerialNumber)
        Me.tbpDescription.Controls.Add(Me.txtSubstation)
        Me.tbpDescription.Controls.Add(Me.lblModel)
        Me.tbpDescription.Controls.Add(Me.lblSerialNumber)
        Me.tbpDescription.Controls.Add(Me.lblManufacturer)
        Me.tbpDescription.Controls.Add(Me.lblOperator)
        Me.tbpDescription.Controls.Add(Me.txtModel)
        Me.tbpDescription.Controls.Add(Me.txtManufacturer)
        Me.tbpDescription.Location = New System.Drawing.Point(4, 23)
        Me.tbpDescription.Name = "tbpDescription"
        Me.tbpDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpDescription.Size = New System.Drawing.Size(677, 583)
        Me.tbpDescription.TabIndex = 0
        Me.tbpDescription.Text = "Description"
        Me.tbpDescription.UseVisualStyleBackColor = True
        '
        'optNotConventional
        '
        Me.optNotConventional.AutoSize = True
        Me.optNotConventional.Location = New System.Drawing.Point(160, 330)
        Me.optNotConventional.Name = "optNotConventional"
        Me.optNotConventional.Size = New System.Drawing.Size(351, 18)
        Me.optNotConventional.TabIndex = 17
        Me.optNotConventional.TabStop = True
        Me.optNotConventional.Text = "Non conventional (IEC 61869-9, protocol IEC 61850-9-2LE)"
        Me.optNotConventional.UseVisualStyleBackColor = True
        '
        'optConventional
        '
        Me.optConventional.AutoSize = True
        Me.optConventional.Location = New System.Drawing.Point(160, 306)
        Me.optConventional.Name = "optConventional"
        Me.optConventional.Size = New System.Drawing.Size(253, 18)
        Me.optConventional.TabIndex = 16
        Me.optConventional.TabStop = True
        Me.optConventional.Text = "Conventional (IEC 60044, IEEE C57.13.1)"
        Me.optConventional.UseVisualStyleBackColor = True
        '
        'lblTestType
        '
        Me.lblTestType.AutoSize = True
        Me.lblTestType.Location = New System.Drawing.Point(18, 320)
        Me.lblTestType.Name = "lblTestType"
        Me.lblTestType.Size = New System.Drawing.Size(35, 14)
        Me.lblTestType.TabIndex = 15
        Me.lblTestType.Text = "Type"
        '
        'tbpNominals
        '
        Me.tbpNominals.Controls.Add(Me.gboCTType)
        Me.tbpNominals.Controls.Add(Me.grpAvailableDevices)
        Me.tbpNominals.Controls.Add(Me.grpIECNominals)
        Me.tbpNominals.Controls.Add(Me.gboCTTaps)
        Me.tbpNominals.Controls.Add(Me.gboTanDelta)
        Me.tbpNominals.Controls.Add(Me.gboNominals)
        Me.tbpNominals.Location = New System.Drawing.Point(4, 23)
        Me.tbpNominals.Name = "tbpNominals"
        Me.tbpNominals.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpNominals.Size = New System.Drawing.Size(677, 583)
        Me.tbpNominals.TabIndex = 1
        Me.tbpNominals.Text = "Nominals"
        Me.tbpNominals.UseVisualStyleBackColor = True
        '
        'gboCTType
        '
        Me.gboCTType.Controls.Add(Me.txtPowerFactor)
        Me.gboCTType.Controls.Add(Me.txtFactor)
        Me.gboCTType.Controls.Add(Me.txtBurden)
        Me.gboCTType.Controls.Add(Me.lblClass)
        Me.gboCTType.Controls.Add(Me.cmbClass)
        Me.gboCTType.Controls.Add(Me.lblFactor)
        Me.gboCTType.Controls.Add(Me.lblPowerFactor)
        Me.gboCTType.Controls.Add(Me.lblType)
        Me.gboCTType.Controls.Add(Me.lblBurden)
        Me.gboCTType.Controls.Add(Me.cmbType)
        Me.gboCTType.Location = New System.Drawing.Point(9, 108)
        Me.gboCTType.Name = "gboCTType"
        Me.gboCTType.Size = New System.Drawing.Size(338, 192)
        Me.gboCTType.TabIndex = 8
        Me.gboCTType.TabStop = False
        Me.gboCTType.Text = "CT Type"
        '
        'txtPowerFactor
        '
        Me.txtPowerFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtPowerFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPowerFactor.Location = New System.Drawing.Point(190, 155)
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
        Me.txtPowerFactor.PT_SourceValue = 0.0R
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
        Me.txtPowerFactor.PT_TxtValue = 0.0R
        Me.txtPowerFactor.Size = New System.Drawing.Size(139, 28)
        Me.txtPowerFactor.TabIndex = 9
        '
        'txtFactor
        '
        Me.txtFactor.BackColor = System.Drawing.SystemColors.Control
        Me.txtFactor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactor.Location = New System.Drawing.Point(190, 121)
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtFactor.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtFactor.PT_CtrlBlinkTime = 300
        Me.txtFactor.PT_CtrlEnableBlink = False
        Me.txtFactor.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFactor.PT_CtrlHasFocus = False
        Me.txtFactor.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFactor.PT_Multiplier = 1.0R
        Me.txtFactor.PT_ShowBackground = True
        Me.txtFactor.PT_ShowBtnCopy = False
        Me.txtFactor.PT_SourceValue = 1.0R
        Me.txtFactor.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFactor.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFactor.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFactor.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFactor.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactor.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactor.PT_TxtFormatPrecision = 0
        Me.txtFactor.PT_TxtIncStepsBig = 1.0R
        Me.txtFactor.PT_TxtIncStepsLittle = 0.1R
        Me.txtFactor.PT_TxtMaxValue = 60.0R
        Me.txtFactor.PT_TxtMinValue = 1.0R
        Me.txtFactor.PT_TxtPrecision = 0
        Me.txtFactor.PT_TxtReadOnly = False
        Me.txtFactor.PT_TxtUnitsText = ""
        Me.txtFactor.PT_TxtValue = 1.0R
        Me.txtFactor.Size = New System.Drawing.Size(139, 28)
        Me.txtFactor.TabIndex = 7
        '
        'txtBurden
        '
        Me.txtBurden.BackColor = System.Drawing.SystemColors.Control
        Me.txtBurden.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBurden.Location = New System.Drawing.Point(190, 87)
        Me.txtBurden.Name = "txtBurden"
        Me.txtBurden.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtBurden.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtBurden.PT_CtrlBlinkTime = 300
        Me.txtBurden.PT_CtrlEnableBlink = False
        Me.txtBurden.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtBurden.PT_CtrlHasFocus = False
        Me.txtBurden.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtBurden.PT_Multiplier = 1.0R
        Me.txtBurden.PT_ShowBackground = True
        Me.txtBurden.PT_ShowBtnCopy = False
        Me.txtBurden.PT_SourceValue = 0.1R
        Me.txtBurden.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBurden.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtBurden.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtBurden.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtBurden.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBurden.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBurden.PT_TxtFormatPrecision = 1
        Me.txtBurden.PT_TxtIncStepsBig = 1.0R
        Me.txtBurden.PT_TxtIncStepsLittle = 0.1R
        Me.txtBurden.PT_TxtMaxValue = 10000.0R
        Me.txtBurden.PT_TxtMinValue = 0.1R
        Me.txtBurden.PT_TxtPrecision = 1
        Me.txtBurden.PT_TxtReadOnly = False
        Me.txtBurden.PT_TxtUnitsText = "VA"
        Me.txtBurden.PT_TxtValue = 0.1R
        Me.txtBurden.Size = New System.Drawing.Size(139, 28)
        Me.txtBurden.TabIndex = 5
        '
        'lblClass
        '
        Me.lblClass.AutoSize = True
        Me.lblClass.Location = New System.Drawing.Point(10, 60)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(32, 14)
        Me.lblClass.TabIndex = 2
        Me.lblClass.Text = "Class"
        '
        'cmbClass
        '
        Me.cmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClass.FormattingEnabled = True
        Me.cmbClass.Location = New System.Drawing.Point(190, 56)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(139, 22)
        Me.cmbClass.TabIndex = 3
        '
        'lblFactor
        '
        Me.lblFactor.Location = New System.Drawing.Point(10, 128)
        Me.lblFactor.Name = "lblFactor"
        Me.lblFactor.Size = New System.Drawing.Size(154, 14)
        Me.lblFactor.TabIndex = 6
        Me.lblFactor.Text = "ISF"
        '
        'lblPowerFactor
        '
        Me.lblPowerFactor.AutoSize = True
        Me.lblPowerFactor.Location = New System.Drawing.Point(10, 162)
        Me.lblPowerFactor.Name = "lblPowerFactor"
        Me.lblPowerFactor.Size = New System.Drawing.Size(78, 14)
        Me.lblPowerFactor.TabIndex = 8
        Me.lblPowerFactor.Text = "Power factor"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(10, 26)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(35, 14)
        Me.lblType.TabIndex = 0
        Me.lblType.Text = "Type"
        '
        'lblBurden
        '
        Me.lblBurden.AutoSize = True
        Me.lblBurden.Location = New System.Drawing.Point(10, 94)
        Me.lblBurden.Name = "lblBurden"
        Me.lblBurden.Size = New System.Drawing.Size(61, 14)
        Me.lblBurden.TabIndex = 4
        Me.lblBurden.Text = "VA Rating"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(190, 22)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(139, 22)
        Me.cmbType.TabIndex = 1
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
        Me.grpAvailableDevices.Location = New System.Drawing.Point(5, 321)
        Me.grpAvailableDevices.Name = "grpAvailableDevices"
        Me.grpAvailableDevices.Size = New System.Drawing.Size(667, 256)
        Me.grpAvailableDevices.TabIndex = 5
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAvailableStreams.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvAvailableStreams.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAvailableStreams.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.colAppID})
        Me.dgvAvailableStreams.Location = New System.Drawing.Point(7, 81)
        Me.dgvAvailableStreams.MultiSelect = False
        Me.dgvAvailableStreams.Name = "dgvAvailableStreams"
        Me.dgvAvailableStreams.ReadOnly = True
        Me.dgvAvailableStreams.RowHeadersVisible = False
        Me.dgvAvailableStreams.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAvailableStreams.Size = New System.Drawing.Size(654, 169)
        Me.dgvAvailableStreams.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "colNumber"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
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
        'grpIECNominals
        '
        Me.grpIECNominals.Controls.Add(Me.txtAdapterId)
        Me.grpIECNominals.Controls.Add(Me.txtAppId)
        Me.grpIECNominals.Controls.Add(Me.txtIEC9PrimaryCurrent)
        Me.grpIECNominals.Controls.Add(Me.txtStreamNumber)
        Me.grpIECNominals.Controls.Add(Me.txtsvID)
        Me.grpIECNominals.Controls.Add(Me.txtMACDestination)
        Me.grpIECNominals.Controls.Add(Me.txtMACSender)
        Me.grpIECNominals.Controls.Add(Me.lblStreamNumber)
        Me.grpIECNominals.Controls.Add(Me.lblsvID)
        Me.grpIECNominals.Controls.Add(Me.lblMACDestination)
        Me.grpIECNominals.Controls.Add(Me.lblPrimaryCurrent)
        Me.grpIECNominals.Controls.Add(Me.lblMACSender)
        Me.grpIECNominals.Location = New System.Drawing.Point(9, 8)
        Me.grpIECNominals.Name = "grpIECNominals"
        Me.grpIECNominals.Size = New System.Drawing.Size(338, 199)
        Me.grpIECNominals.TabIndex = 6
        Me.grpIECNominals.TabStop = False
        Me.grpIECNominals.Text = " Nominals"
        Me.grpIECNominals.Visible = False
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
        'txtIEC9PrimaryCurrent
        '
        Me.txtIEC9PrimaryCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtIEC9PrimaryCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIEC9PrimaryCurrent.Location = New System.Drawing.Point(190, 26)
        Me.txtIEC9PrimaryCurrent.Name = "txtIEC9PrimaryCurrent"
        Me.txtIEC9PrimaryCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtIEC9PrimaryCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtIEC9PrimaryCurrent.PT_CtrlBlinkTime = 300
        Me.txtIEC9PrimaryCurrent.PT_CtrlEnableBlink = False
        Me.txtIEC9PrimaryCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtIEC9PrimaryCurrent.PT_CtrlHasFocus = False
        Me.txtIEC9PrimaryCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtIEC9PrimaryCurrent.PT_Multiplier = 1.0R
        Me.txtIEC9PrimaryCurrent.PT_ShowBackground = True
        Me.txtIEC9PrimaryCurrent.PT_ShowBtnCopy = False
        Me.txtIEC9PrimaryCurrent.PT_SourceValue = 1.0R
        Me.txtIEC9PrimaryCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIEC9PrimaryCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtIEC9PrimaryCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtIEC9PrimaryCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtIEC9PrimaryCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIEC9PrimaryCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIEC9PrimaryCurrent.PT_TxtFormatPrecision = 1
        Me.txtIEC9PrimaryCurrent.PT_TxtIncStepsBig = 1.0R
        Me.txtIEC9PrimaryCurrent.PT_TxtIncStepsLittle = 0.1R
        Me.txtIEC9PrimaryCurrent.PT_TxtMaxValue = 9999.0R
        Me.txtIEC9PrimaryCurrent.PT_TxtMinValue = 1.0R
        Me.txtIEC9PrimaryCurrent.PT_TxtPrecision = 0
        Me.txtIEC9PrimaryCurrent.PT_TxtReadOnly = True
        Me.txtIEC9PrimaryCurrent.PT_TxtUnitsText = "A"
        Me.txtIEC9PrimaryCurrent.PT_TxtValue = 1.0R
        Me.txtIEC9PrimaryCurrent.Size = New System.Drawing.Size(139, 28)
        Me.txtIEC9PrimaryCurrent.TabIndex = 11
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
        Me.lblPrimaryCurrent.Size = New System.Drawing.Size(90, 14)
        Me.lblPrimaryCurrent.TabIndex = 0
        Me.lblPrimaryCurrent.Text = "Primary current"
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
        'gboCTTaps
        '
        Me.gboCTTaps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboCTTaps.Controls.Add(Me.griCTTaps)
        Me.gboCTTaps.Location = New System.Drawing.Point(5, 321)
        Me.gboCTTaps.Name = "gboCTTaps"
        Me.gboCTTaps.Size = New System.Drawing.Size(667, 256)
        Me.gboCTTaps.TabIndex = 3
        Me.gboCTTaps.TabStop = False
        Me.gboCTTaps.Text = " Taps"
        '
        'griCTTaps
        '
        Me.griCTTaps.AllowUserToAddRows = False
        Me.griCTTaps.AllowUserToDeleteRows = False
        Me.griCTTaps.AllowUserToResizeColumns = False
        Me.griCTTaps.AllowUserToResizeRows = False
        Me.griCTTaps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griCTTaps.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.griCTTaps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griCTTaps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colName, Me.colPrimaryCurrent, Me.colCurrentKnee, Me.colVoltageKnee})
        Me.griCTTaps.ContextMenuStrip = Me.ctxMenuTaps
        Me.griCTTaps.Location = New System.Drawing.Point(7, 19)
        Me.griCTTaps.Name = "griCTTaps"
        Me.griCTTaps.ReadOnly = True
        Me.griCTTaps.RowHeadersVisible = False
        Me.griCTTaps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griCTTaps.Size = New System.Drawing.Size(654, 231)
        Me.griCTTaps.TabIndex = 0
        '
        'colNumber
        '
        Me.colNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colNumber.DataPropertyName = "colNumber"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colNumber.DefaultCellStyle = DataGridViewCellStyle6
        Me.colNumber.FillWeight = 10.0!
        Me.colNumber.HeaderText = "#"
        Me.colNumber.Name = "colNumber"
        Me.colNumber.ReadOnly = True
        Me.colNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.DataPropertyName = "colName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colName.DefaultCellStyle = DataGridViewCellStyle8
        Me.colName.FillWeight = 30.0!
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colPrimaryCurrent
        '
        Me.colPrimaryCurrent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colPrimaryCurrent.DataPropertyName = "colPrimaryCurrent"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPrimaryCurrent.DefaultCellStyle = DataGridViewCellStyle10
        Me.colPrimaryCurrent.FillWeight = 20.0!
        Me.colPrimaryCurrent.HeaderText = "I Prim [A]"
        Me.colPrimaryCurrent.Name = "colPrimaryCurrent"
        Me.colPrimaryCurrent.ReadOnly = True
        Me.colPrimaryCurrent.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colPrimaryCurrent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCurrentKnee
        '
        Me.colCurrentKnee.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colCurrentKnee.DataPropertyName = "colCurrentKnee"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colCurrentKnee.DefaultCellStyle = DataGridViewCellStyle11
        Me.colCurrentKnee.FillWeight = 20.0!
        Me.colCurrentKnee.HeaderText = "Knee I [A]"
        Me.colCurrentKnee.Name = "colCurrentKnee"
        Me.colCurrentKnee.ReadOnly = True
        Me.colCurrentKnee.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCurrentKnee.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colVoltageKnee
        '
        Me.colVoltageKnee.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colVoltageKnee.DataPropertyName = "colVoltageKnee"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVoltageKnee.DefaultCellStyle = DataGridViewCellStyle12
        Me.colVoltageKnee.FillWeight = 20.0!
        Me.colVoltageKnee.HeaderText = "Knee V [V]"
        Me.colVoltageKnee.Name = "colVoltageKnee"
        Me.colVoltageKnee.ReadOnly = True
        Me.colVoltageKnee.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colVoltageKnee.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gboTanDelta
        '
        Me.gboTanDelta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTanDelta.Controls.Add(Me.txtTd2)
        Me.gboTanDelta.Controls.Add(Me.txtCn2)
        Me.gboTanDelta.Controls.Add(Me.lblTd2)
        Me.gboTanDelta.Controls.Add(Me.lblC2TdGND)
        Me.gboTanDelta.Controls.Add(Me.lblCn2)
        Me.gboTanDelta.Controls.Add(Me.txtTd1)
        Me.gboTanDelta.Controls.Add(Me.txtCn1)
        Me.gboTanDelta.Controls.Add(Me.lblTd1)
        Me.gboTanDelta.Controls.Add(Me.lblC1HVTd)
        Me.gboTanDelta.Controls.Add(Me.lblCn1)
        Me.gboTanDelta.Location = New System.Drawing.Point(357, 9)
        Me.gboTanDelta.Name = "gboTanDelta"
        Me.gboTanDelta.Size = New System.Drawing.Size(315, 291)
        Me.gboTanDelta.TabIndex = 2
        Me.gboTanDelta.TabStop = False
        Me.gboTanDelta.Text = " Tδ"
        '
        'txtTd2
        '
        Me.txtTd2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTd2.BackColor = System.Drawing.SystemColors.Control
        Me.txtTd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTd2.Location = New System.Drawing.Point(170, 254)
        Me.txtTd2.Name = "txtTd2"
        Me.txtTd2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTd2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTd2.PT_CtrlBlinkTime = 300
        Me.txtTd2.PT_CtrlEnableBlink = False
        Me.txtTd2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTd2.PT_CtrlHasFocus = False
        Me.txtTd2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTd2.PT_Multiplier = 1.0R
        Me.txtTd2.PT_ShowBackground = True
        Me.txtTd2.PT_ShowBtnCopy = False
        Me.txtTd2.PT_SourceValue = 0.0R
        Me.txtTd2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTd2.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTd2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTd2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTd2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTd2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTd2.PT_TxtFormatPrecision = 3
        Me.txtTd2.PT_TxtIncStepsBig = 1.0R
        Me.txtTd2.PT_TxtIncStepsLittle = 0.1R
        Me.txtTd2.PT_TxtMaxValue = 999.999R
        Me.txtTd2.PT_TxtMinValue = -999.999R
        Me.txtTd2.PT_TxtPrecision = 3
        Me.txtTd2.PT_TxtReadOnly = False
        Me.txtTd2.PT_TxtUnitsText = ""
        Me.txtTd2.PT_TxtValue = 0.0R
        Me.txtTd2.Size = New System.Drawing.Size(139, 28)
        Me.txtTd2.TabIndex = 9
        '
        'txtCn2
        '
        Me.txtCn2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCn2.BackColor = System.Drawing.SystemColors.Control
        Me.txtCn2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCn2.Location = New System.Drawing.Point(170, 220)
        Me.txtCn2.Name = "txtCn2"
        Me.txtCn2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCn2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCn2.PT_CtrlBlinkTime = 300
        Me.txtCn2.PT_CtrlEnableBlink = False
        Me.txtCn2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCn2.PT_CtrlHasFocus = False
        Me.txtCn2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCn2.PT_Multiplier = 1.0R
        Me.txtCn2.PT_ShowBackground = True
        Me.txtCn2.PT_ShowBtnCopy = False
        Me.txtCn2.PT_SourceValue = 0.001R
        Me.txtCn2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCn2.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCn2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCn2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCn2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCn2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCn2.PT_TxtFormatPrecision = 3
        Me.txtCn2.PT_TxtIncStepsBig = 1.0R
        Me.txtCn2.PT_TxtIncStepsLittle = 0.1R
        Me.txtCn2.PT_TxtMaxValue = 999.999R
        Me.txtCn2.PT_TxtMinValue = 0.001R
        Me.txtCn2.PT_TxtPrecision = 3
        Me.txtCn2.PT_TxtReadOnly = False
        Me.txtCn2.PT_TxtUnitsText = "F"
        Me.txtCn2.PT_TxtValue = 0.001R
        Me.txtCn2.Size = New System.Drawing.Size(139, 28)
        Me.txtCn2.TabIndex = 7
        '
        'lblTd2
        '
        Me.lblTd2.AutoSize = True
        Me.lblTd2.Location = New System.Drawing.Point(10, 263)
        Me.lblTd2.Name = "lblTd2"
        Me.lblTd2.Size = New System.Drawing.Size(29, 14)
        Me.lblTd2.TabIndex = 8
        Me.lblTd2.Text = "Tδn"
        '
        'lblC2TdGND
        '
        Me.lblC2TdGND.AutoSize = True
        Me.lblC2TdGND.Location = New System.Drawing.Point(10, 195)
        Me.lblC2TdGND.Name = "lblC2TdGND"
        Me.lblC2TdGND.Size = New System.Drawing.Size(142, 14)
        Me.lblC2TdGND.TabIndex = 5
        Me.lblC2TdGND.Text = "C2 (Capacitive Tap-GND)"
        '
        'lblCn2
        '
        Me.lblCn2.AutoSize = True
        Me.lblCn2.Location = New System.Drawing.Point(10, 229)
        Me.lblCn2.Name = "lblCn2"
        Me.lblCn2.Size = New System.Drawing.Size(21, 14)
        Me.lblCn2.TabIndex = 6
        Me.lblCn2.Text = "Cn"
        '
        'txtTd1
        '
        Me.txtTd1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTd1.BackColor = System.Drawing.SystemColors.Control
        Me.txtTd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTd1.Location = New System.Drawing.Point(170, 92)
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
        Me.txtTd1.PT_SourceValue = 0.0R
        Me.txtTd1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTd1.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTd1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTd1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTd1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTd1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTd1.PT_TxtFormatPrecision = 3
        Me.txtTd1.PT_TxtIncStepsBig = 1.0R
        Me.txtTd1.PT_TxtIncStepsLittle = 0.1R
        Me.txtTd1.PT_TxtMaxValue = 999.999R
        Me.txtTd1.PT_TxtMinValue = -999.999R
        Me.txtTd1.PT_TxtPrecision = 3
        Me.txtTd1.PT_TxtReadOnly = False
        Me.txtTd1.PT_TxtUnitsText = ""
        Me.txtTd1.PT_TxtValue = 0.0R
        Me.txtTd1.Size = New System.Drawing.Size(139, 28)
        Me.txtTd1.TabIndex = 4
        '
        'txtCn1
        '
        Me.txtCn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCn1.BackColor = System.Drawing.SystemColors.Control
        Me.txtCn1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCn1.Location = New System.Drawing.Point(170, 58)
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
        Me.txtCn1.PT_SourceValue = 1.0E-13R
        Me.txtCn1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCn1.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCn1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCn1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCn1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCn1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCn1.PT_TxtFormatPrecision = 3
        Me.txtCn1.PT_TxtIncStepsBig = 1.0R
        Me.txtCn1.PT_TxtIncStepsLittle = 0.1R
        Me.txtCn1.PT_TxtMaxValue = 999.999R
        Me.txtCn1.PT_TxtMinValue = 1.0E-13R
        Me.txtCn1.PT_TxtPrecision = 3
        Me.txtCn1.PT_TxtReadOnly = False
        Me.txtCn1.PT_TxtUnitsText = "F"
        Me.txtCn1.PT_TxtValue = 0.001R
        Me.txtCn1.Size = New System.Drawing.Size(139, 28)
        Me.txtCn1.TabIndex = 2
        '
        'lblTd1
        '
        Me.lblTd1.AutoSize = True
        Me.lblTd1.Location = New System.Drawing.Point(10, 101)
        Me.lblTd1.Name = "lblTd1"
        Me.lblTd1.Size = New System.Drawing.Size(29, 14)
        Me.lblTd1.TabIndex = 3
        Me.lblTd1.Text = "Tδn"
        '
        'lblC1HVTd
        '
        Me.lblC1HVTd.AutoSize = True
        Me.lblC1HVTd.Location = New System.Drawing.Point(10, 35)
        Me.lblC1HVTd.Name = "lblC1HVTd"
        Me.lblC1HVTd.Size = New System.Drawing.Size(131, 14)
        Me.lblC1HVTd.TabIndex = 0
        Me.lblC1HVTd.Text = "C1 (HV-Capacitive tap)"
        '
        'lblCn1
        '
        Me.lblCn1.AutoSize = True
        Me.lblCn1.Location = New System.Drawing.Point(10, 67)
        Me.lblCn1.Name = "lblCn1"
        Me.lblCn1.Size = New System.Drawing.Size(21, 14)
        Me.lblCn1.TabIndex = 1
        Me.lblCn1.Text = "Cn"
        '
        'gboNominals
        '
        Me.gboNominals.Controls.Add(Me.txtSecondaryCurrent)
        Me.gboNominals.Controls.Add(Me.lblSecondaryCurrent)
        Me.gboNominals.Controls.Add(Me.lblStandard)
        Me.gboNominals.Controls.Add(Me.cmbStandard)
        Me.gboNominals.Location = New System.Drawing.Point(9, 9)
        Me.gboNominals.Name = "gboNominals"
        Me.gboNominals.Size = New System.Drawing.Size(338, 95)
        Me.gboNominals.TabIndex = 0
        Me.gboNominals.TabStop = False
        Me.gboNominals.Text = " Nominals"
        '
        'txtSecondaryCurrent
        '
        Me.txtSecondaryCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtSecondaryCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondaryCurrent.Location = New System.Drawing.Point(190, 26)
        Me.txtSecondaryCurrent.Name = "txtSecondaryCurrent"
        Me.txtSecondaryCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtSecondaryCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtSecondaryCurrent.PT_CtrlBlinkTime = 300
        Me.txtSecondaryCurrent.PT_CtrlEnableBlink = False
        Me.txtSecondaryCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSecondaryCurrent.PT_CtrlHasFocus = False
        Me.txtSecondaryCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSecondaryCurrent.PT_Multiplier = 1.0R
        Me.txtSecondaryCurrent.PT_ShowBackground = True
        Me.txtSecondaryCurrent.PT_ShowBtnCopy = False
        Me.txtSecondaryCurrent.PT_SourceValue = 0.1R
        Me.txtSecondaryCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSecondaryCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtSecondaryCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtSecondaryCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtSecondaryCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondaryCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSecondaryCurrent.PT_TxtFormatPrecision = 1
        Me.txtSecondaryCurrent.PT_TxtIncStepsBig = 1.0R
        Me.txtSecondaryCurrent.PT_TxtIncStepsLittle = 0.1R
        Me.txtSecondaryCurrent.PT_TxtMaxValue = 800.0R
        Me.txtSecondaryCurrent.PT_TxtMinValue = 0.1R
        Me.txtSecondaryCurrent.PT_TxtPrecision = 1
        Me.txtSecondaryCurrent.PT_TxtReadOnly = False
        Me.txtSecondaryCurrent.PT_TxtUnitsText = "A"
        Me.txtSecondaryCurrent.PT_TxtValue = 0.1R
        Me.txtSecondaryCurrent.Size = New System.Drawing.Size(139, 28)
        Me.txtSecondaryCurrent.TabIndex = 1
        '
        'lblSecondaryCurrent
        '
        Me.lblSecondaryCurrent.AutoSize = True
        Me.lblSecondaryCurrent.Location = New System.Drawing.Point(10, 26)
        Me.lblSecondaryCurrent.Name = "lblSecondaryCurrent"
        Me.lblSecondaryCurrent.Size = New System.Drawing.Size(108, 14)
        Me.lblSecondaryCurrent.TabIndex = 0
        Me.lblSecondaryCurrent.Text = "Secondary current"
        '
        'lblStandard
        '
        Me.lblStandard.AutoSize = True
        Me.lblStandard.Location = New System.Drawing.Point(10, 60)
        Me.lblStandard.Name = "lblStandard"
        Me.lblStandard.Size = New System.Drawing.Size(56, 14)
        Me.lblStandard.TabIndex = 2
        Me.lblStandard.Text = "Standard"
        '
        'cmbStandard
        '
        Me.cmbStandard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStandard.FormattingEnabled = True
        Me.cmbStandard.Location = New System.Drawing.Point(190, 60)
        Me.cmbStandard.Name = "cmbStandard"
        Me.cmbStandard.Size = New System.Drawing.Size(139, 22)
        Me.cmbStandard.TabIndex = 3
        '
        'tbpTolerances
        '
        Me.tbpTolerances.BackColor = System.Drawing.Color.Transparent
        Me.tbpTolerances.Controls.Add(Me.PnlAllTolerances)
        Me.tbpTolerances.Controls.Add(Me.chkAllTolerances)
        Me.tbpTolerances.Location = New System.Drawing.Point(4, 23)
        Me.tbpTolerances.Name = "tbpTolerances"
        Me.tbpTolerances.Size = New System.Drawing.Size(677, 583)
        Me.tbpTolerances.TabIndex = 2
        Me.tbpTolerances.Text = "Tolerances"
        Me.tbpTolerances.UseVisualStyleBackColor = True
        '
        'PnlAllTolerances
        '
        Me.PnlAllTolerances.Controls.Add(Me.chkRatio)
        Me.PnlAllTolerances.Controls.Add(Me.PnlTolerancesTd)
        Me.PnlAllTolerances.Controls.Add(Me.chkKneeV)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolBurdenCosFi)
        Me.PnlAllTolerances.Controls.Add(Me.chkKneeI)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolClamp)
        Me.PnlAllTolerances.Controls.Add(Me.chkResistance)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolBurdenCosFi)
        Me.PnlAllTolerances.Controls.Add(Me.chkPolarity)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolPolarity)
        Me.PnlAllTolerances.Controls.Add(Me.chkBurdenVA)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolRatio)
        Me.PnlAllTolerances.Controls.Add(Me.chkBurdenCosFi)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolClamp)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolRatio)
        Me.PnlAllTolerances.Controls.Add(Me.chkClamp)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolPolarity)
        Me.PnlAllTolerances.Location = New System.Drawing.Point(26, 53)
        Me.PnlAllTolerances.Name = "PnlAllTolerances"
        Me.PnlAllTolerances.Size = New System.Drawing.Size(638, 177)
        Me.PnlAllTolerances.TabIndex = 66
        '
        'chkRatio
        '
        Me.chkRatio.AutoSize = True
        Me.chkRatio.Location = New System.Drawing.Point(3, 4)
        Me.chkRatio.Name = "chkRatio"
        Me.chkRatio.Size = New System.Drawing.Size(53, 18)
        Me.chkRatio.TabIndex = 1
        Me.chkRatio.Text = "Ratio"
        Me.chkRatio.UseVisualStyleBackColor = True
        '
        'PnlTolerancesTd
        '
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.lblTolDF)
        Me.PnlTolerancesTd.Controls.Add(Me.chkCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.lblTolCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolDF)
        Me.PnlTolerancesTd.Controls.Add(Me.chkDF)
        Me.PnlTolerancesTd.Location = New System.Drawing.Point(313, 100)
        Me.PnlTolerancesTd.Name = "PnlTolerancesTd"
        Me.PnlTolerancesTd.Size = New System.Drawing.Size(294, 75)
        Me.PnlTolerancesTd.TabIndex = 65
        '
        'txtTolCapacitance
        '
        Me.txtTolCapacitance.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolCapacitance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolCapacitance.Location = New System.Drawing.Point(190, 4)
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
        Me.txtTolCapacitance.PT_SourceValue = 0.001R
        Me.txtTolCapacitance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolCapacitance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolCapacitance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolCapacitance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolCapacitance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolCapacitance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolCapacitance.PT_TxtFormatPrecision = 3
        Me.txtTolCapacitance.PT_TxtIncStepsBig = 0.1R
        Me.txtTolCapacitance.PT_TxtIncStepsLittle = 0.01R
        Me.txtTolCapacitance.PT_TxtMaxValue = 999.999R
        Me.txtTolCapacitance.PT_TxtMinValue = 0.001R
        Me.txtTolCapacitance.PT_TxtPrecision = 3
        Me.txtTolCapacitance.PT_TxtReadOnly = False
        Me.txtTolCapacitance.PT_TxtUnitsText = "%"
        Me.txtTolCapacitance.PT_TxtValue = 0.001R
        Me.txtTolCapacitance.Size = New System.Drawing.Size(100, 28)
        Me.txtTolCapacitance.TabIndex = 1
        '
        'lblTolDF
        '
        Me.lblTolDF.AutoSize = True
        Me.lblTolDF.Location = New System.Drawing.Point(150, 43)
        Me.lblTolDF.Name = "lblTolDF"
        Me.lblTolDF.Size = New System.Drawing.Size(15, 14)
        Me.lblTolDF.TabIndex = 64
        Me.lblTolDF.Text = "±"
        '
        'chkCapacitance
        '
        Me.chkCapacitance.AutoSize = True
        Me.chkCapacitance.Location = New System.Drawing.Point(0, 8)
        Me.chkCapacitance.Name = "chkCapacitance"
        Me.chkCapacitance.Size = New System.Drawing.Size(91, 18)
        Me.chkCapacitance.TabIndex = 0
        Me.chkCapacitance.Text = "Capacitance"
        Me.chkCapacitance.UseVisualStyleBackColor = True
        '
        'lblTolCapacitance
        '
        Me.lblTolCapacitance.AutoSize = True
        Me.lblTolCapacitance.Location = New System.Drawing.Point(150, 12)
        Me.lblTolCapacitance.Name = "lblTolCapacitance"
        Me.lblTolCapacitance.Size = New System.Drawing.Size(15, 14)
        Me.lblTolCapacitance.TabIndex = 36
        Me.lblTolCapacitance.Text = "±"
        '
        'txtTolDF
        '
        Me.txtTolDF.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolDF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolDF.Location = New System.Drawing.Point(190, 40)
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
        Me.txtTolDF.PT_TxtIncStepsBig = 0.1R
        Me.txtTolDF.PT_TxtIncStepsLittle = 0.01R
        Me.txtTolDF.PT_TxtMaxValue = 999.999R
        Me.txtTolDF.PT_TxtMinValue = 1.0R
        Me.txtTolDF.PT_TxtPrecision = 1
        Me.txtTolDF.PT_TxtReadOnly = False
        Me.txtTolDF.PT_TxtUnitsText = "x"
        Me.txtTolDF.PT_TxtValue = 1.0R
        Me.txtTolDF.Size = New System.Drawing.Size(100, 28)
        Me.txtTolDF.TabIndex = 3
        '
        'chkDF
        '
        Me.chkDF.AutoSize = True
        Me.chkDF.Location = New System.Drawing.Point(0, 44)
        Me.chkDF.Name = "chkDF"
        Me.chkDF.Size = New System.Drawing.Size(83, 18)
        Me.chkDF.TabIndex = 2
        Me.chkDF.Text = "DF (tan δ)"
        Me.chkDF.UseVisualStyleBackColor = True
        '
        'chkKneeV
        '
        Me.chkKneeV.AutoSize = True
        Me.chkKneeV.Location = New System.Drawing.Point(313, 4)
        Me.chkKneeV.Name = "chkKneeV"
        Me.chkKneeV.Size = New System.Drawing.Size(166, 18)
        Me.chkKneeV.TabIndex = 10
        Me.chkKneeV.Text = "Measure Vk > Nominal Vk"
        Me.chkKneeV.UseVisualStyleBackColor = True
        '
        'lblTolBurdenCosFi
        '
        Me.lblTolBurdenCosFi.AutoSize = True
        Me.lblTolBurdenCosFi.Location = New System.Drawing.Point(153, 112)
        Me.lblTolBurdenCosFi.Name = "lblTolBurdenCosFi"
        Me.lblTolBurdenCosFi.Size = New System.Drawing.Size(15, 14)
        Me.lblTolBurdenCosFi.TabIndex = 63
        Me.lblTolBurdenCosFi.Text = "±"
        '
        'chkKneeI
        '
        Me.chkKneeI.AutoSize = True
        Me.chkKneeI.Location = New System.Drawing.Point(313, 38)
        Me.chkKneeI.Name = "chkKneeI"
        Me.chkKneeI.Size = New System.Drawing.Size(165, 18)
        Me.chkKneeI.TabIndex = 11
        Me.chkKneeI.Text = "Ie (@ Nom Vk) < Nom Ik"
        Me.chkKneeI.UseVisualStyleBackColor = True
        '
        'txtTolClamp
        '
        Me.txtTolClamp.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolClamp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolClamp.Location = New System.Drawing.Point(173, 140)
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
        Me.txtTolClamp.PT_SourceValue = 0.001R
        Me.txtTolClamp.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolClamp.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolClamp.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolClamp.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolClamp.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolClamp.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolClamp.PT_TxtFormatPrecision = 2
        Me.txtTolClamp.PT_TxtIncStepsBig = 0.1R
        Me.txtTolClamp.PT_TxtIncStepsLittle = 0.01R
        Me.txtTolClamp.PT_TxtMaxValue = 999.999R
        Me.txtTolClamp.PT_TxtMinValue = 0.001R
        Me.txtTolClamp.PT_TxtPrecision = 2
        Me.txtTolClamp.PT_TxtReadOnly = False
        Me.txtTolClamp.PT_TxtUnitsText = "%"
        Me.txtTolClamp.PT_TxtValue = 0.0R
        Me.txtTolClamp.Size = New System.Drawing.Size(100, 28)
        Me.txtTolClamp.TabIndex = 9
        '
        'chkResistance
        '
        Me.chkResistance.AutoSize = True
        Me.chkResistance.Location = New System.Drawing.Point(313, 74)
        Me.chkResistance.Name = "chkResistance"
        Me.chkResistance.Size = New System.Drawing.Size(142, 18)
        Me.chkResistance.TabIndex = 12
        Me.chkResistance.Text = "Resistance < Nominal"
        Me.chkResistance.UseVisualStyleBackColor = True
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
        Me.txtTolBurdenCosFi.PT_SourceValue = 0.001R
        Me.txtTolBurdenCosFi.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolBurdenCosFi.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolBurdenCosFi.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolBurdenCosFi.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolBurdenCosFi.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolBurdenCosFi.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolBurdenCosFi.PT_TxtFormatPrecision = 3
        Me.txtTolBurdenCosFi.PT_TxtIncStepsBig = 0.1R
        Me.txtTolBurdenCosFi.PT_TxtIncStepsLittle = 0.01R
        Me.txtTolBurdenCosFi.PT_TxtMaxValue = 999.999R
        Me.txtTolBurdenCosFi.PT_TxtMinValue = 0.001R
        Me.txtTolBurdenCosFi.PT_TxtPrecision = 3
        Me.txtTolBurdenCosFi.PT_TxtReadOnly = False
        Me.txtTolBurdenCosFi.PT_TxtUnitsText = ""
        Me.txtTolBurdenCosFi.PT_TxtValue = 0.001R
        Me.txtTolBurdenCosFi.Size = New System.Drawing.Size(100, 28)
        Me.txtTolBurdenCosFi.TabIndex = 7
        '
        'chkPolarity
        '
        Me.chkPolarity.AutoSize = True
        Me.chkPolarity.Location = New System.Drawing.Point(3, 38)
        Me.chkPolarity.Name = "chkPolarity"
        Me.chkPolarity.Size = New System.Drawing.Size(65, 18)
        Me.chkPolarity.TabIndex = 3
        Me.chkPolarity.Text = "Polarity"
        Me.chkPolarity.UseVisualStyleBackColor = True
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
        Me.txtTolPolarity.PT_SourceValue = 0.001R
        Me.txtTolPolarity.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolPolarity.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolPolarity.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolPolarity.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolPolarity.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolPolarity.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolPolarity.PT_TxtFormatPrecision = 2
        Me.txtTolPolarity.PT_TxtIncStepsBig = 0.1R
        Me.txtTolPolarity.PT_TxtIncStepsLittle = 0.01R
        Me.txtTolPolarity.PT_TxtMaxValue = 999.999R
        Me.txtTolPolarity.PT_TxtMinValue = 0.001R
        Me.txtTolPolarity.PT_TxtPrecision = 2
        Me.txtTolPolarity.PT_TxtReadOnly = False
        Me.txtTolPolarity.PT_TxtUnitsText = "°"
        Me.txtTolPolarity.PT_TxtValue = 0.0R
        Me.txtTolPolarity.Size = New System.Drawing.Size(100, 28)
        Me.txtTolPolarity.TabIndex = 4
        '
        'chkBurdenVA
        '
        Me.chkBurdenVA.AutoSize = True
        Me.chkBurdenVA.Location = New System.Drawing.Point(3, 74)
        Me.chkBurdenVA.Name = "chkBurdenVA"
        Me.chkBurdenVA.Size = New System.Drawing.Size(146, 18)
        Me.chkBurdenVA.TabIndex = 5
        Me.chkBurdenVA.Text = "Burden (VA) < Rating"
        Me.chkBurdenVA.UseVisualStyleBackColor = True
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
        Me.txtTolRatio.PT_TxtIncStepsLittle = 0.01R
        Me.txtTolRatio.PT_TxtMaxValue = 999.999R
        Me.txtTolRatio.PT_TxtMinValue = 0.001R
        Me.txtTolRatio.PT_TxtPrecision = 2
        Me.txtTolRatio.PT_TxtReadOnly = False
        Me.txtTolRatio.PT_TxtUnitsText = "%"
        Me.txtTolRatio.PT_TxtValue = 0.0R
        Me.txtTolRatio.Size = New System.Drawing.Size(100, 28)
        Me.txtTolRatio.TabIndex = 2
        '
        'chkBurdenCosFi
        '
        Me.chkBurdenCosFi.AutoSize = True
        Me.chkBurdenCosFi.Location = New System.Drawing.Point(3, 108)
        Me.chkBurdenCosFi.Name = "chkBurdenCosFi"
        Me.chkBurdenCosFi.Size = New System.Drawing.Size(111, 18)
        Me.chkBurdenCosFi.TabIndex = 6
        Me.chkBurdenCosFi.Text = "Burden (cos Φ)"
        Me.chkBurdenCosFi.UseVisualStyleBackColor = True
        '
        'lblTolClamp
        '
        Me.lblTolClamp.AutoSize = True
        Me.lblTolClamp.Location = New System.Drawing.Point(153, 148)
        Me.lblTolClamp.Name = "lblTolClamp"
        Me.lblTolClamp.Size = New System.Drawing.Size(15, 14)
        Me.lblTolClamp.TabIndex = 51
        Me.lblTolClamp.Text = "±"
        '
        'lblTolRatio
        '
        Me.lblTolRatio.AutoSize = True
        Me.lblTolRatio.Location = New System.Drawing.Point(153, 5)
        Me.lblTolRatio.Name = "lblTolRatio"
        Me.lblTolRatio.Size = New System.Drawing.Size(15, 14)
        Me.lblTolRatio.TabIndex = 45
        Me.lblTolRatio.Text = "±"
        '
        'chkClamp
        '
        Me.chkClamp.AutoSize = True
        Me.chkClamp.Location = New System.Drawing.Point(3, 144)
        Me.chkClamp.Name = "chkClamp"
        Me.chkClamp.Size = New System.Drawing.Size(102, 18)
        Me.chkClamp.TabIndex = 8
        Me.chkClamp.Text = "Current clamp"
        Me.chkClamp.UseVisualStyleBackColor = True
        '
        'lblTolPolarity
        '
        Me.lblTolPolarity.AutoSize = True
        Me.lblTolPolarity.Location = New System.Drawing.Point(153, 39)
        Me.lblTolPolarity.Name = "lblTolPolarity"
        Me.lblTolPolarity.Size = New System.Drawing.Size(15, 14)
        Me.lblTolPolarity.TabIndex = 46
        Me.lblTolPolarity.Text = "±"
        '
        'chkAllTolerances
        '
        Me.chkAllTolerances.AutoSize = True
        Me.chkAllTolerances.Location = New System.Drawing.Point(14, 26)
        Me.chkAllTolerances.Name = "chkAllTolerances"
        Me.chkAllTolerances.Size = New System.Drawing.Size(98, 18)
        Me.chkAllTolerances.TabIndex = 0
        Me.chkAllTolerances.Text = "All tolerances"
        Me.chkAllTolerances.UseVisualStyleBackColor = True
        '
        'tmrStreamSearch
        '
        Me.tmrStreamSearch.Interval = 250
        '
        'ucCTHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.tbcCTHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTHeader"
        Me.Size = New System.Drawing.Size(685, 610)
        Me.ctxMenuTaps.ResumeLayout(False)
        Me.tbcCTHeader.ResumeLayout(False)
        Me.tbpDescription.ResumeLayout(False)
        Me.tbpDescription.PerformLayout()
        Me.tbpNominals.ResumeLayout(False)
        Me.gboCTType.ResumeLayout(False)
        Me.gboCTType.PerformLayout()
        Me.grpAvailableDevices.ResumeLayout(False)
        CType(Me.dgvAvailableStreams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpIECNominals.ResumeLayout(False)
        Me.grpIECNominals.PerformLayout()
        Me.gboCTTaps.ResumeLayout(False)
        CType(Me.griCTTaps, System.ComponentModel.ISupportInitialize).EndInit()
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

End Class
