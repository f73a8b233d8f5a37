<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCBHeader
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
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCBHeader))
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblPhase = New System.Windows.Forms.Label
        Me.cmbPhase = New DPFormLibraryNS.FlatComboBox
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.txtOperator = New System.Windows.Forms.TextBox
        Me.lblSerialNumber = New System.Windows.Forms.Label
        Me.lblOperator = New System.Windows.Forms.Label
        Me.txtManufacturer = New System.Windows.Forms.TextBox
        Me.txtModel = New System.Windows.Forms.TextBox
        Me.lblManufacturer = New System.Windows.Forms.Label
        Me.lblModel = New System.Windows.Forms.Label
        Me.txtSubstation = New System.Windows.Forms.TextBox
        Me.txtFeeder = New System.Windows.Forms.TextBox
        Me.lblSubstation = New System.Windows.Forms.Label
        Me.lblFeeder = New System.Windows.Forms.Label
        Me.txtTolerancesDF = New Ext_Controls.Ext_Textbox
        Me.txtTolerancesCap = New Ext_Controls.Ext_Textbox
        Me.txtTolerancesRes = New Ext_Controls.Ext_Textbox
        Me.lblTolerancesDF = New System.Windows.Forms.Label
        Me.lblTolerancesCap = New System.Windows.Forms.Label
        Me.lblTolerancesRes = New System.Windows.Forms.Label
        Me.chkTolerancesDF = New System.Windows.Forms.CheckBox
        Me.chkTolerancesCap = New System.Windows.Forms.CheckBox
        Me.chkTolerancesRes = New System.Windows.Forms.CheckBox
        Me.chkTolerancesAll = New System.Windows.Forms.CheckBox
        Me.tbcCBHeader = New DPFormLibraryNS.TabControlEx
        Me.tbpgDescription = New System.Windows.Forms.TabPage
        Me.tbpgTdNominalValues = New System.Windows.Forms.TabPage
        Me.lblTdnB = New System.Windows.Forms.Label
        Me.lblCnB = New System.Windows.Forms.Label
        Me.lblTdnA = New System.Windows.Forms.Label
        Me.lblCnA = New System.Windows.Forms.Label
        Me.txtTdnB = New Ext_Controls.Ext_Textbox
        Me.txtCnB = New Ext_Controls.Ext_Textbox
        Me.txtTdnA = New Ext_Controls.Ext_Textbox
        Me.txtCnA = New Ext_Controls.Ext_Textbox
        Me.tbpgTolerances = New System.Windows.Forms.TabPage
        Me.PnlAllTolerances = New System.Windows.Forms.Panel
        Me.PnlTolerancesTd = New System.Windows.Forms.Panel
        Me.tbcCBHeader.SuspendLayout()
        Me.tbpgDescription.SuspendLayout()
        Me.tbpgTdNominalValues.SuspendLayout()
        Me.tbpgTolerances.SuspendLayout()
        Me.PnlAllTolerances.SuspendLayout()
        Me.PnlTolerancesTd.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(170, 129)
        Me.txtLocation.MaxLength = 50
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(516, 22)
        Me.txtLocation.TabIndex = 4
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(19, 129)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(53, 14)
        Me.lblLocation.TabIndex = 14
        Me.lblLocation.Text = "Location"
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Location = New System.Drawing.Point(19, 95)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(39, 14)
        Me.lblPhase.TabIndex = 13
        Me.lblPhase.Text = "Phase"
        '
        'cmbPhase
        '
        Me.cmbPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhase.FormattingEnabled = True
        Me.cmbPhase.Location = New System.Drawing.Point(170, 95)
        Me.cmbPhase.Name = "cmbPhase"
        Me.cmbPhase.Size = New System.Drawing.Size(139, 22)
        Me.cmbPhase.TabIndex = 3
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(170, 259)
        Me.txtSerialNumber.MaxLength = 50
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(516, 22)
        Me.txtSerialNumber.TabIndex = 7
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(170, 161)
        Me.txtOperator.MaxLength = 50
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(516, 22)
        Me.txtOperator.TabIndex = 8
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(19, 262)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(81, 14)
        Me.lblSerialNumber.TabIndex = 8
        Me.lblSerialNumber.Text = "Serial number"
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Location = New System.Drawing.Point(19, 161)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(56, 14)
        Me.lblOperator.TabIndex = 10
        Me.lblOperator.Text = "Operator"
        '
        'txtManufacturer
        '
        Me.txtManufacturer.Location = New System.Drawing.Point(170, 191)
        Me.txtManufacturer.MaxLength = 50
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.Size = New System.Drawing.Size(516, 22)
        Me.txtManufacturer.TabIndex = 5
        '
        'txtModel
        '
        Me.txtModel.Location = New System.Drawing.Point(170, 224)
        Me.txtModel.MaxLength = 50
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(516, 22)
        Me.txtModel.TabIndex = 6
        '
        'lblManufacturer
        '
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.Location = New System.Drawing.Point(19, 194)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(79, 14)
        Me.lblManufacturer.TabIndex = 4
        Me.lblManufacturer.Text = "Manufacturer"
        '
        'lblModel
        '
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(19, 227)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(39, 14)
        Me.lblModel.TabIndex = 6
        Me.lblModel.Text = "Model"
        '
        'txtSubstation
        '
        Me.txtSubstation.Location = New System.Drawing.Point(170, 26)
        Me.txtSubstation.MaxLength = 50
        Me.txtSubstation.Name = "txtSubstation"
        Me.txtSubstation.Size = New System.Drawing.Size(516, 22)
        Me.txtSubstation.TabIndex = 1
        '
        'txtFeeder
        '
        Me.txtFeeder.Location = New System.Drawing.Point(170, 60)
        Me.txtFeeder.MaxLength = 50
        Me.txtFeeder.Name = "txtFeeder"
        Me.txtFeeder.Size = New System.Drawing.Size(516, 22)
        Me.txtFeeder.TabIndex = 2
        '
        'lblSubstation
        '
        Me.lblSubstation.AutoSize = True
        Me.lblSubstation.Location = New System.Drawing.Point(19, 26)
        Me.lblSubstation.Name = "lblSubstation"
        Me.lblSubstation.Size = New System.Drawing.Size(65, 14)
        Me.lblSubstation.TabIndex = 0
        Me.lblSubstation.Text = "Substation"
        '
        'lblFeeder
        '
        Me.lblFeeder.AutoSize = True
        Me.lblFeeder.Location = New System.Drawing.Point(19, 60)
        Me.lblFeeder.Name = "lblFeeder"
        Me.lblFeeder.Size = New System.Drawing.Size(26, 14)
        Me.lblFeeder.TabIndex = 2
        Me.lblFeeder.Text = "Bay"
        '
        'txtTolerancesDF
        '
        Me.txtTolerancesDF.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesDF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesDF.Location = New System.Drawing.Point(214, 37)
        Me.txtTolerancesDF.Name = "txtTolerancesDF"
        Me.txtTolerancesDF.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesDF.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesDF.PT_CtrlBlinkTime = 300
        Me.txtTolerancesDF.PT_CtrlEnableBlink = False
        Me.txtTolerancesDF.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesDF.PT_CtrlHasFocus = False
        Me.txtTolerancesDF.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesDF.PT_Multiplier = 1.0!
        Me.txtTolerancesDF.PT_ShowBackground = True
        Me.txtTolerancesDF.PT_ShowBtnCopy = False
        Me.txtTolerancesDF.PT_SourceValue = 1.0!
        Me.txtTolerancesDF.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolerancesDF.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolerancesDF.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolerancesDF.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolerancesDF.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesDF.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolerancesDF.PT_TxtFormatPrecision = 1
        Me.txtTolerancesDF.PT_TxtIncStepsBig = 0.0!
        Me.txtTolerancesDF.PT_TxtIncStepsLittle = 0.0!
        Me.txtTolerancesDF.PT_TxtMaxValue = 999999.0!
        Me.txtTolerancesDF.PT_TxtMinValue = 1.0!
        Me.txtTolerancesDF.PT_TxtPrecision = 0
        Me.txtTolerancesDF.PT_TxtReadOnly = False
        Me.txtTolerancesDF.PT_TxtUnitsText = "x"
        Me.txtTolerancesDF.PT_TxtValue = 1.0!
        Me.txtTolerancesDF.Size = New System.Drawing.Size(140, 28)
        Me.txtTolerancesDF.TabIndex = 26
        '
        'txtTolerancesCap
        '
        Me.txtTolerancesCap.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesCap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesCap.Location = New System.Drawing.Point(214, 3)
        Me.txtTolerancesCap.Name = "txtTolerancesCap"
        Me.txtTolerancesCap.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesCap.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesCap.PT_CtrlBlinkTime = 300
        Me.txtTolerancesCap.PT_CtrlEnableBlink = False
        Me.txtTolerancesCap.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesCap.PT_CtrlHasFocus = False
        Me.txtTolerancesCap.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesCap.PT_Multiplier = 1.0!
        Me.txtTolerancesCap.PT_ShowBackground = True
        Me.txtTolerancesCap.PT_ShowBtnCopy = False
        Me.txtTolerancesCap.PT_SourceValue = 0.0!
        Me.txtTolerancesCap.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolerancesCap.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolerancesCap.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolerancesCap.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolerancesCap.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesCap.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolerancesCap.PT_TxtFormatPrecision = 3
        Me.txtTolerancesCap.PT_TxtIncStepsBig = 0.0!
        Me.txtTolerancesCap.PT_TxtIncStepsLittle = 0.0!
        Me.txtTolerancesCap.PT_TxtMaxValue = 999999.0!
        Me.txtTolerancesCap.PT_TxtMinValue = 0.0!
        Me.txtTolerancesCap.PT_TxtPrecision = 3
        Me.txtTolerancesCap.PT_TxtReadOnly = False
        Me.txtTolerancesCap.PT_TxtUnitsText = "%"
        Me.txtTolerancesCap.PT_TxtValue = 50.0!
        Me.txtTolerancesCap.Size = New System.Drawing.Size(140, 28)
        Me.txtTolerancesCap.TabIndex = 25
        '
        'txtTolerancesRes
        '
        Me.txtTolerancesRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesRes.Location = New System.Drawing.Point(214, 12)
        Me.txtTolerancesRes.Name = "txtTolerancesRes"
        Me.txtTolerancesRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesRes.PT_CtrlBlinkTime = 300
        Me.txtTolerancesRes.PT_CtrlEnableBlink = False
        Me.txtTolerancesRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesRes.PT_CtrlHasFocus = False
        Me.txtTolerancesRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesRes.PT_Multiplier = 1.0!
        Me.txtTolerancesRes.PT_ShowBackground = True
        Me.txtTolerancesRes.PT_ShowBtnCopy = False
        Me.txtTolerancesRes.PT_SourceValue = 0.0!
        Me.txtTolerancesRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolerancesRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolerancesRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolerancesRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolerancesRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolerancesRes.PT_TxtFormatPrecision = 2
        Me.txtTolerancesRes.PT_TxtIncStepsBig = 0.0!
        Me.txtTolerancesRes.PT_TxtIncStepsLittle = 0.0!
        Me.txtTolerancesRes.PT_TxtMaxValue = 999999.0!
        Me.txtTolerancesRes.PT_TxtMinValue = 0.0!
        Me.txtTolerancesRes.PT_TxtPrecision = 2
        Me.txtTolerancesRes.PT_TxtReadOnly = False
        Me.txtTolerancesRes.PT_TxtUnitsText = "%"
        Me.txtTolerancesRes.PT_TxtValue = 1.0!
        Me.txtTolerancesRes.Size = New System.Drawing.Size(140, 28)
        Me.txtTolerancesRes.TabIndex = 24
        '
        'lblTolerancesDF
        '
        Me.lblTolerancesDF.AutoSize = True
        Me.lblTolerancesDF.Location = New System.Drawing.Point(177, 42)
        Me.lblTolerancesDF.Name = "lblTolerancesDF"
        Me.lblTolerancesDF.Size = New System.Drawing.Size(16, 14)
        Me.lblTolerancesDF.TabIndex = 22
        Me.lblTolerancesDF.Text = "<"
        '
        'lblTolerancesCap
        '
        Me.lblTolerancesCap.AutoSize = True
        Me.lblTolerancesCap.Location = New System.Drawing.Point(177, 7)
        Me.lblTolerancesCap.Name = "lblTolerancesCap"
        Me.lblTolerancesCap.Size = New System.Drawing.Size(15, 14)
        Me.lblTolerancesCap.TabIndex = 21
        Me.lblTolerancesCap.Text = "±"
        '
        'lblTolerancesRes
        '
        Me.lblTolerancesRes.AutoSize = True
        Me.lblTolerancesRes.Location = New System.Drawing.Point(177, 17)
        Me.lblTolerancesRes.Name = "lblTolerancesRes"
        Me.lblTolerancesRes.Size = New System.Drawing.Size(15, 14)
        Me.lblTolerancesRes.TabIndex = 20
        Me.lblTolerancesRes.Text = "±"
        '
        'chkTolerancesDF
        '
        Me.chkTolerancesDF.AutoSize = True
        Me.chkTolerancesDF.Location = New System.Drawing.Point(14, 42)
        Me.chkTolerancesDF.Name = "chkTolerancesDF"
        Me.chkTolerancesDF.Size = New System.Drawing.Size(83, 18)
        Me.chkTolerancesDF.TabIndex = 5
        Me.chkTolerancesDF.Text = "DF (tan δ)"
        Me.chkTolerancesDF.UseVisualStyleBackColor = True
        '
        'chkTolerancesCap
        '
        Me.chkTolerancesCap.AutoSize = True
        Me.chkTolerancesCap.Location = New System.Drawing.Point(14, 7)
        Me.chkTolerancesCap.Name = "chkTolerancesCap"
        Me.chkTolerancesCap.Size = New System.Drawing.Size(91, 18)
        Me.chkTolerancesCap.TabIndex = 3
        Me.chkTolerancesCap.Text = "Capacitance"
        Me.chkTolerancesCap.UseVisualStyleBackColor = True
        '
        'chkTolerancesRes
        '
        Me.chkTolerancesRes.AutoSize = True
        Me.chkTolerancesRes.Location = New System.Drawing.Point(14, 17)
        Me.chkTolerancesRes.Name = "chkTolerancesRes"
        Me.chkTolerancesRes.Size = New System.Drawing.Size(83, 18)
        Me.chkTolerancesRes.TabIndex = 1
        Me.chkTolerancesRes.Text = "Resistance"
        Me.chkTolerancesRes.UseVisualStyleBackColor = True
        '
        'chkTolerancesAll
        '
        Me.chkTolerancesAll.AutoSize = True
        Me.chkTolerancesAll.Location = New System.Drawing.Point(19, 26)
        Me.chkTolerancesAll.Name = "chkTolerancesAll"
        Me.chkTolerancesAll.Size = New System.Drawing.Size(98, 18)
        Me.chkTolerancesAll.TabIndex = 0
        Me.chkTolerancesAll.Text = "All tolerances"
        Me.chkTolerancesAll.UseVisualStyleBackColor = True
        '
        'tbcCBHeader
        '
        Me.tbcCBHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation1.AnimateOnlyDifferences = False
        Animation1.BlindCoeff = CType(resources.GetObject("Animation1.BlindCoeff"), System.Drawing.PointF)
        Animation1.LeafCoeff = 0.0!
        Animation1.MaxTime = 1.0!
        Animation1.MinTime = 0.0!
        Animation1.MosaicCoeff = CType(resources.GetObject("Animation1.MosaicCoeff"), System.Drawing.PointF)
        Animation1.MosaicShift = CType(resources.GetObject("Animation1.MosaicShift"), System.Drawing.PointF)
        Animation1.MosaicSize = 0
        Animation1.Padding = New System.Windows.Forms.Padding(0)
        Animation1.RotateCoeff = 0.0!
        Animation1.RotateLimit = 0.0!
        Animation1.ScaleCoeff = CType(resources.GetObject("Animation1.ScaleCoeff"), System.Drawing.PointF)
        Animation1.SlideCoeff = CType(resources.GetObject("Animation1.SlideCoeff"), System.Drawing.PointF)
        Animation1.TimeCoeff = 1.0!
        Animation1.TransparencyCoeff = 0.0!
        Me.tbcCBHeader.Animation = Animation1
        Me.tbcCBHeader.Controls.Add(Me.tbpgDescription)
        Me.tbcCBHeader.Controls.Add(Me.tbpgTdNominalValues)
        Me.tbcCBHeader.Controls.Add(Me.tbpgTolerances)
        Me.tbcCBHeader.Location = New System.Drawing.Point(9, 9)
        Me.tbcCBHeader.Name = "tbcCBHeader"
        Me.tbcCBHeader.SelectedIndex = 0
        Me.tbcCBHeader.Size = New System.Drawing.Size(709, 363)
        Me.tbcCBHeader.TabIndex = 2
        '
        'tbpgDescription
        '
        Me.tbpgDescription.AutoScroll = True
        Me.tbpgDescription.Controls.Add(Me.txtLocation)
        Me.tbpgDescription.Controls.Add(Me.txtSubstation)
        Me.tbpgDescription.Controls.Add(Me.lblLocation)
        Me.tbpgDescription.Controls.Add(Me.lblFeeder)
        Me.tbpgDescription.Controls.Add(Me.lblPhase)
        Me.tbpgDescription.Controls.Add(Me.lblSubstation)
        Me.tbpgDescription.Controls.Add(Me.cmbPhase)
        Me.tbpgDescription.Controls.Add(Me.txtFeeder)
        Me.tbpgDescription.Controls.Add(Me.txtSerialNumber)
        Me.tbpgDescription.Controls.Add(Me.lblModel)
        Me.tbpgDescription.Controls.Add(Me.txtOperator)
        Me.tbpgDescription.Controls.Add(Me.lblManufacturer)
        Me.tbpgDescription.Controls.Add(Me.lblSerialNumber)
        Me.tbpgDescription.Controls.Add(Me.txtModel)
        Me.tbpgDescription.Controls.Add(Me.lblOperator)
        Me.tbpgDescription.Controls.Add(Me.txtManufacturer)
        Me.tbpgDescription.Location = New System.Drawing.Point(4, 23)
        Me.tbpgDescription.Name = "tbpgDescription"
        Me.tbpgDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgDescription.Size = New System.Drawing.Size(701, 336)
        Me.tbpgDescription.TabIndex = 0
        Me.tbpgDescription.Text = "Description"
        Me.tbpgDescription.UseVisualStyleBackColor = True
        '
        'tbpgTdNominalValues
        '
        Me.tbpgTdNominalValues.AutoScroll = True
        Me.tbpgTdNominalValues.Controls.Add(Me.lblTdnB)
        Me.tbpgTdNominalValues.Controls.Add(Me.lblCnB)
        Me.tbpgTdNominalValues.Controls.Add(Me.lblTdnA)
        Me.tbpgTdNominalValues.Controls.Add(Me.lblCnA)
        Me.tbpgTdNominalValues.Controls.Add(Me.txtTdnB)
        Me.tbpgTdNominalValues.Controls.Add(Me.txtCnB)
        Me.tbpgTdNominalValues.Controls.Add(Me.txtTdnA)
        Me.tbpgTdNominalValues.Controls.Add(Me.txtCnA)
        Me.tbpgTdNominalValues.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTdNominalValues.Name = "tbpgTdNominalValues"
        Me.tbpgTdNominalValues.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTdNominalValues.Size = New System.Drawing.Size(701, 336)
        Me.tbpgTdNominalValues.TabIndex = 2
        Me.tbpgTdNominalValues.Text = " Tδ Nominal Values"
        Me.tbpgTdNominalValues.UseVisualStyleBackColor = True
        '
        'lblTdnB
        '
        Me.lblTdnB.AutoSize = True
        Me.lblTdnB.Location = New System.Drawing.Point(19, 152)
        Me.lblTdnB.Name = "lblTdnB"
        Me.lblTdnB.Size = New System.Drawing.Size(44, 14)
        Me.lblTdnB.TabIndex = 35
        Me.lblTdnB.Text = "T δ Bn"
        '
        'lblCnB
        '
        Me.lblCnB.AutoSize = True
        Me.lblCnB.Location = New System.Drawing.Point(19, 118)
        Me.lblCnB.Name = "lblCnB"
        Me.lblCnB.Size = New System.Drawing.Size(28, 14)
        Me.lblCnB.TabIndex = 34
        Me.lblCnB.Text = "CBn"
        '
        'lblTdnA
        '
        Me.lblTdnA.AutoSize = True
        Me.lblTdnA.Location = New System.Drawing.Point(19, 60)
        Me.lblTdnA.Name = "lblTdnA"
        Me.lblTdnA.Size = New System.Drawing.Size(45, 14)
        Me.lblTdnA.TabIndex = 33
        Me.lblTdnA.Text = "T δ An"
        '
        'lblCnA
        '
        Me.lblCnA.AutoSize = True
        Me.lblCnA.Location = New System.Drawing.Point(19, 26)
        Me.lblCnA.Name = "lblCnA"
        Me.lblCnA.Size = New System.Drawing.Size(29, 14)
        Me.lblCnA.TabIndex = 32
        Me.lblCnA.Text = "CAn"
        '
        'txtTdnB
        '
        Me.txtTdnB.BackColor = System.Drawing.SystemColors.Control
        Me.txtTdnB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTdnB.Location = New System.Drawing.Point(170, 152)
        Me.txtTdnB.Name = "txtTdnB"
        Me.txtTdnB.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTdnB.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTdnB.PT_CtrlBlinkTime = 300
        Me.txtTdnB.PT_CtrlEnableBlink = False
        Me.txtTdnB.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTdnB.PT_CtrlHasFocus = False
        Me.txtTdnB.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTdnB.PT_Multiplier = 1.0!
        Me.txtTdnB.PT_ShowBackground = True
        Me.txtTdnB.PT_ShowBtnCopy = False
        Me.txtTdnB.PT_SourceValue = 1.0!
        Me.txtTdnB.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTdnB.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTdnB.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTdnB.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTdnB.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTdnB.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTdnB.PT_TxtFormatPrecision = 3
        Me.txtTdnB.PT_TxtIncStepsBig = 0.0!
        Me.txtTdnB.PT_TxtIncStepsLittle = 0.0!
        Me.txtTdnB.PT_TxtMaxValue = 999999.0!
        Me.txtTdnB.PT_TxtMinValue = 1.0!
        Me.txtTdnB.PT_TxtPrecision = 3
        Me.txtTdnB.PT_TxtReadOnly = False
        Me.txtTdnB.PT_TxtUnitsText = "%"
        Me.txtTdnB.PT_TxtValue = 30.0!
        Me.txtTdnB.Size = New System.Drawing.Size(140, 28)
        Me.txtTdnB.TabIndex = 31
        '
        'txtCnB
        '
        Me.txtCnB.BackColor = System.Drawing.SystemColors.Control
        Me.txtCnB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnB.Location = New System.Drawing.Point(170, 118)
        Me.txtCnB.Name = "txtCnB"
        Me.txtCnB.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCnB.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCnB.PT_CtrlBlinkTime = 300
        Me.txtCnB.PT_CtrlEnableBlink = False
        Me.txtCnB.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCnB.PT_CtrlHasFocus = False
        Me.txtCnB.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCnB.PT_Multiplier = 1.0!
        Me.txtCnB.PT_ShowBackground = True
        Me.txtCnB.PT_ShowBtnCopy = False
        Me.txtCnB.PT_SourceValue = 1.0!
        Me.txtCnB.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCnB.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCnB.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCnB.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCnB.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnB.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCnB.PT_TxtFormatPrecision = 3
        Me.txtCnB.PT_TxtIncStepsBig = 0.0!
        Me.txtCnB.PT_TxtIncStepsLittle = 0.0!
        Me.txtCnB.PT_TxtMaxValue = 999999.0!
        Me.txtCnB.PT_TxtMinValue = 1.0!
        Me.txtCnB.PT_TxtPrecision = 3
        Me.txtCnB.PT_TxtReadOnly = False
        Me.txtCnB.PT_TxtUnitsText = "F"
        Me.txtCnB.PT_TxtValue = 30.0!
        Me.txtCnB.Size = New System.Drawing.Size(140, 28)
        Me.txtCnB.TabIndex = 30
        '
        'txtTdnA
        '
        Me.txtTdnA.BackColor = System.Drawing.SystemColors.Control
        Me.txtTdnA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTdnA.Location = New System.Drawing.Point(170, 60)
        Me.txtTdnA.Name = "txtTdnA"
        Me.txtTdnA.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTdnA.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTdnA.PT_CtrlBlinkTime = 300
        Me.txtTdnA.PT_CtrlEnableBlink = False
        Me.txtTdnA.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTdnA.PT_CtrlHasFocus = False
        Me.txtTdnA.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTdnA.PT_Multiplier = 1.0!
        Me.txtTdnA.PT_ShowBackground = True
        Me.txtTdnA.PT_ShowBtnCopy = False
        Me.txtTdnA.PT_SourceValue = 0.0!
        Me.txtTdnA.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTdnA.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTdnA.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTdnA.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTdnA.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTdnA.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTdnA.PT_TxtFormatPrecision = 3
        Me.txtTdnA.PT_TxtIncStepsBig = 0.0!
        Me.txtTdnA.PT_TxtIncStepsLittle = 0.0!
        Me.txtTdnA.PT_TxtMaxValue = 999999.0!
        Me.txtTdnA.PT_TxtMinValue = 0.0!
        Me.txtTdnA.PT_TxtPrecision = 3
        Me.txtTdnA.PT_TxtReadOnly = False
        Me.txtTdnA.PT_TxtUnitsText = "%"
        Me.txtTdnA.PT_TxtValue = 50.0!
        Me.txtTdnA.Size = New System.Drawing.Size(140, 28)
        Me.txtTdnA.TabIndex = 29
        '
        'txtCnA
        '
        Me.txtCnA.BackColor = System.Drawing.SystemColors.Control
        Me.txtCnA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnA.Location = New System.Drawing.Point(170, 26)
        Me.txtCnA.Name = "txtCnA"
        Me.txtCnA.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCnA.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCnA.PT_CtrlBlinkTime = 300
        Me.txtCnA.PT_CtrlEnableBlink = False
        Me.txtCnA.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCnA.PT_CtrlHasFocus = False
        Me.txtCnA.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCnA.PT_Multiplier = 1.0!
        Me.txtCnA.PT_ShowBackground = True
        Me.txtCnA.PT_ShowBtnCopy = False
        Me.txtCnA.PT_SourceValue = 0.0!
        Me.txtCnA.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCnA.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCnA.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCnA.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCnA.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnA.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCnA.PT_TxtFormatPrecision = 3
        Me.txtCnA.PT_TxtIncStepsBig = 0.0!
        Me.txtCnA.PT_TxtIncStepsLittle = 0.0!
        Me.txtCnA.PT_TxtMaxValue = 999999.0!
        Me.txtCnA.PT_TxtMinValue = 0.0!
        Me.txtCnA.PT_TxtPrecision = 3
        Me.txtCnA.PT_TxtReadOnly = False
        Me.txtCnA.PT_TxtUnitsText = "F"
        Me.txtCnA.PT_TxtValue = 1.0!
        Me.txtCnA.Size = New System.Drawing.Size(140, 28)
        Me.txtCnA.TabIndex = 28
        '
        'tbpgTolerances
        '
        Me.tbpgTolerances.AutoScroll = True
        Me.tbpgTolerances.Controls.Add(Me.PnlAllTolerances)
        Me.tbpgTolerances.Controls.Add(Me.chkTolerancesAll)
        Me.tbpgTolerances.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTolerances.Name = "tbpgTolerances"
        Me.tbpgTolerances.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTolerances.Size = New System.Drawing.Size(701, 336)
        Me.tbpgTolerances.TabIndex = 1
        Me.tbpgTolerances.Text = " Tolerances"
        Me.tbpgTolerances.UseVisualStyleBackColor = True
        '
        'PnlAllTolerances
        '
        Me.PnlAllTolerances.Controls.Add(Me.txtTolerancesRes)
        Me.PnlAllTolerances.Controls.Add(Me.PnlTolerancesTd)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolerancesRes)
        Me.PnlAllTolerances.Controls.Add(Me.chkTolerancesRes)
        Me.PnlAllTolerances.Location = New System.Drawing.Point(19, 50)
        Me.PnlAllTolerances.Name = "PnlAllTolerances"
        Me.PnlAllTolerances.Size = New System.Drawing.Size(391, 120)
        Me.PnlAllTolerances.TabIndex = 29
        '
        'PnlTolerancesTd
        '
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolerancesCap)
        Me.PnlTolerancesTd.Controls.Add(Me.lblTolerancesCap)
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolerancesDF)
        Me.PnlTolerancesTd.Controls.Add(Me.lblTolerancesDF)
        Me.PnlTolerancesTd.Controls.Add(Me.chkTolerancesDF)
        Me.PnlTolerancesTd.Controls.Add(Me.chkTolerancesCap)
        Me.PnlTolerancesTd.Location = New System.Drawing.Point(0, 46)
        Me.PnlTolerancesTd.Name = "PnlTolerancesTd"
        Me.PnlTolerancesTd.Size = New System.Drawing.Size(364, 68)
        Me.PnlTolerancesTd.TabIndex = 28
        '
        'ucCBHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.tbcCBHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCBHeader"
        Me.Size = New System.Drawing.Size(730, 379)
        Me.tbcCBHeader.ResumeLayout(False)
        Me.tbpgDescription.ResumeLayout(False)
        Me.tbpgDescription.PerformLayout()
        Me.tbpgTdNominalValues.ResumeLayout(False)
        Me.tbpgTdNominalValues.PerformLayout()
        Me.tbpgTolerances.ResumeLayout(False)
        Me.tbpgTolerances.PerformLayout()
        Me.PnlAllTolerances.ResumeLayout(False)
        Me.PnlAllTolerances.PerformLayout()
        Me.PnlTolerancesTd.ResumeLayout(False)
        Me.PnlTolerancesTd.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblPhase As System.Windows.Forms.Label
    Friend WithEvents cmbPhase As DPFormLibraryNS.FlatComboBox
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
    Friend WithEvents chkTolerancesDF As System.Windows.Forms.CheckBox
    Friend WithEvents chkTolerancesCap As System.Windows.Forms.CheckBox
    Friend WithEvents chkTolerancesRes As System.Windows.Forms.CheckBox
    Friend WithEvents chkTolerancesAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolerancesDF As System.Windows.Forms.Label
    Friend WithEvents lblTolerancesCap As System.Windows.Forms.Label
    Friend WithEvents lblTolerancesRes As System.Windows.Forms.Label
    Friend WithEvents txtTolerancesDF As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolerancesCap As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolerancesRes As Ext_Controls.Ext_Textbox
    Friend WithEvents tbcCBHeader As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgDescription As System.Windows.Forms.TabPage
    Friend WithEvents tbpgTolerances As System.Windows.Forms.TabPage
    Friend WithEvents tbpgTdNominalValues As System.Windows.Forms.TabPage
    Friend WithEvents lblCnA As System.Windows.Forms.Label
    Friend WithEvents txtTdnB As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCnB As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTdnA As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCnA As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTdnB As System.Windows.Forms.Label
    Friend WithEvents lblCnB As System.Windows.Forms.Label
    Friend WithEvents lblTdnA As System.Windows.Forms.Label
    Friend WithEvents PnlTolerancesTd As System.Windows.Forms.Panel
    Friend WithEvents PnlAllTolerances As System.Windows.Forms.Panel

End Class
