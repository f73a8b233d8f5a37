<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Form heredó a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tbpLicenses = New System.Windows.Forms.TabPage()
        Me.btnImportLicenses = New System.Windows.Forms.Button()
        Me.btnAddLicense = New System.Windows.Forms.Button()
        Me.dgvLicenses = New System.Windows.Forms.DataGridView()
        Me.colSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBaseLicense = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colPTLicense = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colLicenseNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtLicenseNumber = New System.Windows.Forms.TextBox()
        Me.txtSN = New System.Windows.Forms.TextBox()
        Me.lblLicenseNumber = New System.Windows.Forms.Label()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.tbpAdvSettings = New System.Windows.Forms.TabPage()
        Me.cmbInstrumentType = New DPFormLibraryNS.FlatComboBox()
        Me.lblInstrumentType = New System.Windows.Forms.Label()
        Me.txtPortRemoteControl = New Ext_Controls.Ext_Textbox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPortNumber = New Ext_Controls.Ext_Textbox()
        Me.lblPortNumber = New System.Windows.Forms.Label()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.tbpGeneral = New System.Windows.Forms.TabPage()
        Me.cmbBUX = New DPFormLibraryNS.FlatComboBox()
        Me.lblBUX = New System.Windows.Forms.Label()
        Me.cmbDIAG_V_Voltage = New DPFormLibraryNS.FlatComboBox()
        Me.lblDIAG_V_Voltage = New System.Windows.Forms.Label()
        Me.cmbLineFrequency = New DPFormLibraryNS.FlatComboBox()
        Me.lblLineFrequency = New System.Windows.Forms.Label()
        Me.cmbPFValue = New DPFormLibraryNS.FlatComboBox()
        Me.lblPFValue = New System.Windows.Forms.Label()
        Me.cmbPFNaming = New DPFormLibraryNS.FlatComboBox()
        Me.lblPFNaming = New System.Windows.Forms.Label()
        Me.cmbPhaseNotation = New DPFormLibraryNS.FlatComboBox()
        Me.lblPhaseNotation = New System.Windows.Forms.Label()
        Me.chkBUXOption = New System.Windows.Forms.CheckBox()
        Me.lblBUXOption = New System.Windows.Forms.Label()
        Me.chkSTCSOption = New System.Windows.Forms.CheckBox()
        Me.lblSTCSOption = New System.Windows.Forms.Label()
        Me.chkTDOption = New System.Windows.Forms.CheckBox()
        Me.cmbSTSModel = New DPFormLibraryNS.FlatComboBox()
        Me.lblTDOption = New System.Windows.Forms.Label()
        Me.lblSTSModel = New System.Windows.Forms.Label()
        Me.tbcSettings = New DPFormLibraryNS.TabControlEx()
        Me.tbpLicenses.SuspendLayout()
        CType(Me.dgvLicenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAdvSettings.SuspendLayout()
        Me.tbpGeneral.SuspendLayout()
        Me.tbcSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(307, 473)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(125, 24)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(438, 473)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(125, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tbpLicenses
        '
        Me.tbpLicenses.Controls.Add(Me.btnImportLicenses)
        Me.tbpLicenses.Controls.Add(Me.btnAddLicense)
        Me.tbpLicenses.Controls.Add(Me.dgvLicenses)
        Me.tbpLicenses.Controls.Add(Me.txtLicenseNumber)
        Me.tbpLicenses.Controls.Add(Me.txtSN)
        Me.tbpLicenses.Controls.Add(Me.lblLicenseNumber)
        Me.tbpLicenses.Controls.Add(Me.lblSN)
        Me.tbpLicenses.Location = New System.Drawing.Point(4, 25)
        Me.tbpLicenses.Name = "tbpLicenses"
        Me.tbpLicenses.Size = New System.Drawing.Size(547, 425)
        Me.tbpLicenses.TabIndex = 5
        Me.tbpLicenses.Text = "Licenses"
        Me.tbpLicenses.UseVisualStyleBackColor = True
        '
        'btnImportLicenses
        '
        Me.btnImportLicenses.Location = New System.Drawing.Point(479, 14)
        Me.btnImportLicenses.Name = "btnImportLicenses"
        Me.btnImportLicenses.Size = New System.Drawing.Size(65, 64)
        Me.btnImportLicenses.TabIndex = 7
        Me.btnImportLicenses.Text = "Import licenses"
        Me.btnImportLicenses.UseVisualStyleBackColor = True
        '
        'btnAddLicense
        '
        Me.btnAddLicense.Enabled = False
        Me.btnAddLicense.Location = New System.Drawing.Point(380, 14)
        Me.btnAddLicense.Name = "btnAddLicense"
        Me.btnAddLicense.Size = New System.Drawing.Size(65, 64)
        Me.btnAddLicense.TabIndex = 6
        Me.btnAddLicense.Text = "Add license"
        Me.btnAddLicense.UseVisualStyleBackColor = True
        '
        'dgvLicenses
        '
        Me.dgvLicenses.AllowUserToAddRows = False
        Me.dgvLicenses.AllowUserToDeleteRows = False
        Me.dgvLicenses.AllowUserToOrderColumns = True
        Me.dgvLicenses.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvLicenses.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLicenses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLicenses.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.dgvLicenses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSN, Me.colBaseLicense, Me.colPTLicense, Me.colLicenseNumber})
        Me.dgvLicenses.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLicenses.Location = New System.Drawing.Point(0, 100)
        Me.dgvLicenses.MultiSelect = False
        Me.dgvLicenses.Name = "dgvLicenses"
        Me.dgvLicenses.ReadOnly = True
        Me.dgvLicenses.RowHeadersVisible = False
        Me.dgvLicenses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLicenses.ShowCellErrors = False
        Me.dgvLicenses.ShowCellToolTips = False
        Me.dgvLicenses.ShowEditingIcon = False
        Me.dgvLicenses.ShowRowErrors = False
        Me.dgvLicenses.Size = New System.Drawing.Size(547, 253)
        Me.dgvLicenses.TabIndex = 5
        '
        'colSN
        '
        Me.colSN.FillWeight = 99.49239!
        Me.colSN.HeaderText = "Serial Number"
        Me.colSN.Name = "colSN"
        Me.colSN.ReadOnly = True
        Me.colSN.Width = 115
        '
        'colBaseLicense
        '
        Me.colBaseLicense.FillWeight = 99.49239!
        Me.colBaseLicense.HeaderText = "Lic. basic"
        Me.colBaseLicense.Name = "colBaseLicense"
        Me.colBaseLicense.ReadOnly = True
        Me.colBaseLicense.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colBaseLicense.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colBaseLicense.Width = 85
        '
        'colPTLicense
        '
        Me.colPTLicense.FillWeight = 101.5228!
        Me.colPTLicense.HeaderText = "Lic. PT - TanDelta"
        Me.colPTLicense.Name = "colPTLicense"
        Me.colPTLicense.ReadOnly = True
        Me.colPTLicense.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPTLicense.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colPTLicense.Width = 135
        '
        'colLicenseNumber
        '
        Me.colLicenseNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colLicenseNumber.FillWeight = 99.49239!
        Me.colLicenseNumber.HeaderText = "License Number"
        Me.colLicenseNumber.Name = "colLicenseNumber"
        Me.colLicenseNumber.ReadOnly = True
        '
        'txtLicenseNumber
        '
        Me.txtLicenseNumber.Location = New System.Drawing.Point(143, 55)
        Me.txtLicenseNumber.Name = "txtLicenseNumber"
        Me.txtLicenseNumber.Size = New System.Drawing.Size(231, 23)
        Me.txtLicenseNumber.TabIndex = 4
        '
        'txtSN
        '
        Me.txtSN.Location = New System.Drawing.Point(143, 14)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Size = New System.Drawing.Size(231, 23)
        Me.txtSN.TabIndex = 2
        '
        'lblLicenseNumber
        '
        Me.lblLicenseNumber.AutoSize = True
        Me.lblLicenseNumber.Location = New System.Drawing.Point(3, 58)
        Me.lblLicenseNumber.Name = "lblLicenseNumber"
        Me.lblLicenseNumber.Size = New System.Drawing.Size(98, 16)
        Me.lblLicenseNumber.TabIndex = 3
        Me.lblLicenseNumber.Text = "License number"
        '
        'lblSN
        '
        Me.lblSN.AutoSize = True
        Me.lblSN.Location = New System.Drawing.Point(3, 17)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(89, 16)
        Me.lblSN.TabIndex = 1
        Me.lblSN.Text = "Serial number"
        '
        'tbpAdvSettings
        '
        Me.tbpAdvSettings.Controls.Add(Me.cmbInstrumentType)
        Me.tbpAdvSettings.Controls.Add(Me.lblInstrumentType)
        Me.tbpAdvSettings.Controls.Add(Me.txtPortRemoteControl)
        Me.tbpAdvSettings.Controls.Add(Me.Label1)
        Me.tbpAdvSettings.Controls.Add(Me.txtPortNumber)
        Me.tbpAdvSettings.Controls.Add(Me.lblPortNumber)
        Me.tbpAdvSettings.Controls.Add(Me.lblIPAddress)
        Me.tbpAdvSettings.Controls.Add(Me.txtIPAddress)
        Me.tbpAdvSettings.Location = New System.Drawing.Point(4, 25)
        Me.tbpAdvSettings.Name = "tbpAdvSettings"
        Me.tbpAdvSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAdvSettings.Size = New System.Drawing.Size(547, 425)
        Me.tbpAdvSettings.TabIndex = 4
        Me.tbpAdvSettings.Text = "Advanced Settings"
        Me.tbpAdvSettings.UseVisualStyleBackColor = True
        '
        'cmbInstrumentType
        '
        Me.cmbInstrumentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInstrumentType.FormattingEnabled = True
        Me.cmbInstrumentType.Location = New System.Drawing.Point(170, 15)
        Me.cmbInstrumentType.Name = "cmbInstrumentType"
        Me.cmbInstrumentType.Size = New System.Drawing.Size(191, 24)
        Me.cmbInstrumentType.TabIndex = 26
        '
        'lblInstrumentType
        '
        Me.lblInstrumentType.BackColor = System.Drawing.Color.Transparent
        Me.lblInstrumentType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstrumentType.Location = New System.Drawing.Point(9, 14)
        Me.lblInstrumentType.Name = "lblInstrumentType"
        Me.lblInstrumentType.Size = New System.Drawing.Size(140, 24)
        Me.lblInstrumentType.TabIndex = 25
        Me.lblInstrumentType.Text = "Instrument"
        Me.lblInstrumentType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPortRemoteControl
        '
        Me.txtPortRemoteControl.BackColor = System.Drawing.SystemColors.Control
        Me.txtPortRemoteControl.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortRemoteControl.Location = New System.Drawing.Point(170, 133)
        Me.txtPortRemoteControl.Name = "txtPortRemoteControl"
        Me.txtPortRemoteControl.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPortRemoteControl.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPortRemoteControl.PT_CtrlBlinkTime = 300
        Me.txtPortRemoteControl.PT_CtrlEnableBlink = False
        Me.txtPortRemoteControl.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtPortRemoteControl.PT_CtrlHasFocus = False
        Me.txtPortRemoteControl.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtPortRemoteControl.PT_Multiplier = 1.0R
        Me.txtPortRemoteControl.PT_ShowBackground = True
        Me.txtPortRemoteControl.PT_ShowBtnCopy = False
        Me.txtPortRemoteControl.PT_SourceValue = 1.0R
        Me.txtPortRemoteControl.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPortRemoteControl.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtPortRemoteControl.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPortRemoteControl.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPortRemoteControl.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortRemoteControl.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortRemoteControl.PT_TxtFormatPrecision = 0
        Me.txtPortRemoteControl.PT_TxtIncStepsBig = 0.0R
        Me.txtPortRemoteControl.PT_TxtIncStepsLittle = 0.0R
        Me.txtPortRemoteControl.PT_TxtMaxValue = 65535.0R
        Me.txtPortRemoteControl.PT_TxtMinValue = 1.0R
        Me.txtPortRemoteControl.PT_TxtPrecision = 0
        Me.txtPortRemoteControl.PT_TxtReadOnly = False
        Me.txtPortRemoteControl.PT_TxtUnitsText = ""
        Me.txtPortRemoteControl.PT_TxtValue = 4040.0R
        Me.txtPortRemoteControl.Size = New System.Drawing.Size(60, 28)
        Me.txtPortRemoteControl.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 24)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Port remote control"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPortNumber
        '
        Me.txtPortNumber.BackColor = System.Drawing.SystemColors.Control
        Me.txtPortNumber.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortNumber.Location = New System.Drawing.Point(170, 99)
        Me.txtPortNumber.Name = "txtPortNumber"
        Me.txtPortNumber.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPortNumber.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPortNumber.PT_CtrlBlinkTime = 300
        Me.txtPortNumber.PT_CtrlEnableBlink = False
        Me.txtPortNumber.PT_CtrlFocusType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtPortNumber.PT_CtrlHasFocus = False
        Me.txtPortNumber.PT_CtrlType = CType(0, Ext_Controls.Ext_Textbox.CTRL_TYPE)
        Me.txtPortNumber.PT_Multiplier = 1.0R
        Me.txtPortNumber.PT_ShowBackground = True
        Me.txtPortNumber.PT_ShowBtnCopy = False
        Me.txtPortNumber.PT_SourceValue = 1.0R
        Me.txtPortNumber.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPortNumber.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtPortNumber.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPortNumber.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPortNumber.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortNumber.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortNumber.PT_TxtFormatPrecision = 0
        Me.txtPortNumber.PT_TxtIncStepsBig = 0.0R
        Me.txtPortNumber.PT_TxtIncStepsLittle = 0.0R
        Me.txtPortNumber.PT_TxtMaxValue = 65535.0R
        Me.txtPortNumber.PT_TxtMinValue = 1.0R
        Me.txtPortNumber.PT_TxtPrecision = 0
        Me.txtPortNumber.PT_TxtReadOnly = False
        Me.txtPortNumber.PT_TxtUnitsText = ""
        Me.txtPortNumber.PT_TxtValue = 21.0R
        Me.txtPortNumber.Size = New System.Drawing.Size(60, 28)
        Me.txtPortNumber.TabIndex = 1
        '
        'lblPortNumber
        '
        Me.lblPortNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblPortNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortNumber.Location = New System.Drawing.Point(9, 99)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(140, 24)
        Me.lblPortNumber.TabIndex = 22
        Me.lblPortNumber.Text = "Port number"
        Me.lblPortNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIPAddress
        '
        Me.lblIPAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblIPAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIPAddress.Location = New System.Drawing.Point(9, 69)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(140, 24)
        Me.lblIPAddress.TabIndex = 21
        Me.lblIPAddress.Text = "IP Address"
        Me.lblIPAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(170, 69)
        Me.txtIPAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtIPAddress.MaxLength = 15
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(191, 23)
        Me.txtIPAddress.TabIndex = 0
        '
        'tbpGeneral
        '
        Me.tbpGeneral.Controls.Add(Me.cmbBUX)
        Me.tbpGeneral.Controls.Add(Me.lblBUX)
        Me.tbpGeneral.Controls.Add(Me.cmbDIAG_V_Voltage)
        Me.tbpGeneral.Controls.Add(Me.lblDIAG_V_Voltage)
        Me.tbpGeneral.Controls.Add(Me.cmbLineFrequency)
        Me.tbpGeneral.Controls.Add(Me.lblLineFrequency)
        Me.tbpGeneral.Controls.Add(Me.cmbPFValue)
        Me.tbpGeneral.Controls.Add(Me.lblPFValue)
        Me.tbpGeneral.Controls.Add(Me.cmbPFNaming)
        Me.tbpGeneral.Controls.Add(Me.lblPFNaming)
        Me.tbpGeneral.Controls.Add(Me.cmbPhaseNotation)
        Me.tbpGeneral.Controls.Add(Me.lblPhaseNotation)
        Me.tbpGeneral.Controls.Add(Me.chkBUXOption)
        Me.tbpGeneral.Controls.Add(Me.lblBUXOption)
        Me.tbpGeneral.Controls.Add(Me.chkSTCSOption)
        Me.tbpGeneral.Controls.Add(Me.lblSTCSOption)
        Me.tbpGeneral.Controls.Add(Me.chkTDOption)
        Me.tbpGeneral.Controls.Add(Me.cmbSTSModel)
        Me.tbpGeneral.Controls.Add(Me.lblTDOption)
        Me.tbpGeneral.Controls.Add(Me.lblSTSModel)
        Me.tbpGeneral.Location = New System.Drawing.Point(4, 25)
        Me.tbpGeneral.Name = "tbpGeneral"
        Me.tbpGeneral.Size = New System.Drawing.Size(547, 425)
        Me.tbpGeneral.TabIndex = 2
        Me.tbpGeneral.Text = "General settings"
        Me.tbpGeneral.UseVisualStyleBackColor = True
        '
        'cmbBUX
        '
        Me.cmbBUX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBUX.FormattingEnabled = True
        Me.cmbBUX.Location = New System.Drawing.Point(168, 82)
        Me.cmbBUX.Name = "cmbBUX"
        Me.cmbBUX.Size = New System.Drawing.Size(121, 24)
        Me.cmbBUX.TabIndex = 42
        '
        'lblBUX
        '
        Me.lblBUX.BackColor = System.Drawing.Color.Transparent
        Me.lblBUX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBUX.Location = New System.Drawing.Point(9, 82)
        Me.lblBUX.Name = "lblBUX"
        Me.lblBUX.Size = New System.Drawing.Size(140, 24)
        Me.lblBUX.TabIndex = 43
        Me.lblBUX.Text = "BUX"
        Me.lblBUX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDIAG_V_Voltage
        '
        Me.cmbDIAG_V_Voltage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDIAG_V_Voltage.FormattingEnabled = True
        Me.cmbDIAG_V_Voltage.Location = New System.Drawing.Point(168, 47)
        Me.cmbDIAG_V_Voltage.Name = "cmbDIAG_V_Voltage"
        Me.cmbDIAG_V_Voltage.Size = New System.Drawing.Size(121, 24)
        Me.cmbDIAG_V_Voltage.TabIndex = 2
        '
        'lblDIAG_V_Voltage
        '
        Me.lblDIAG_V_Voltage.BackColor = System.Drawing.Color.Transparent
        Me.lblDIAG_V_Voltage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDIAG_V_Voltage.Location = New System.Drawing.Point(9, 47)
        Me.lblDIAG_V_Voltage.Name = "lblDIAG_V_Voltage"
        Me.lblDIAG_V_Voltage.Size = New System.Drawing.Size(140, 24)
        Me.lblDIAG_V_Voltage.TabIndex = 41
        Me.lblDIAG_V_Voltage.Text = "Supply voltage"
        Me.lblDIAG_V_Voltage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbLineFrequency
        '
        Me.cmbLineFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLineFrequency.FormattingEnabled = True
        Me.cmbLineFrequency.Location = New System.Drawing.Point(168, 13)
        Me.cmbLineFrequency.Name = "cmbLineFrequency"
        Me.cmbLineFrequency.Size = New System.Drawing.Size(121, 24)
        Me.cmbLineFrequency.TabIndex = 1
        '
        'lblLineFrequency
        '
        Me.lblLineFrequency.BackColor = System.Drawing.Color.Transparent
        Me.lblLineFrequency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLineFrequency.Location = New System.Drawing.Point(9, 13)
        Me.lblLineFrequency.Name = "lblLineFrequency"
        Me.lblLineFrequency.Size = New System.Drawing.Size(140, 24)
        Me.lblLineFrequency.TabIndex = 39
        Me.lblLineFrequency.Text = "Line frequency"
        Me.lblLineFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPFValue
        '
        Me.cmbPFValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPFValue.FormattingEnabled = True
        Me.cmbPFValue.Location = New System.Drawing.Point(168, 285)
        Me.cmbPFValue.Name = "cmbPFValue"
        Me.cmbPFValue.Size = New System.Drawing.Size(121, 24)
        Me.cmbPFValue.TabIndex = 8
        '
        'lblPFValue
        '
        Me.lblPFValue.BackColor = System.Drawing.Color.Transparent
        Me.lblPFValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPFValue.Location = New System.Drawing.Point(9, 285)
        Me.lblPFValue.Name = "lblPFValue"
        Me.lblPFValue.Size = New System.Drawing.Size(140, 24)
        Me.lblPFValue.TabIndex = 37
        Me.lblPFValue.Text = "PF Value"
        Me.lblPFValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPFNaming
        '
        Me.cmbPFNaming.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPFNaming.FormattingEnabled = True
        Me.cmbPFNaming.Location = New System.Drawing.Point(168, 251)
        Me.cmbPFNaming.Name = "cmbPFNaming"
        Me.cmbPFNaming.Size = New System.Drawing.Size(121, 24)
        Me.cmbPFNaming.TabIndex = 7
        '
        'lblPFNaming
        '
        Me.lblPFNaming.BackColor = System.Drawing.Color.Transparent
        Me.lblPFNaming.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPFNaming.Location = New System.Drawing.Point(9, 251)
        Me.lblPFNaming.Name = "lblPFNaming"
        Me.lblPFNaming.Size = New System.Drawing.Size(140, 24)
        Me.lblPFNaming.TabIndex = 35
        Me.lblPFNaming.Text = "PF Naming"
        Me.lblPFNaming.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPhaseNotation
        '
        Me.cmbPhaseNotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhaseNotation.FormattingEnabled = True
        Me.cmbPhaseNotation.Location = New System.Drawing.Point(168, 217)
        Me.cmbPhaseNotation.Name = "cmbPhaseNotation"
        Me.cmbPhaseNotation.Size = New System.Drawing.Size(121, 24)
        Me.cmbPhaseNotation.TabIndex = 6
        '
        'lblPhaseNotation
        '
        Me.lblPhaseNotation.BackColor = System.Drawing.Color.Transparent
        Me.lblPhaseNotation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhaseNotation.Location = New System.Drawing.Point(9, 217)
        Me.lblPhaseNotation.Name = "lblPhaseNotation"
        Me.lblPhaseNotation.Size = New System.Drawing.Size(140, 24)
        Me.lblPhaseNotation.TabIndex = 33
        Me.lblPhaseNotation.Text = "Phase notation"
        Me.lblPhaseNotation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBUXOption
        '
        Me.chkBUXOption.AutoSize = True
        Me.chkBUXOption.Location = New System.Drawing.Point(168, 188)
        Me.chkBUXOption.Name = "chkBUXOption"
        Me.chkBUXOption.Size = New System.Drawing.Size(15, 14)
        Me.chkBUXOption.TabIndex = 5
        Me.chkBUXOption.UseVisualStyleBackColor = True
        Me.chkBUXOption.Visible = False
        '
        'lblBUXOption
        '
        Me.lblBUXOption.BackColor = System.Drawing.Color.Transparent
        Me.lblBUXOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBUXOption.Location = New System.Drawing.Point(9, 183)
        Me.lblBUXOption.Name = "lblBUXOption"
        Me.lblBUXOption.Size = New System.Drawing.Size(140, 24)
        Me.lblBUXOption.TabIndex = 31
        Me.lblBUXOption.Text = "BUX"
        Me.lblBUXOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBUXOption.Visible = False
        '
        'chkSTCSOption
        '
        Me.chkSTCSOption.AutoSize = True
        Me.chkSTCSOption.Location = New System.Drawing.Point(168, 154)
        Me.chkSTCSOption.Name = "chkSTCSOption"
        Me.chkSTCSOption.Size = New System.Drawing.Size(15, 14)
        Me.chkSTCSOption.TabIndex = 4
        Me.chkSTCSOption.UseVisualStyleBackColor = True
        Me.chkSTCSOption.Visible = False
        '
        'lblSTCSOption
        '
        Me.lblSTCSOption.BackColor = System.Drawing.Color.Transparent
        Me.lblSTCSOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTCSOption.Location = New System.Drawing.Point(9, 149)
        Me.lblSTCSOption.Name = "lblSTCSOption"
        Me.lblSTCSOption.Size = New System.Drawing.Size(140, 24)
        Me.lblSTCSOption.TabIndex = 29
        Me.lblSTCSOption.Text = "STCS"
        Me.lblSTCSOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSTCSOption.Visible = False
        '
        'chkTDOption
        '
        Me.chkTDOption.AutoSize = True
        Me.chkTDOption.Location = New System.Drawing.Point(168, 120)
        Me.chkTDOption.Name = "chkTDOption"
        Me.chkTDOption.Size = New System.Drawing.Size(15, 14)
        Me.chkTDOption.TabIndex = 3
        Me.chkTDOption.UseVisualStyleBackColor = True
        Me.chkTDOption.Visible = False
        '
        'cmbSTSModel
        '
        Me.cmbSTSModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTSModel.FormattingEnabled = True
        Me.cmbSTSModel.Location = New System.Drawing.Point(168, 383)
        Me.cmbSTSModel.Name = "cmbSTSModel"
        Me.cmbSTSModel.Size = New System.Drawing.Size(121, 24)
        Me.cmbSTSModel.TabIndex = 0
        Me.cmbSTSModel.Visible = False
        '
        'lblTDOption
        '
        Me.lblTDOption.BackColor = System.Drawing.Color.Transparent
        Me.lblTDOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTDOption.Location = New System.Drawing.Point(9, 115)
        Me.lblTDOption.Name = "lblTDOption"
        Me.lblTDOption.Size = New System.Drawing.Size(140, 24)
        Me.lblTDOption.TabIndex = 26
        Me.lblTDOption.Text = "TD 5000"
        Me.lblTDOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTDOption.Visible = False
        '
        'lblSTSModel
        '
        Me.lblSTSModel.BackColor = System.Drawing.Color.Transparent
        Me.lblSTSModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSTSModel.Location = New System.Drawing.Point(9, 383)
        Me.lblSTSModel.Name = "lblSTSModel"
        Me.lblSTSModel.Size = New System.Drawing.Size(140, 24)
        Me.lblSTSModel.TabIndex = 25
        Me.lblSTSModel.Text = "Instrument model"
        Me.lblSTSModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSTSModel.Visible = False
        '
        'tbcSettings
        '
        Me.tbcSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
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
        Me.tbcSettings.Animation = Animation1
        Me.tbcSettings.Controls.Add(Me.tbpGeneral)
        Me.tbcSettings.Controls.Add(Me.tbpAdvSettings)
        Me.tbcSettings.Controls.Add(Me.tbpLicenses)
        Me.tbcSettings.Location = New System.Drawing.Point(8, 8)
        Me.tbcSettings.Name = "tbcSettings"
        Me.tbcSettings.SelectedIndex = 0
        Me.tbcSettings.Size = New System.Drawing.Size(555, 454)
        Me.tbcSettings.TabIndex = 0
        '
        'FrmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(575, 506)
        Me.Controls.Add(Me.tbcSettings)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Program settings"
        Me.tbpLicenses.ResumeLayout(False)
        Me.tbpLicenses.PerformLayout()
        CType(Me.dgvLicenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAdvSettings.ResumeLayout(False)
        Me.tbpAdvSettings.PerformLayout()
        Me.tbpGeneral.ResumeLayout(False)
        Me.tbpGeneral.PerformLayout()
        Me.tbcSettings.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tbpLicenses As System.Windows.Forms.TabPage
    Friend WithEvents btnImportLicenses As System.Windows.Forms.Button
    Friend WithEvents btnAddLicense As System.Windows.Forms.Button
    Friend WithEvents dgvLicenses As System.Windows.Forms.DataGridView
    Friend WithEvents txtLicenseNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtSN As System.Windows.Forms.TextBox
    Friend WithEvents lblLicenseNumber As System.Windows.Forms.Label
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents tbpAdvSettings As System.Windows.Forms.TabPage
    Friend WithEvents txtPortRemoteControl As Ext_Controls.Ext_Textbox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPortNumber As Ext_Controls.Ext_Textbox
    Private WithEvents lblPortNumber As System.Windows.Forms.Label
    Private WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents cmbDIAG_V_Voltage As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblDIAG_V_Voltage As System.Windows.Forms.Label
    Friend WithEvents cmbLineFrequency As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblLineFrequency As System.Windows.Forms.Label
    Friend WithEvents cmbPFValue As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblPFValue As System.Windows.Forms.Label
    Friend WithEvents cmbPFNaming As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblPFNaming As System.Windows.Forms.Label
    Friend WithEvents cmbPhaseNotation As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblPhaseNotation As System.Windows.Forms.Label
    Friend WithEvents chkBUXOption As System.Windows.Forms.CheckBox
    Private WithEvents lblBUXOption As System.Windows.Forms.Label
    Friend WithEvents chkSTCSOption As System.Windows.Forms.CheckBox
    Private WithEvents lblSTCSOption As System.Windows.Forms.Label
    Friend WithEvents chkTDOption As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSTSModel As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblTDOption As System.Windows.Forms.Label
    Private WithEvents lblSTSModel As System.Windows.Forms.Label
    Friend WithEvents tbcSettings As DPFormLibraryNS.TabControlEx
    Friend WithEvents colSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBaseLicense As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colPTLicense As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colLicenseNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbBUX As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblBUX As System.Windows.Forms.Label
    Friend WithEvents cmbInstrumentType As DPFormLibraryNS.FlatComboBox
    Private WithEvents lblInstrumentType As System.Windows.Forms.Label
End Class
