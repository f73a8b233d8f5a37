<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGGSoilResistivity
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGGSoilResistivity))
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.gboTestPoints = New System.Windows.Forms.GroupBox
        Me.griTestPoints = New System.Windows.Forms.DataGridView
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colExecution = New System.Windows.Forms.DataGridViewImageColumn
        Me.colLocation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDistance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVMeas = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIMeas = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPhase = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvaluated = New System.Windows.Forms.DataGridViewImageColumn
        Me.ctxMenuTable = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxEvaluate = New System.Windows.Forms.ToolStripMenuItem
        Me.gboTestValues = New System.Windows.Forms.GroupBox
        Me.txtFrequency = New Ext_Controls.Ext_Textbox
        Me.txtTestVoltage = New Ext_Controls.Ext_Textbox
        Me.lblTestRange = New System.Windows.Forms.Label
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox
        Me.lblTestFrequency = New System.Windows.Forms.Label
        Me.lblTestVoltage = New System.Windows.Forms.Label
        Me.PnlCTPolarity = New System.Windows.Forms.Panel
        Me.btnHelp = New System.Windows.Forms.Button
        Me.chkAuto = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtResSoilResistivity = New Ext_Controls.Ext_Textbox
        Me.lblSoilResistivity = New System.Windows.Forms.Label
        Me.lblHeader = New System.Windows.Forms.Label
        Me.gboTestPoints.SuspendLayout()
        CType(Me.griTestPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuTable.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.PnlCTPolarity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgExecuted
        '
        Me.imgExecuted.ImageStream = CType(resources.GetObject("imgExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecuted.Images.SetKeyName(0, "CheckBoxOff.png")
        Me.imgExecuted.Images.SetKeyName(1, "CheckBoxDisabled.png")
        Me.imgExecuted.Images.SetKeyName(2, "CheckBoxOn.png")
        Me.imgExecuted.Images.SetKeyName(3, "CheckBoxUndetermined.png")
        '
        'imgEvaluated
        '
        Me.imgEvaluated.ImageStream = CType(resources.GetObject("imgEvaluated.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgEvaluated.TransparentColor = System.Drawing.Color.Transparent
        Me.imgEvaluated.Images.SetKeyName(0, "Thumb_GREY.bmp")
        Me.imgEvaluated.Images.SetKeyName(1, "Thumb_GREEN.bmp")
        Me.imgEvaluated.Images.SetKeyName(2, "Thumb_YELLOW.bmp")
        Me.imgEvaluated.Images.SetKeyName(3, "Thumb_RED.bmp")
        '
        'gboTestPoints
        '
        Me.gboTestPoints.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboTestPoints.Controls.Add(Me.griTestPoints)
        Me.gboTestPoints.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestPoints.Location = New System.Drawing.Point(0, 189)
        Me.gboTestPoints.Name = "gboTestPoints"
        Me.gboTestPoints.Size = New System.Drawing.Size(775, 396)
        Me.gboTestPoints.TabIndex = 1
        Me.gboTestPoints.TabStop = False
        Me.gboTestPoints.Text = " Test points "
        '
        'griTestPoints
        '
        Me.griTestPoints.AllowUserToAddRows = False
        Me.griTestPoints.AllowUserToDeleteRows = False
        Me.griTestPoints.AllowUserToResizeColumns = False
        Me.griTestPoints.AllowUserToResizeRows = False
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestPoints.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle51
        Me.griTestPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTestPoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colExecution, Me.colLocation, Me.colDistance, Me.colVoltage, Me.colVMeas, Me.colIMeas, Me.colPhase, Me.colEvaluated})
        Me.griTestPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griTestPoints.Location = New System.Drawing.Point(3, 18)
        Me.griTestPoints.MultiSelect = False
        Me.griTestPoints.Name = "griTestPoints"
        Me.griTestPoints.ReadOnly = True
        Me.griTestPoints.RowHeadersVisible = False
        Me.griTestPoints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTestPoints.Size = New System.Drawing.Size(769, 375)
        Me.griTestPoints.TabIndex = 0
        '
        'colNumber
        '
        Me.colNumber.DataPropertyName = "colNumber"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colNumber.DefaultCellStyle = DataGridViewCellStyle62
        Me.colNumber.HeaderText = "#"
        Me.colNumber.Name = "colNumber"
        Me.colNumber.ReadOnly = True
        Me.colNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNumber.Width = 40
        '
        'colExecution
        '
        Me.colExecution.DataPropertyName = "colExecution"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle63.NullValue = CType(resources.GetObject("DataGridViewCellStyle3.NullValue"), Object)
        Me.colExecution.DefaultCellStyle = DataGridViewCellStyle63
        Me.colExecution.HeaderText = "Exe"
        Me.colExecution.Name = "colExecution"
        Me.colExecution.ReadOnly = True
        Me.colExecution.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colExecution.Visible = False
        Me.colExecution.Width = 40
        '
        'colLocation
        '
        Me.colLocation.DataPropertyName = "colLocation"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colLocation.DefaultCellStyle = DataGridViewCellStyle64
        Me.colLocation.HeaderText = "Location"
        Me.colLocation.Name = "colLocation"
        Me.colLocation.ReadOnly = True
        Me.colLocation.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colLocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLocation.Width = 250
        '
        'colDistance
        '
        Me.colDistance.DataPropertyName = "colDistance"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.colDistance.DefaultCellStyle = DataGridViewCellStyle65
        Me.colDistance.HeaderText = "d (m)"
        Me.colDistance.Name = "colDistance"
        Me.colDistance.ReadOnly = True
        Me.colDistance.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDistance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDistance.Width = 70
        '
        'colVoltage
        '
        Me.colVoltage.DataPropertyName = "colVoltage"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVoltage.DefaultCellStyle = DataGridViewCellStyle66
        Me.colVoltage.HeaderText = "Vout (V)"
        Me.colVoltage.Name = "colVoltage"
        Me.colVoltage.ReadOnly = True
        Me.colVoltage.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colVoltage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colVoltage.Width = 69
        '
        'colVMeas
        '
        Me.colVMeas.DataPropertyName = "colVMeas"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVMeas.DefaultCellStyle = DataGridViewCellStyle67
        Me.colVMeas.HeaderText = "Vmeas (V)"
        Me.colVMeas.Name = "colVMeas"
        Me.colVMeas.ReadOnly = True
        '
        'colIMeas
        '
        Me.colIMeas.DataPropertyName = "colIMeas"
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIMeas.DefaultCellStyle = DataGridViewCellStyle68
        Me.colIMeas.HeaderText = "Imeas (A)"
        Me.colIMeas.Name = "colIMeas"
        Me.colIMeas.ReadOnly = True
        '
        'colPhase
        '
        Me.colPhase.DataPropertyName = "colPhase"
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPhase.DefaultCellStyle = DataGridViewCellStyle69
        Me.colPhase.HeaderText = "ρ (Ω)"
        Me.colPhase.Name = "colPhase"
        Me.colPhase.ReadOnly = True
        '
        'colEvaluated
        '
        Me.colEvaluated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colEvaluated.DataPropertyName = "colEvaluated"
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle71.NullValue = CType(resources.GetObject("DataGridViewCellStyle10.NullValue"), Object)
        Me.colEvaluated.DefaultCellStyle = DataGridViewCellStyle71
        Me.colEvaluated.HeaderText = "Eval"
        Me.colEvaluated.Name = "colEvaluated"
        Me.colEvaluated.ReadOnly = True
        Me.colEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colEvaluated.Width = 37
        '
        'ctxMenuTable
        '
        Me.ctxMenuTable.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAdd, Me.ctxRemove, Me.ctxClear, Me.ctxEvaluate})
        Me.ctxMenuTable.Name = "ctxMenuTable"
        Me.ctxMenuTable.Size = New System.Drawing.Size(119, 92)
        '
        'ctxAdd
        '
        Me.ctxAdd.Enabled = False
        Me.ctxAdd.Name = "ctxAdd"
        Me.ctxAdd.Size = New System.Drawing.Size(118, 22)
        Me.ctxAdd.Text = "Add"
        Me.ctxAdd.Visible = False
        '
        'ctxRemove
        '
        Me.ctxRemove.Enabled = False
        Me.ctxRemove.Name = "ctxRemove"
        Me.ctxRemove.Size = New System.Drawing.Size(118, 22)
        Me.ctxRemove.Text = "Remove"
        Me.ctxRemove.Visible = False
        '
        'ctxClear
        '
        Me.ctxClear.Enabled = False
        Me.ctxClear.Name = "ctxClear"
        Me.ctxClear.Size = New System.Drawing.Size(118, 22)
        Me.ctxClear.Text = "Clear"
        Me.ctxClear.Visible = False
        '
        'ctxEvaluate
        '
        Me.ctxEvaluate.Name = "ctxEvaluate"
        Me.ctxEvaluate.Size = New System.Drawing.Size(118, 22)
        Me.ctxEvaluate.Text = "Evaluate"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestVoltage)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Controls.Add(Me.lblTestVoltage)
        Me.gboTestValues.Enabled = False
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(337, 60)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(438, 129)
        Me.gboTestValues.TabIndex = 0
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'txtFrequency
        '
        Me.txtFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.Enabled = False
        Me.txtFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.Location = New System.Drawing.Point(292, 95)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.PT_CtrlBlinkTime = 300
        Me.txtFrequency.PT_CtrlEnableBlink = False
        Me.txtFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFrequency.PT_CtrlHasFocus = False
        Me.txtFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFrequency.PT_Multiplier = 1
        Me.txtFrequency.PT_ShowBackground = True
        Me.txtFrequency.PT_ShowBtnCopy = False
        Me.txtFrequency.PT_SourceValue = 15
        Me.txtFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrequency.PT_TxtFormatPrecision = 1
        Me.txtFrequency.PT_TxtIncStepsBig = 0
        Me.txtFrequency.PT_TxtIncStepsLittle = 0
        Me.txtFrequency.PT_TxtMaxValue = 500
        Me.txtFrequency.PT_TxtMinValue = 15
        Me.txtFrequency.PT_TxtPrecision = 1
        Me.txtFrequency.PT_TxtReadOnly = False
        Me.txtFrequency.PT_TxtUnitsText = "Hz"
        Me.txtFrequency.PT_TxtValue = 130
        Me.txtFrequency.Size = New System.Drawing.Size(139, 28)
        Me.txtFrequency.TabIndex = 17
        '
        'txtTestVoltage
        '
        Me.txtTestVoltage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.Enabled = False
        Me.txtTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.Location = New System.Drawing.Point(292, 56)
        Me.txtTestVoltage.Name = "txtTestVoltage"
        Me.txtTestVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestVoltage.PT_CtrlBlinkTime = 300
        Me.txtTestVoltage.PT_CtrlEnableBlink = False
        Me.txtTestVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVoltage.PT_CtrlHasFocus = False
        Me.txtTestVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestVoltage.PT_Multiplier = 1
        Me.txtTestVoltage.PT_ShowBackground = True
        Me.txtTestVoltage.PT_ShowBtnCopy = False
        Me.txtTestVoltage.PT_SourceValue = 0
        Me.txtTestVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestVoltage.PT_TxtFormatPrecision = 1
        Me.txtTestVoltage.PT_TxtIncStepsBig = 1
        Me.txtTestVoltage.PT_TxtIncStepsLittle = 0.1
        Me.txtTestVoltage.PT_TxtMaxValue = 800
        Me.txtTestVoltage.PT_TxtMinValue = 0
        Me.txtTestVoltage.PT_TxtPrecision = 1
        Me.txtTestVoltage.PT_TxtReadOnly = False
        Me.txtTestVoltage.PT_TxtUnitsText = "V"
        Me.txtTestVoltage.PT_TxtValue = 60
        Me.txtTestVoltage.Size = New System.Drawing.Size(139, 28)
        Me.txtTestVoltage.TabIndex = 16
        '
        'lblTestRange
        '
        Me.lblTestRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(66, 26)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(82, 14)
        Me.lblTestRange.TabIndex = 13
        Me.lblTestRange.Text = "Output range"
        '
        'cmbTestRange
        '
        Me.cmbTestRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Enabled = False
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(292, 19)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(139, 22)
        Me.cmbTestRange.TabIndex = 0
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(66, 98)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(93, 14)
        Me.lblTestFrequency.TabIndex = 4
        Me.lblTestFrequency.Text = "Test Frequency"
        '
        'lblTestVoltage
        '
        Me.lblTestVoltage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTestVoltage.AutoSize = True
        Me.lblTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestVoltage.Location = New System.Drawing.Point(66, 64)
        Me.lblTestVoltage.Name = "lblTestVoltage"
        Me.lblTestVoltage.Size = New System.Drawing.Size(78, 14)
        Me.lblTestVoltage.TabIndex = 0
        Me.lblTestVoltage.Text = "Test Voltage"
        '
        'PnlCTPolarity
        '
        Me.PnlCTPolarity.AutoScroll = True
        Me.PnlCTPolarity.Controls.Add(Me.btnHelp)
        Me.PnlCTPolarity.Controls.Add(Me.chkAuto)
        Me.PnlCTPolarity.Controls.Add(Me.GroupBox1)
        Me.PnlCTPolarity.Controls.Add(Me.gboTestValues)
        Me.PnlCTPolarity.Controls.Add(Me.gboTestPoints)
        Me.PnlCTPolarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlCTPolarity.Location = New System.Drawing.Point(0, 0)
        Me.PnlCTPolarity.Name = "PnlCTPolarity"
        Me.PnlCTPolarity.Size = New System.Drawing.Size(775, 585)
        Me.PnlCTPolarity.TabIndex = 22
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 25)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 44
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Enabled = False
        Me.chkAuto.Location = New System.Drawing.Point(313, 31)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 41
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.txtResSoilResistivity)
        Me.GroupBox1.Controls.Add(Me.lblSoilResistivity)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(338, 129)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Results"
        '
        'txtResSoilResistivity
        '
        Me.txtResSoilResistivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResSoilResistivity.BackColor = System.Drawing.SystemColors.Control
        Me.txtResSoilResistivity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResSoilResistivity.Location = New System.Drawing.Point(192, 56)
        Me.txtResSoilResistivity.Name = "txtResSoilResistivity"
        Me.txtResSoilResistivity.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResSoilResistivity.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResSoilResistivity.PT_CtrlBlinkTime = 300
        Me.txtResSoilResistivity.PT_CtrlEnableBlink = False
        Me.txtResSoilResistivity.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResSoilResistivity.PT_CtrlHasFocus = False
        Me.txtResSoilResistivity.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResSoilResistivity.PT_Multiplier = 1
        Me.txtResSoilResistivity.PT_ShowBackground = True
        Me.txtResSoilResistivity.PT_ShowBtnCopy = False
        Me.txtResSoilResistivity.PT_SourceValue = 0
        Me.txtResSoilResistivity.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResSoilResistivity.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResSoilResistivity.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResSoilResistivity.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResSoilResistivity.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResSoilResistivity.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResSoilResistivity.PT_TxtFormatPrecision = 1
        Me.txtResSoilResistivity.PT_TxtIncStepsBig = 1
        Me.txtResSoilResistivity.PT_TxtIncStepsLittle = 0.1
        Me.txtResSoilResistivity.PT_TxtMaxValue = 800
        Me.txtResSoilResistivity.PT_TxtMinValue = -1000
        Me.txtResSoilResistivity.PT_TxtPrecision = 1
        Me.txtResSoilResistivity.PT_TxtReadOnly = False
        Me.txtResSoilResistivity.PT_TxtUnitsText = "Ω"
        Me.txtResSoilResistivity.PT_TxtValue = 50
        Me.txtResSoilResistivity.Size = New System.Drawing.Size(139, 28)
        Me.txtResSoilResistivity.TabIndex = 19
        '
        'lblSoilResistivity
        '
        Me.lblSoilResistivity.AutoSize = True
        Me.lblSoilResistivity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoilResistivity.Location = New System.Drawing.Point(11, 64)
        Me.lblSoilResistivity.Name = "lblSoilResistivity"
        Me.lblSoilResistivity.Size = New System.Drawing.Size(81, 14)
        Me.lblSoilResistivity.TabIndex = 18
        Me.lblSoilResistivity.Text = "Soil Resistivity"
        '
        'lblHeader
        '
        Me.lblHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeader.BackColor = System.Drawing.Color.Green
        Me.lblHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHeader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(775, 24)
        Me.lblHeader.TabIndex = 55
        Me.lblHeader.Text = "Ground Grid - Soil Resistivity Measure"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucGGSoilResistivity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.PnlCTPolarity)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucGGSoilResistivity"
        Me.Size = New System.Drawing.Size(775, 585)
        Me.gboTestPoints.ResumeLayout(False)
        CType(Me.griTestPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuTable.ResumeLayout(False)
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.PnlCTPolarity.ResumeLayout(False)
        Me.PnlCTPolarity.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents gboTestPoints As System.Windows.Forms.GroupBox
    Friend WithEvents griTestPoints As System.Windows.Forms.DataGridView
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents lblTestVoltage As System.Windows.Forms.Label
    Friend WithEvents PnlCTPolarity As System.Windows.Forms.Panel
    Friend WithEvents ctxMenuTable As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents ctxClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxEvaluate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtResSoilResistivity As Ext_Controls.Ext_Textbox
    Friend WithEvents lblSoilResistivity As System.Windows.Forms.Label
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents txtFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExecution As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDistance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVoltage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPhase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
