Partial Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucTANDeltaAuto))
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Animation2 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gboTests = New System.Windows.Forms.GroupBox()
        Me.griTests = New System.Windows.Forms.DataGridView()
        Me.colTDTHNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colTDTHTDType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHTDCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHSweep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHUseNominal = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colTDTHCNom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHDFNom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHUseCompensation = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colTDTHK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTHEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ctxMenuTest = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxMenuTestAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTestRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTestEvaluate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuTestClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxMenuRefreshK = New System.Windows.Forms.ToolStripMenuItem()
        Me.gboNominals = New System.Windows.Forms.GroupBox()
        Me.lblK = New System.Windows.Forms.Label()
        Me.txtDFNominal = New Ext_Controls.Ext_Textbox()
        Me.txtK = New Ext_Controls.Ext_Textbox()
        Me.txtCnominal = New Ext_Controls.Ext_Textbox()
        Me.lblCnominal = New System.Windows.Forms.Label()
        Me.lblDFNominal = New System.Windows.Forms.Label()
        Me.chkSetNominals = New System.Windows.Forms.CheckBox()
        Me.chkCompensation = New System.Windows.Forms.CheckBox()
        Me.gboAmbientCond = New System.Windows.Forms.GroupBox()
        Me.lblAmbientT = New System.Windows.Forms.Label()
        Me.txtAmbientT = New Ext_Controls.Ext_Textbox()
        Me.txtHumidity = New Ext_Controls.Ext_Textbox()
        Me.lblHumidity = New System.Windows.Forms.Label()
        Me.txtOilT = New Ext_Controls.Ext_Textbox()
        Me.lblOilT = New System.Windows.Forms.Label()
        Me.PnlTANDelta = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.tbcTANDelta_2 = New DPFormLibraryNS.TabControlEx()
        Me.tbpgTANDelta_2_0 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.griTestsDetails = New System.Windows.Forms.DataGridView()
        Me.colTDTDNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colTDTDVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDVout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDIout = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDCp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDTd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDTdCalc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDCosPhi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDCosPhiCalc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDRp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDQf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDLoss = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDLoss10kV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDIout10kV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDLs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDRs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDPhi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDQtest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDStest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDITotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTDTDEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ctxResults = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxResultsEvaluate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxResultsClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxResultsRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbpgTANDelta_2_1 = New System.Windows.Forms.TabPage()
        Me.pnlTD_GraphResults = New System.Windows.Forms.Panel()
        Me.chartTANDelta = New CustomChart.CustomChart()
        Me.ctxMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.chartCapacitance = New CustomChart.CustomChart()
        Me.tbcTANDelta_1 = New DPFormLibraryNS.TabControlEx()
        Me.tbpgTANDelta1 = New System.Windows.Forms.TabPage()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.griValues = New System.Windows.Forms.DataGridView()
        Me.colValuesNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValuesValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValuesRawValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctxVoltageFrequency = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxVoltageFrequencyAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxVoltageFrequencyRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtVoltage = New Ext_Controls.Ext_Textbox()
        Me.lblVoltage = New System.Windows.Forms.Label()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.cmbSweepMode = New DPFormLibraryNS.FlatComboBox()
        Me.gboTestSweep = New System.Windows.Forms.GroupBox()
        Me.rdFrequency = New System.Windows.Forms.RadioButton()
        Me.rdVoltage = New System.Windows.Forms.RadioButton()
        Me.rdNone = New System.Windows.Forms.RadioButton()
        Me.tbpgTANDelta2 = New System.Windows.Forms.TabPage()
        Me.gboBushing = New System.Windows.Forms.GroupBox()
        Me.lblBushingType = New System.Windows.Forms.Label()
        Me.cmbBushingType = New DPFormLibraryNS.FlatComboBox()
        Me.cmbTDCapacitance = New DPFormLibraryNS.FlatComboBox()
        Me.cmbTDTestType = New DPFormLibraryNS.FlatComboBox()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.gboTests.SuspendLayout()
        CType(Me.griTests, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuTest.SuspendLayout()
        Me.gboNominals.SuspendLayout()
        Me.gboAmbientCond.SuspendLayout()
        Me.PnlTANDelta.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tbcTANDelta_2.SuspendLayout()
        Me.tbpgTANDelta_2_0.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gboResults.SuspendLayout()
        CType(Me.griTestsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxResults.SuspendLayout()
        Me.tbpgTANDelta_2_1.SuspendLayout()
        Me.pnlTD_GraphResults.SuspendLayout()
        Me.ctxMenuStrip1.SuspendLayout()
        Me.tbcTANDelta_1.SuspendLayout()
        Me.tbpgTANDelta1.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        CType(Me.griValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxVoltageFrequency.SuspendLayout()
        Me.gboTestSweep.SuspendLayout()
        Me.tbpgTANDelta2.SuspendLayout()
        Me.gboBushing.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboTests
        '
        Me.gboTests.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTests.Controls.Add(Me.griTests)
        Me.gboTests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboTests.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTests.Location = New System.Drawing.Point(0, 0)
        Me.gboTests.Name = "gboTests"
        Me.gboTests.Size = New System.Drawing.Size(639, 156)
        Me.gboTests.TabIndex = 2
        Me.gboTests.TabStop = False
        Me.gboTests.Text = "Tests"
        '
        'griTests
        '
        Me.griTests.AllowUserToAddRows = False
        Me.griTests.AllowUserToDeleteRows = False
        Me.griTests.AllowUserToResizeColumns = False
        Me.griTests.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTests.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.griTests.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTests.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTDTHNumber, Me.colTDTHExecuted, Me.colTDTHTDType, Me.colTDTHType, Me.colTDTHTDCap, Me.colTDTHSweep, Me.colTDTHMode, Me.colTDTHVoltage, Me.colTDTHFrequency, Me.colTDTHUseNominal, Me.colTDTHCNom, Me.colTDTHDFNom, Me.colTDTHUseCompensation, Me.colTDTHK, Me.colTDTHEvaluated})
        Me.griTests.ContextMenuStrip = Me.ctxMenuTest
        Me.griTests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griTests.Location = New System.Drawing.Point(3, 18)
        Me.griTests.MultiSelect = False
        Me.griTests.Name = "griTests"
        Me.griTests.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTests.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.griTests.RowHeadersVisible = False
        Me.griTests.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.griTests.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTests.Size = New System.Drawing.Size(633, 135)
        Me.griTests.TabIndex = 0
        '
        'colTDTHNumber
        '
        Me.colTDTHNumber.DataPropertyName = "colTDTHNumber"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTDTHNumber.DefaultCellStyle = DataGridViewCellStyle5
        Me.colTDTHNumber.HeaderText = "#"
        Me.colTDTHNumber.Name = "colTDTHNumber"
        Me.colTDTHNumber.ReadOnly = True
        Me.colTDTHNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTDTHNumber.Width = 40
        '
        'colTDTHExecuted
        '
        Me.colTDTHExecuted.DataPropertyName = "colTDTHExecuted"
        Me.colTDTHExecuted.HeaderText = ""
        Me.colTDTHExecuted.Name = "colTDTHExecuted"
        Me.colTDTHExecuted.ReadOnly = True
        Me.colTDTHExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTDTHExecuted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colTDTHExecuted.Width = 40
        '
        'colTDTHTDType
        '
        Me.colTDTHTDType.DataPropertyName = "colTDTHTDType"
        Me.colTDTHTDType.HeaderText = "TDType"
        Me.colTDTHTDType.Name = "colTDTHTDType"
        Me.colTDTHTDType.ReadOnly = True
        Me.colTDTHTDType.Visible = False
        '
        'colTDTHType
        '
        Me.colTDTHType.DataPropertyName = "colTDTHType"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTDTHType.DefaultCellStyle = DataGridViewCellStyle6
        Me.colTDTHType.HeaderText = "Type"
        Me.colTDTHType.Name = "colTDTHType"
        Me.colTDTHType.ReadOnly = True
        '
        'colTDTHTDCap
        '
        Me.colTDTHTDCap.DataPropertyName = "colTDTHTDCap"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTDTHTDCap.DefaultCellStyle = DataGridViewCellStyle7
        Me.colTDTHTDCap.HeaderText = "Capacitance"
        Me.colTDTHTDCap.Name = "colTDTHTDCap"
        Me.colTDTHTDCap.ReadOnly = True
        '
        'colTDTHSweep
        '
        Me.colTDTHSweep.DataPropertyName = "colTDTHSweep"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTDTHSweep.DefaultCellStyle = DataGridViewCellStyle8
        Me.colTDTHSweep.HeaderText = "Sweep"
        Me.colTDTHSweep.Name = "colTDTHSweep"
        Me.colTDTHSweep.ReadOnly = True
        '
        'colTDTHMode
        '
        Me.colTDTHMode.DataPropertyName = "colTDTHMode"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTDTHMode.DefaultCellStyle = DataGridViewCellStyle9
        Me.colTDTHMode.HeaderText = "Mode"
        Me.colTDTHMode.Name = "colTDTHMode"
        Me.colTDTHMode.ReadOnly = True
        '
        'colTDTHVoltage
        '
        Me.colTDTHVoltage.DataPropertyName = "colTDTHVoltage"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTDTHVoltage.DefaultCellStyle = DataGridViewCellStyle19
        Me.colTDTHVoltage.HeaderText = "V [V]"
        Me.colTDTHVoltage.Name = "colTDTHVoltage"
        Me.colTDTHVoltage.ReadOnly = True
        '
        'colTDTHFrequency
        '
        Me.colTDTHFrequency.DataPropertyName = "colTDTHFrequency"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTDTHFrequency.DefaultCellStyle = DataGridViewCellStyle20
        Me.colTDTHFrequency.HeaderText = "f [Hz]"
        Me.colTDTHFrequency.Name = "colTDTHFrequency"
        Me.colTDTHFrequency.ReadOnly = True
        '
        'colTDTHUseNominal
        '
        Me.colTDTHUseNominal.DataPropertyName = "colTDTHUseNominal"
        Me.colTDTHUseNominal.HeaderText = ""
        Me.colTDTHUseNominal.Name = "colTDTHUseNominal"
        Me.colTDTHUseNominal.ReadOnly = True
        Me.colTDTHUseNominal.Visible = False
        Me.colTDTHUseNominal.Width = 40
        '
        'colTDTHCNom
        '
        Me.colTDTHCNom.DataPropertyName = "colTDTHCNom"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTDTHCNom.DefaultCellStyle = DataGridViewCellStyle21
        Me.colTDTHCNom.HeaderText = "Cn"
        Me.colTDTHCNom.Name = "colTDTHCNom"
        Me.colTDTHCNom.ReadOnly = True
        '
        'colTDTHDFNom
        '
        Me.colTDTHDFNom.DataPropertyName = "colTDTHDFNom"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTDTHDFNom.DefaultCellStyle = DataGridViewCellStyle22
        Me.colTDTHDFNom.HeaderText = "DF"
        Me.colTDTHDFNom.Name = "colTDTHDFNom"
        Me.colTDTHDFNom.ReadOnly = True
        '
        'colTDTHUseCompensation
        '
        Me.colTDTHUseCompensation.DataPropertyName = "colTDTHUseCompensation"
        Me.colTDTHUseCompensation.HeaderText = ""
        Me.colTDTHUseCompensation.Name = "colTDTHUseCompensation"
        Me.colTDTHUseCompensation.ReadOnly = True
        Me.colTDTHUseCompensation.Visible = False
        '
        'colTDTHK
        '
        Me.colTDTHK.DataPropertyName = "colTDTHK"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTDTHK.DefaultCellStyle = DataGridViewCellStyle23
        Me.colTDTHK.HeaderText = "k"
        Me.colTDTHK.Name = "colTDTHK"
        Me.colTDTHK.ReadOnly = True
        '
        'colTDTHEvaluated
        '
        Me.colTDTHEvaluated.DataPropertyName = "colTDTHEvaluated"
        Me.colTDTHEvaluated.HeaderText = ""
        Me.colTDTHEvaluated.Name = "colTDTHEvaluated"
        Me.colTDTHEvaluated.ReadOnly = True
        Me.colTDTHEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTDTHEvaluated.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colTDTHEvaluated.Width = 40
        '
        'ctxMenuTest
        '
        Me.ctxMenuTest.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ctxMenuTest.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxMenuTestAdd, Me.ctxMenuTestRemove, Me.ctxMenuTestEvaluate, Me.ctxMenuTestClear, Me.ctxMenuRefreshK})
        Me.ctxMenuTest.Name = "ctxMenuTest"
        Me.ctxMenuTest.Size = New System.Drawing.Size(208, 114)
        '
        'ctxMenuTestAdd
        '
        Me.ctxMenuTestAdd.Name = "ctxMenuTestAdd"
        Me.ctxMenuTestAdd.Size = New System.Drawing.Size(207, 22)
        Me.ctxMenuTestAdd.Text = "Add"
        '
        'ctxMenuTestRemove
        '
        Me.ctxMenuTestRemove.Name = "ctxMenuTestRemove"
        Me.ctxMenuTestRemove.Size = New System.Drawing.Size(207, 22)
        Me.ctxMenuTestRemove.Text = "Remove"
        '
        'ctxMenuTestEvaluate
        '
        Me.ctxMenuTestEvaluate.Name = "ctxMenuTestEvaluate"
        Me.ctxMenuTestEvaluate.Size = New System.Drawing.Size(207, 22)
        Me.ctxMenuTestEvaluate.Text = "Evaluate"
        '
        'ctxMenuTestClear
        '
        Me.ctxMenuTestClear.Name = "ctxMenuTestClear"
        Me.ctxMenuTestClear.Size = New System.Drawing.Size(207, 22)
        Me.ctxMenuTestClear.Text = "Clear"
        '
        'ctxMenuRefreshK
        '
        Me.ctxMenuRefreshK.Name = "ctxMenuRefreshK"
        Me.ctxMenuRefreshK.Size = New System.Drawing.Size(207, 22)
        Me.ctxMenuRefreshK.Text = "Set Compensation Values"
        '
        'gboNominals
        '
        Me.gboNominals.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominals.Controls.Add(Me.lblK)
        Me.gboNominals.Controls.Add(Me.txtDFNominal)
        Me.gboNominals.Controls.Add(Me.txtK)
        Me.gboNominals.Controls.Add(Me.txtCnominal)
        Me.gboNominals.Controls.Add(Me.lblCnominal)
        Me.gboNominals.Controls.Add(Me.lblDFNominal)
        Me.gboNominals.Controls.Add(Me.chkSetNominals)
        Me.gboNominals.Controls.Add(Me.chkCompensation)
        Me.gboNominals.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominals.Location = New System.Drawing.Point(6, 11)
        Me.gboNominals.Name = "gboNominals"
        Me.gboNominals.Size = New System.Drawing.Size(210, 130)
        Me.gboNominals.TabIndex = 1
        Me.gboNominals.TabStop = False
        Me.gboNominals.Text = " Nominal values"
        '
        'lblK
        '
        Me.lblK.AutoSize = True
        Me.lblK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblK.Location = New System.Drawing.Point(38, 103)
        Me.lblK.Name = "lblK"
        Me.lblK.Size = New System.Drawing.Size(13, 14)
        Me.lblK.TabIndex = 27
        Me.lblK.Text = "k"
        '
        'txtDFNominal
        '
        Me.txtDFNominal.BackColor = System.Drawing.SystemColors.Control
        Me.txtDFNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDFNominal.Location = New System.Drawing.Point(100, 60)
        Me.txtDFNominal.Name = "txtDFNominal"
        Me.txtDFNominal.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtDFNominal.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtDFNominal.PT_CtrlBlinkTime = 300
        Me.txtDFNominal.PT_CtrlEnableBlink = False
        Me.txtDFNominal.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDFNominal.PT_CtrlHasFocus = False
        Me.txtDFNominal.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDFNominal.PT_Multiplier = 1.0R
        Me.txtDFNominal.PT_ShowBackground = True
        Me.txtDFNominal.PT_ShowBtnCopy = False
        Me.txtDFNominal.PT_SourceValue = 9.9999999999999998E-13R
        Me.txtDFNominal.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDFNominal.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtDFNominal.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtDFNominal.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtDFNominal.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDFNominal.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDFNominal.PT_TxtFormatPrecision = 3
        Me.txtDFNominal.PT_TxtIncStepsBig = 1.0R
        Me.txtDFNominal.PT_TxtIncStepsLittle = 0.1R
        Me.txtDFNominal.PT_TxtMaxValue = 999999.0R
        Me.txtDFNominal.PT_TxtMinValue = 9.9999999999999998E-13R
        Me.txtDFNominal.PT_TxtPrecision = 4
        Me.txtDFNominal.PT_TxtReadOnly = False
        Me.txtDFNominal.PT_TxtUnitsText = ""
        Me.txtDFNominal.PT_TxtValue = 50.0R
        Me.txtDFNominal.Size = New System.Drawing.Size(100, 28)
        Me.txtDFNominal.TabIndex = 32
        '
        'txtK
        '
        Me.txtK.BackColor = System.Drawing.SystemColors.Control
        Me.txtK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK.Location = New System.Drawing.Point(100, 96)
        Me.txtK.Name = "txtK"
        Me.txtK.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtK.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtK.PT_CtrlBlinkTime = 300
        Me.txtK.PT_CtrlEnableBlink = False
        Me.txtK.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtK.PT_CtrlHasFocus = False
        Me.txtK.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtK.PT_Multiplier = 1.0R
        Me.txtK.PT_ShowBackground = True
        Me.txtK.PT_ShowBtnCopy = False
        Me.txtK.PT_SourceValue = 9.9999999999999998E-13R
        Me.txtK.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtK.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtK.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtK.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtK.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtK.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtK.PT_TxtFormatPrecision = 4
        Me.txtK.PT_TxtIncStepsBig = 1.0R
        Me.txtK.PT_TxtIncStepsLittle = 0.1R
        Me.txtK.PT_TxtMaxValue = 999999.0R
        Me.txtK.PT_TxtMinValue = 9.9999999999999998E-13R
        Me.txtK.PT_TxtPrecision = 4
        Me.txtK.PT_TxtReadOnly = False
        Me.txtK.PT_TxtUnitsText = ""
        Me.txtK.PT_TxtValue = 50.0R
        Me.txtK.Size = New System.Drawing.Size(100, 28)
        Me.txtK.TabIndex = 26
        '
        'txtCnominal
        '
        Me.txtCnominal.BackColor = System.Drawing.SystemColors.Control
        Me.txtCnominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnominal.Location = New System.Drawing.Point(100, 26)
        Me.txtCnominal.Name = "txtCnominal"
        Me.txtCnominal.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCnominal.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCnominal.PT_CtrlBlinkTime = 300
        Me.txtCnominal.PT_CtrlEnableBlink = False
        Me.txtCnominal.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCnominal.PT_CtrlHasFocus = False
        Me.txtCnominal.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCnominal.PT_Multiplier = 1.0R
        Me.txtCnominal.PT_ShowBackground = True
        Me.txtCnominal.PT_ShowBtnCopy = False
        Me.txtCnominal.PT_SourceValue = 9.9999999999999998E-13R
        Me.txtCnominal.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCnominal.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCnominal.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCnominal.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCnominal.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnominal.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCnominal.PT_TxtFormatPrecision = 4
        Me.txtCnominal.PT_TxtIncStepsBig = 1.0R
        Me.txtCnominal.PT_TxtIncStepsLittle = 0.1R
        Me.txtCnominal.PT_TxtMaxValue = 999999.0R
        Me.txtCnominal.PT_TxtMinValue = 9.9999999999999998E-13R
        Me.txtCnominal.PT_TxtPrecision = 4
        Me.txtCnominal.PT_TxtReadOnly = False
        Me.txtCnominal.PT_TxtUnitsText = ""
        Me.txtCnominal.PT_TxtValue = 50.0R
        Me.txtCnominal.Size = New System.Drawing.Size(100, 28)
        Me.txtCnominal.TabIndex = 31
        '
        'lblCnominal
        '
        Me.lblCnominal.AutoSize = True
        Me.lblCnominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCnominal.Location = New System.Drawing.Point(38, 32)
        Me.lblCnominal.Name = "lblCnominal"
        Me.lblCnominal.Size = New System.Drawing.Size(21, 14)
        Me.lblCnominal.TabIndex = 30
        Me.lblCnominal.Text = "Cn"
        '
        'lblDFNominal
        '
        Me.lblDFNominal.AutoSize = True
        Me.lblDFNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDFNominal.Location = New System.Drawing.Point(38, 66)
        Me.lblDFNominal.Name = "lblDFNominal"
        Me.lblDFNominal.Size = New System.Drawing.Size(21, 14)
        Me.lblDFNominal.TabIndex = 28
        Me.lblDFNominal.Text = "DF"
        '
        'chkSetNominals
        '
        Me.chkSetNominals.AutoSize = True
        Me.chkSetNominals.Location = New System.Drawing.Point(9, 49)
        Me.chkSetNominals.Name = "chkSetNominals"
        Me.chkSetNominals.Size = New System.Drawing.Size(15, 14)
        Me.chkSetNominals.TabIndex = 30
        Me.chkSetNominals.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSetNominals.UseVisualStyleBackColor = True
        '
        'chkCompensation
        '
        Me.chkCompensation.AutoSize = True
        Me.chkCompensation.Location = New System.Drawing.Point(9, 103)
        Me.chkCompensation.Name = "chkCompensation"
        Me.chkCompensation.Size = New System.Drawing.Size(15, 14)
        Me.chkCompensation.TabIndex = 23
        Me.chkCompensation.UseVisualStyleBackColor = True
        '
        'gboAmbientCond
        '
        Me.gboAmbientCond.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboAmbientCond.Controls.Add(Me.lblAmbientT)
        Me.gboAmbientCond.Controls.Add(Me.txtAmbientT)
        Me.gboAmbientCond.Controls.Add(Me.txtHumidity)
        Me.gboAmbientCond.Controls.Add(Me.lblHumidity)
        Me.gboAmbientCond.Controls.Add(Me.txtOilT)
        Me.gboAmbientCond.Controls.Add(Me.lblOilT)
        Me.gboAmbientCond.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboAmbientCond.Location = New System.Drawing.Point(7, 14)
        Me.gboAmbientCond.Name = "gboAmbientCond"
        Me.gboAmbientCond.Size = New System.Drawing.Size(240, 130)
        Me.gboAmbientCond.TabIndex = 25
        Me.gboAmbientCond.TabStop = False
        Me.gboAmbientCond.Text = " Ambient Condition"
        '
        'lblAmbientT
        '
        Me.lblAmbientT.AutoSize = True
        Me.lblAmbientT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmbientT.Location = New System.Drawing.Point(9, 30)
        Me.lblAmbientT.Name = "lblAmbientT"
        Me.lblAmbientT.Size = New System.Drawing.Size(90, 14)
        Me.lblAmbientT.TabIndex = 24
        Me.lblAmbientT.Text = "Ambient temp."
        '
        'txtAmbientT
        '
        Me.txtAmbientT.BackColor = System.Drawing.SystemColors.Control
        Me.txtAmbientT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmbientT.Location = New System.Drawing.Point(130, 26)
        Me.txtAmbientT.Name = "txtAmbientT"
        Me.txtAmbientT.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtAmbientT.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtAmbientT.PT_CtrlBlinkTime = 300
        Me.txtAmbientT.PT_CtrlEnableBlink = False
        Me.txtAmbientT.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtAmbientT.PT_CtrlHasFocus = False
        Me.txtAmbientT.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtAmbientT.PT_Multiplier = 1.0R
        Me.txtAmbientT.PT_ShowBackground = True
        Me.txtAmbientT.PT_ShowBtnCopy = False
        Me.txtAmbientT.PT_SourceValue = 9.9999999999999998E-13R
        Me.txtAmbientT.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAmbientT.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtAmbientT.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtAmbientT.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtAmbientT.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmbientT.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmbientT.PT_TxtFormatPrecision = 1
        Me.txtAmbientT.PT_TxtIncStepsBig = 1.0R
        Me.txtAmbientT.PT_TxtIncStepsLittle = 0.1R
        Me.txtAmbientT.PT_TxtMaxValue = 999999.0R
        Me.txtAmbientT.PT_TxtMinValue = 9.9999999999999998E-13R
        Me.txtAmbientT.PT_TxtPrecision = 1
        Me.txtAmbientT.PT_TxtReadOnly = False
        Me.txtAmbientT.PT_TxtUnitsText = "°C"
        Me.txtAmbientT.PT_TxtValue = 280.0R
        Me.txtAmbientT.Size = New System.Drawing.Size(100, 28)
        Me.txtAmbientT.TabIndex = 23
        '
        'txtHumidity
        '
        Me.txtHumidity.BackColor = System.Drawing.SystemColors.Control
        Me.txtHumidity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHumidity.Location = New System.Drawing.Point(130, 94)
        Me.txtHumidity.Name = "txtHumidity"
        Me.txtHumidity.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtHumidity.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtHumidity.PT_CtrlBlinkTime = 300
        Me.txtHumidity.PT_CtrlEnableBlink = False
        Me.txtHumidity.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtHumidity.PT_CtrlHasFocus = False
        Me.txtHumidity.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtHumidity.PT_Multiplier = 1.0R
        Me.txtHumidity.PT_ShowBackground = True
        Me.txtHumidity.PT_ShowBtnCopy = False
        Me.txtHumidity.PT_SourceValue = 9.9999999999999998E-13R
        Me.txtHumidity.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtHumidity.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtHumidity.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtHumidity.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtHumidity.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHumidity.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHumidity.PT_TxtFormatPrecision = 1
        Me.txtHumidity.PT_TxtIncStepsBig = 1.0R
        Me.txtHumidity.PT_TxtIncStepsLittle = 0.1R
        Me.txtHumidity.PT_TxtMaxValue = 999999.0R
        Me.txtHumidity.PT_TxtMinValue = 9.9999999999999998E-13R
        Me.txtHumidity.PT_TxtPrecision = 1
        Me.txtHumidity.PT_TxtReadOnly = False
        Me.txtHumidity.PT_TxtUnitsText = "%"
        Me.txtHumidity.PT_TxtValue = 280.0R
        Me.txtHumidity.Size = New System.Drawing.Size(100, 28)
        Me.txtHumidity.TabIndex = 22
        '
        'lblHumidity
        '
        Me.lblHumidity.AutoSize = True
        Me.lblHumidity.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidity.Location = New System.Drawing.Point(9, 98)
        Me.lblHumidity.Name = "lblHumidity"
        Me.lblHumidity.Size = New System.Drawing.Size(54, 14)
        Me.lblHumidity.TabIndex = 21
        Me.lblHumidity.Text = "Humidity"
        '
        'txtOilT
        '
        Me.txtOilT.BackColor = System.Drawing.SystemColors.Control
        Me.txtOilT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOilT.Location = New System.Drawing.Point(130, 60)
        Me.txtOilT.Name = "txtOilT"
        Me.txtOilT.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtOilT.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtOilT.PT_CtrlBlinkTime = 300
        Me.txtOilT.PT_CtrlEnableBlink = False
        Me.txtOilT.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtOilT.PT_CtrlHasFocus = False
        Me.txtOilT.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtOilT.PT_Multiplier = 1.0R
        Me.txtOilT.PT_ShowBackground = True
        Me.txtOilT.PT_ShowBtnCopy = False
        Me.txtOilT.PT_SourceValue = 9.9999999999999998E-13R
        Me.txtOilT.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOilT.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtOilT.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtOilT.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtOilT.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOilT.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOilT.PT_TxtFormatPrecision = 1
        Me.txtOilT.PT_TxtIncStepsBig = 1.0R
        Me.txtOilT.PT_TxtIncStepsLittle = 0.1R
        Me.txtOilT.PT_TxtMaxValue = 999999.0R
        Me.txtOilT.PT_TxtMinValue = 9.9999999999999998E-13R
        Me.txtOilT.PT_TxtPrecision = 1
        Me.txtOilT.PT_TxtReadOnly = False
        Me.txtOilT.PT_TxtUnitsText = "°C"
        Me.txtOilT.PT_TxtValue = 280.0R
        Me.txtOilT.Size = New System.Drawing.Size(100, 28)
        Me.txtOilT.TabIndex = 19
        '
        'lblOilT
        '
        Me.lblOilT.AutoSize = True
        Me.lblOilT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOilT.Location = New System.Drawing.Point(9, 64)
        Me.lblOilT.Name = "lblOilT"
        Me.lblOilT.Size = New System.Drawing.Size(93, 14)
        Me.lblOilT.TabIndex = 0
        Me.lblOilT.Text = "Oil temperature"
        '
        'PnlTANDelta
        '
        Me.PnlTANDelta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTANDelta.AutoScroll = True
        Me.PnlTANDelta.Controls.Add(Me.btnHelp)
        Me.PnlTANDelta.Controls.Add(Me.btnExportExcel)
        Me.PnlTANDelta.Controls.Add(Me.lblHeader)
        Me.PnlTANDelta.Controls.Add(Me.Panel2)
        Me.PnlTANDelta.Controls.Add(Me.tbcTANDelta_2)
        Me.PnlTANDelta.Controls.Add(Me.tbcTANDelta_1)
        Me.PnlTANDelta.Controls.Add(Me.cmbTDCapacitance)
        Me.PnlTANDelta.Controls.Add(Me.cmbTDTestType)
        Me.PnlTANDelta.Location = New System.Drawing.Point(3, 3)
        Me.PnlTANDelta.Name = "PnlTANDelta"
        Me.PnlTANDelta.Size = New System.Drawing.Size(671, 771)
        Me.PnlTANDelta.TabIndex = 26
        '
        'btnHelp
        '
        Me.btnHelp.Image = Global.PELRORIX.My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 98)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 64
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.Location = New System.Drawing.Point(498, 102)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(119, 28)
        Me.btnExportExcel.TabIndex = 63
        Me.btnExportExcel.Text = "Export Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = True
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
        Me.lblHeader.Size = New System.Drawing.Size(671, 24)
        Me.lblHeader.TabIndex = 48
        Me.lblHeader.Text = "CTs - Power Factor, Capacitance and Tan δ"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(671, 75)
        Me.Panel2.TabIndex = 39
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(345, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 43
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        Me.btnClear.Visible = False
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(591, 0)
        Me.UcFlash1.Margin = New System.Windows.Forms.Padding(6)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(80, 75)
        Me.UcFlash1.TabIndex = 41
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
        'tbcTANDelta_2
        '
        Me.tbcTANDelta_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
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
        Me.tbcTANDelta_2.Animation = Animation1
        Me.tbcTANDelta_2.Controls.Add(Me.tbpgTANDelta_2_0)
        Me.tbcTANDelta_2.Controls.Add(Me.tbpgTANDelta_2_1)
        Me.tbcTANDelta_2.Location = New System.Drawing.Point(9, 316)
        Me.tbcTANDelta_2.Name = "tbcTANDelta_2"
        Me.tbcTANDelta_2.SelectedIndex = 0
        Me.tbcTANDelta_2.Size = New System.Drawing.Size(653, 452)
        Me.tbcTANDelta_2.TabIndex = 30
        '
        'tbpgTANDelta_2_0
        '
        Me.tbpgTANDelta_2_0.Controls.Add(Me.SplitContainer1)
        Me.tbpgTANDelta_2_0.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTANDelta_2_0.Name = "tbpgTANDelta_2_0"
        Me.tbpgTANDelta_2_0.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTANDelta_2_0.Size = New System.Drawing.Size(645, 425)
        Me.tbpgTANDelta_2_0.TabIndex = 0
        Me.tbpgTANDelta_2_0.Text = "Data results"
        Me.tbpgTANDelta_2_0.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gboTests)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gboResults)
        Me.SplitContainer1.Size = New System.Drawing.Size(639, 419)
        Me.SplitContainer1.SplitterDistance = 156
        Me.SplitContainer1.TabIndex = 5
        '
        'gboResults
        '
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.griTestsDetails)
        Me.gboResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 0)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(639, 259)
        Me.gboResults.TabIndex = 4
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results"
        '
        'griTestsDetails
        '
        Me.griTestsDetails.AllowUserToAddRows = False
        Me.griTestsDetails.AllowUserToDeleteRows = False
        Me.griTestsDetails.AllowUserToResizeColumns = False
        Me.griTestsDetails.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griTestsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTestsDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTDTDNumber, Me.colTDTDExecuted, Me.colTDTDVoltage, Me.colTDTDFrequency, Me.colTDTDVout, Me.colTDTDIout, Me.colTDTDCp, Me.colTDTDTd, Me.colTDTDTdCalc, Me.colTDTDCosPhi, Me.colTDTDCosPhiCalc, Me.colTDTDRp, Me.colTDTDQf, Me.colTDTDLoss, Me.colTDTDLoss10kV, Me.colTDTDIout10kV, Me.colTDTDLs, Me.colTDTDRs, Me.colTDTDZ, Me.colTDTDPhi, Me.colTDTDQtest, Me.colTDTDStest, Me.colTDTDITotal, Me.colTDTDEvaluated})
        Me.griTestsDetails.ContextMenuStrip = Me.ctxResults
        Me.griTestsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griTestsDetails.Location = New System.Drawing.Point(3, 18)
        Me.griTestsDetails.MultiSelect = False
        Me.griTestsDetails.Name = "griTestsDetails"
        Me.griTestsDetails.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.griTestsDetails.RowHeadersVisible = False
        Me.griTestsDetails.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.griTestsDetails.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.griTestsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTestsDetails.Size = New System.Drawing.Size(633, 238)
        Me.griTestsDetails.TabIndex = 0
        '
        'colTDTDNumber
        '
        Me.colTDTDNumber.DataPropertyName = "colTDTDNumber"
        Me.colTDTDNumber.HeaderText = "#"
        Me.colTDTDNumber.Name = "colTDTDNumber"
        Me.colTDTDNumber.ReadOnly = True
        Me.colTDTDNumber.Width = 40
        '
        'colTDTDExecuted
        '
        Me.colTDTDExecuted.DataPropertyName = "colTDTDExecuted"
        Me.colTDTDExecuted.HeaderText = " "
        Me.colTDTDExecuted.Name = "colTDTDExecuted"
        Me.colTDTDExecuted.ReadOnly = True
        Me.colTDTDExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTDTDExecuted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colTDTDExecuted.Width = 40
        '
        'colTDTDVoltage
        '
        Me.colTDTDVoltage.DataPropertyName = "colTDTDVoltage"
        Me.colTDTDVoltage.HeaderText = "V [V]"
        Me.colTDTDVoltage.Name = "colTDTDVoltage"
        Me.colTDTDVoltage.ReadOnly = True
        '
        'colTDTDFrequency
        '
        Me.colTDTDFrequency.DataPropertyName = "colTDTDFrequency"
        Me.colTDTDFrequency.HeaderText = "f [Hz]"
        Me.colTDTDFrequency.Name = "colTDTDFrequency"
        Me.colTDTDFrequency.ReadOnly = True
        '
        'colTDTDVout
        '
        Me.colTDTDVout.DataPropertyName = "colTDTDVout"
        Me.colTDTDVout.HeaderText = "Vout [V]"
        Me.colTDTDVout.Name = "colTDTDVout"
        Me.colTDTDVout.ReadOnly = True
        '
        'colTDTDIout
        '
        Me.colTDTDIout.DataPropertyName = "colTDTDIout"
        Me.colTDTDIout.HeaderText = "Iout [A]"
        Me.colTDTDIout.Name = "colTDTDIout"
        Me.colTDTDIout.ReadOnly = True
        '
        'colTDTDCp
        '
        Me.colTDTDCp.DataPropertyName = "colTDTDCp"
        Me.colTDTDCp.HeaderText = "Cp [F]"
        Me.colTDTDCp.Name = "colTDTDCp"
        Me.colTDTDCp.ReadOnly = True
        '
        'colTDTDTd
        '
        Me.colTDTDTd.DataPropertyName = "colTDTDTd"
        Me.colTDTDTd.HeaderText = "Tδ"
        Me.colTDTDTd.Name = "colTDTDTd"
        Me.colTDTDTd.ReadOnly = True
        '
        'colTDTDTdCalc
        '
        Me.colTDTDTdCalc.DataPropertyName = "colTDTDTdCalc"
        Me.colTDTDTdCalc.HeaderText = "Tδ comp."
        Me.colTDTDTdCalc.Name = "colTDTDTdCalc"
        Me.colTDTDTdCalc.ReadOnly = True
        '
        'colTDTDCosPhi
        '
        Me.colTDTDCosPhi.DataPropertyName = "colTDTDCosPhi"
        Me.colTDTDCosPhi.HeaderText = "PF"
        Me.colTDTDCosPhi.Name = "colTDTDCosPhi"
        Me.colTDTDCosPhi.ReadOnly = True
        '
        'colTDTDCosPhiCalc
        '
        Me.colTDTDCosPhiCalc.DataPropertyName = "colTDTDCosPhiCalc"
        Me.colTDTDCosPhiCalc.HeaderText = "PF comp."
        Me.colTDTDCosPhiCalc.Name = "colTDTDCosPhiCalc"
        Me.colTDTDCosPhiCalc.ReadOnly = True
        '
        'colTDTDRp
        '
        Me.colTDTDRp.DataPropertyName = "colTDTDRp"
        Me.colTDTDRp.HeaderText = "Rp [Ω]"
        Me.colTDTDRp.Name = "colTDTDRp"
        Me.colTDTDRp.ReadOnly = True
        '
        'colTDTDQf
        '
        Me.colTDTDQf.DataPropertyName = "colTDTDQf"
        Me.colTDTDQf.HeaderText = "QF"
        Me.colTDTDQf.Name = "colTDTDQf"
        Me.colTDTDQf.ReadOnly = True
        '
        'colTDTDLoss
        '
        Me.colTDTDLoss.DataPropertyName = "colTDTDLoss"
        Me.colTDTDLoss.HeaderText = "Loss [W]"
        Me.colTDTDLoss.Name = "colTDTDLoss"
        Me.colTDTDLoss.ReadOnly = True
        '
        'colTDTDLoss10kV
        '
        Me.colTDTDLoss10kV.DataPropertyName = "colTDTDLoss10kV"
        Me.colTDTDLoss10kV.HeaderText = "[W]@10kV"
        Me.colTDTDLoss10kV.Name = "colTDTDLoss10kV"
        Me.colTDTDLoss10kV.ReadOnly = True
        '
        'colTDTDIout10kV
        '
        Me.colTDTDIout10kV.DataPropertyName = "colTDTDIout10kV"
        Me.colTDTDIout10kV.HeaderText = "[A]@10kV"
        Me.colTDTDIout10kV.Name = "colTDTDIout10kV"
        Me.colTDTDIout10kV.ReadOnly = True
        '
        'colTDTDLs
        '
        Me.colTDTDLs.DataPropertyName = "colTDTDLs"
        Me.colTDTDLs.HeaderText = "Ls [H]"
        Me.colTDTDLs.Name = "colTDTDLs"
        Me.colTDTDLs.ReadOnly = True
        '
        'colTDTDRs
        '
        Me.colTDTDRs.DataPropertyName = "colTDTDRs"
        Me.colTDTDRs.HeaderText = "Rs [Ω]"
        Me.colTDTDRs.Name = "colTDTDRs"
        Me.colTDTDRs.ReadOnly = True
        '
        'colTDTDZ
        '
        Me.colTDTDZ.DataPropertyName = "colTDTDZ"
        Me.colTDTDZ.HeaderText = "Z [Ω]"
        Me.colTDTDZ.Name = "colTDTDZ"
        Me.colTDTDZ.ReadOnly = True
        '
        'colTDTDPhi
        '
        Me.colTDTDPhi.DataPropertyName = "colTDTDPhi"
        Me.colTDTDPhi.HeaderText = "Φ [°]"
        Me.colTDTDPhi.Name = "colTDTDPhi"
        Me.colTDTDPhi.ReadOnly = True
        '
        'colTDTDQtest
        '
        Me.colTDTDQtest.DataPropertyName = "colTDTDQtest"
        Me.colTDTDQtest.HeaderText = "QTest [VA]"
        Me.colTDTDQtest.Name = "colTDTDQtest"
        Me.colTDTDQtest.ReadOnly = True
        '
        'colTDTDStest
        '
        Me.colTDTDStest.DataPropertyName = "colTDTDStest"
        Me.colTDTDStest.HeaderText = "STest [VA]"
        Me.colTDTDStest.Name = "colTDTDStest"
        Me.colTDTDStest.ReadOnly = True
        '
        'colTDTDITotal
        '
        Me.colTDTDITotal.DataPropertyName = "colTDTDITotal"
        Me.colTDTDITotal.HeaderText = "ITotal [A]"
        Me.colTDTDITotal.Name = "colTDTDITotal"
        Me.colTDTDITotal.ReadOnly = True
        '
        'colTDTDEvaluated
        '
        Me.colTDTDEvaluated.DataPropertyName = "colTDTDEvaluated"
        Me.colTDTDEvaluated.HeaderText = ""
        Me.colTDTDEvaluated.Name = "colTDTDEvaluated"
        Me.colTDTDEvaluated.ReadOnly = True
        Me.colTDTDEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colTDTDEvaluated.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colTDTDEvaluated.Width = 40
        '
        'ctxResults
        '
        Me.ctxResults.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ctxResults.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxResultsEvaluate, Me.ctxResultsClear, Me.ctxResultsRemove})
        Me.ctxResults.Name = "ctxResults"
        Me.ctxResults.Size = New System.Drawing.Size(119, 70)
        '
        'ctxResultsEvaluate
        '
        Me.ctxResultsEvaluate.Name = "ctxResultsEvaluate"
        Me.ctxResultsEvaluate.Size = New System.Drawing.Size(118, 22)
        Me.ctxResultsEvaluate.Text = "Evaluate"
        '
        'ctxResultsClear
        '
        Me.ctxResultsClear.Name = "ctxResultsClear"
        Me.ctxResultsClear.Size = New System.Drawing.Size(118, 22)
        Me.ctxResultsClear.Text = "Clear"
        '
        'ctxResultsRemove
        '
        Me.ctxResultsRemove.Name = "ctxResultsRemove"
        Me.ctxResultsRemove.Size = New System.Drawing.Size(118, 22)
        Me.ctxResultsRemove.Text = "Remove"
        '
        'tbpgTANDelta_2_1
        '
        Me.tbpgTANDelta_2_1.Controls.Add(Me.pnlTD_GraphResults)
        Me.tbpgTANDelta_2_1.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTANDelta_2_1.Name = "tbpgTANDelta_2_1"
        Me.tbpgTANDelta_2_1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTANDelta_2_1.Size = New System.Drawing.Size(645, 425)
        Me.tbpgTANDelta_2_1.TabIndex = 1
        Me.tbpgTANDelta_2_1.Text = "Graphical representation"
        Me.tbpgTANDelta_2_1.UseVisualStyleBackColor = True
        '
        'pnlTD_GraphResults
        '
        Me.pnlTD_GraphResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTD_GraphResults.AutoScroll = True
        Me.pnlTD_GraphResults.Controls.Add(Me.chartTANDelta)
        Me.pnlTD_GraphResults.Controls.Add(Me.Splitter1)
        Me.pnlTD_GraphResults.Controls.Add(Me.chartCapacitance)
        Me.pnlTD_GraphResults.Location = New System.Drawing.Point(3, 3)
        Me.pnlTD_GraphResults.Name = "pnlTD_GraphResults"
        Me.pnlTD_GraphResults.Size = New System.Drawing.Size(639, 419)
        Me.pnlTD_GraphResults.TabIndex = 0
        '
        'chartTANDelta
        '
        Me.chartTANDelta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chartTANDelta.ContextMenuStrip = Me.ctxMenuStrip1
        Me.chartTANDelta.LegendBackColor = System.Drawing.Color.White
        Me.chartTANDelta.LegendSize = 60
        Me.chartTANDelta.LegendVisible = False
        Me.chartTANDelta.Location = New System.Drawing.Point(0, 320)
        Me.chartTANDelta.Margin = New System.Windows.Forms.Padding(6)
        Me.chartTANDelta.Name = "chartTANDelta"
        Me.chartTANDelta.SelectionMode = False
        Me.chartTANDelta.Size = New System.Drawing.Size(347, 330)
        Me.chartTANDelta.TabIndex = 3
        '
        'ctxMenuStrip1
        '
        Me.ctxMenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ctxMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportGraphToolStripMenuItem})
        Me.ctxMenuStrip1.Name = "ctxMenuStrip1"
        Me.ctxMenuStrip1.Size = New System.Drawing.Size(142, 26)
        '
        'ExportGraphToolStripMenuItem
        '
        Me.ExportGraphToolStripMenuItem.Name = "ExportGraphToolStripMenuItem"
        Me.ExportGraphToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.ExportGraphToolStripMenuItem.Text = "Export graph"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(622, 2)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'chartCapacitance
        '
        Me.chartCapacitance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chartCapacitance.ContextMenuStrip = Me.ctxMenuStrip1
        Me.chartCapacitance.LegendBackColor = System.Drawing.Color.White
        Me.chartCapacitance.LegendSize = 60
        Me.chartCapacitance.LegendVisible = False
        Me.chartCapacitance.Location = New System.Drawing.Point(0, 3)
        Me.chartCapacitance.Margin = New System.Windows.Forms.Padding(6)
        Me.chartCapacitance.Name = "chartCapacitance"
        Me.chartCapacitance.SelectionMode = False
        Me.chartCapacitance.Size = New System.Drawing.Size(330, 311)
        Me.chartCapacitance.TabIndex = 1
        '
        'tbcTANDelta_1
        '
        Me.tbcTANDelta_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation2.AnimateOnlyDifferences = False
        Animation2.BlindCoeff = CType(resources.GetObject("Animation2.BlindCoeff"), System.Drawing.PointF)
        Animation2.LeafCoeff = 0!
        Animation2.MaxTime = 1.0!
        Animation2.MinTime = 0!
        Animation2.MosaicCoeff = CType(resources.GetObject("Animation2.MosaicCoeff"), System.Drawing.PointF)
        Animation2.MosaicShift = CType(resources.GetObject("Animation2.MosaicShift"), System.Drawing.PointF)
        Animation2.MosaicSize = 0
        Animation2.Padding = New System.Windows.Forms.Padding(0)
        Animation2.RotateCoeff = 0!
        Animation2.RotateLimit = 0!
        Animation2.ScaleCoeff = CType(resources.GetObject("Animation2.ScaleCoeff"), System.Drawing.PointF)
        Animation2.SlideCoeff = CType(resources.GetObject("Animation2.SlideCoeff"), System.Drawing.PointF)
        Animation2.TimeCoeff = 1.0!
        Animation2.TransparencyCoeff = 0!
        Me.tbcTANDelta_1.Animation = Animation2
        Me.tbcTANDelta_1.Controls.Add(Me.tbpgTANDelta1)
        Me.tbcTANDelta_1.Controls.Add(Me.tbpgTANDelta2)
        Me.tbcTANDelta_1.Location = New System.Drawing.Point(9, 130)
        Me.tbcTANDelta_1.Name = "tbcTANDelta_1"
        Me.tbcTANDelta_1.SelectedIndex = 0
        Me.tbcTANDelta_1.Size = New System.Drawing.Size(653, 180)
        Me.tbcTANDelta_1.TabIndex = 29
        '
        'tbpgTANDelta1
        '
        Me.tbpgTANDelta1.BackColor = System.Drawing.Color.Transparent
        Me.tbpgTANDelta1.Controls.Add(Me.gboTestValues)
        Me.tbpgTANDelta1.Controls.Add(Me.gboTestSweep)
        Me.tbpgTANDelta1.Controls.Add(Me.gboNominals)
        Me.tbpgTANDelta1.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTANDelta1.Name = "tbpgTANDelta1"
        Me.tbpgTANDelta1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTANDelta1.Size = New System.Drawing.Size(645, 153)
        Me.tbpgTANDelta1.TabIndex = 0
        Me.tbpgTANDelta1.Text = "Test settings"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.griValues)
        Me.gboTestValues.Controls.Add(Me.txtFrequency)
        Me.gboTestValues.Controls.Add(Me.txtVoltage)
        Me.gboTestValues.Controls.Add(Me.lblVoltage)
        Me.gboTestValues.Controls.Add(Me.lblFrequency)
        Me.gboTestValues.Controls.Add(Me.cmbSweepMode)
        Me.gboTestValues.Location = New System.Drawing.Point(314, 11)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(325, 130)
        Me.gboTestValues.TabIndex = 3
        Me.gboTestValues.TabStop = False
        '
        'griValues
        '
        Me.griValues.AllowUserToAddRows = False
        Me.griValues.AllowUserToDeleteRows = False
        Me.griValues.AllowUserToResizeColumns = False
        Me.griValues.AllowUserToResizeRows = False
        Me.griValues.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griValues.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.griValues.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griValues.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colValuesNumber, Me.colValuesValue, Me.colValuesRawValue})
        Me.griValues.ContextMenuStrip = Me.ctxVoltageFrequency
        Me.griValues.Location = New System.Drawing.Point(167, 12)
        Me.griValues.MultiSelect = False
        Me.griValues.Name = "griValues"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griValues.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.griValues.RowHeadersVisible = False
        Me.griValues.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.griValues.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.griValues.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griValues.Size = New System.Drawing.Size(150, 112)
        Me.griValues.TabIndex = 32
        Me.griValues.Visible = False
        '
        'colValuesNumber
        '
        Me.colValuesNumber.HeaderText = "#"
        Me.colValuesNumber.Name = "colValuesNumber"
        Me.colValuesNumber.ReadOnly = True
        Me.colValuesNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colValuesNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colValuesNumber.Width = 60
        '
        'colValuesValue
        '
        Me.colValuesValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colValuesValue.HeaderText = "---"
        Me.colValuesValue.Name = "colValuesValue"
        Me.colValuesValue.ReadOnly = True
        Me.colValuesValue.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colValuesValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colValuesRawValue
        '
        Me.colValuesRawValue.HeaderText = "Raw"
        Me.colValuesRawValue.Name = "colValuesRawValue"
        Me.colValuesRawValue.ReadOnly = True
        Me.colValuesRawValue.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colValuesRawValue.Visible = False
        '
        'ctxVoltageFrequency
        '
        Me.ctxVoltageFrequency.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ctxVoltageFrequency.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxVoltageFrequencyAdd, Me.ctxVoltageFrequencyRemove})
        Me.ctxVoltageFrequency.Name = "ctxVoltageFrequency"
        Me.ctxVoltageFrequency.Size = New System.Drawing.Size(118, 48)
        '
        'ctxVoltageFrequencyAdd
        '
        Me.ctxVoltageFrequencyAdd.Name = "ctxVoltageFrequencyAdd"
        Me.ctxVoltageFrequencyAdd.Size = New System.Drawing.Size(117, 22)
        Me.ctxVoltageFrequencyAdd.Text = "Add"
        '
        'ctxVoltageFrequencyRemove
        '
        Me.ctxVoltageFrequencyRemove.Name = "ctxVoltageFrequencyRemove"
        Me.ctxVoltageFrequencyRemove.Size = New System.Drawing.Size(117, 22)
        Me.ctxVoltageFrequencyRemove.Text = "Remove"
        '
        'txtFrequency
        '
        Me.txtFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.Location = New System.Drawing.Point(61, 95)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.PT_CtrlBlinkTime = 300
        Me.txtFrequency.PT_CtrlEnableBlink = False
        Me.txtFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFrequency.PT_CtrlHasFocus = False
        Me.txtFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFrequency.PT_Multiplier = 1.0R
        Me.txtFrequency.PT_ShowBackground = True
        Me.txtFrequency.PT_ShowBtnCopy = False
        Me.txtFrequency.PT_SourceValue = 1.0R
        Me.txtFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrequency.PT_TxtFormatPrecision = 1
        Me.txtFrequency.PT_TxtIncStepsBig = 1.0R
        Me.txtFrequency.PT_TxtIncStepsLittle = 0.1R
        Me.txtFrequency.PT_TxtMaxValue = 500.0R
        Me.txtFrequency.PT_TxtMinValue = 1.0R
        Me.txtFrequency.PT_TxtPrecision = 1
        Me.txtFrequency.PT_TxtReadOnly = False
        Me.txtFrequency.PT_TxtUnitsText = "Hz"
        Me.txtFrequency.PT_TxtValue = 50.0R
        Me.txtFrequency.Size = New System.Drawing.Size(100, 28)
        Me.txtFrequency.TabIndex = 31
        '
        'txtVoltage
        '
        Me.txtVoltage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoltage.Location = New System.Drawing.Point(61, 61)
        Me.txtVoltage.Name = "txtVoltage"
        Me.txtVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVoltage.PT_CtrlBlinkTime = 300
        Me.txtVoltage.PT_CtrlEnableBlink = False
        Me.txtVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVoltage.PT_CtrlHasFocus = False
        Me.txtVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVoltage.PT_Multiplier = 1.0R
        Me.txtVoltage.PT_ShowBackground = True
        Me.txtVoltage.PT_ShowBtnCopy = False
        Me.txtVoltage.PT_SourceValue = 0.001R
        Me.txtVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVoltage.PT_TxtFormatPrecision = 1
        Me.txtVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtVoltage.PT_TxtMaxValue = 12000.0R
        Me.txtVoltage.PT_TxtMinValue = 0.001R
        Me.txtVoltage.PT_TxtPrecision = 1
        Me.txtVoltage.PT_TxtReadOnly = False
        Me.txtVoltage.PT_TxtUnitsText = "V"
        Me.txtVoltage.PT_TxtValue = 50.0R
        Me.txtVoltage.Size = New System.Drawing.Size(100, 28)
        Me.txtVoltage.TabIndex = 30
        '
        'lblVoltage
        '
        Me.lblVoltage.AutoSize = True
        Me.lblVoltage.Location = New System.Drawing.Point(9, 67)
        Me.lblVoltage.Name = "lblVoltage"
        Me.lblVoltage.Size = New System.Drawing.Size(15, 14)
        Me.lblVoltage.TabIndex = 29
        Me.lblVoltage.Text = "V"
        '
        'lblFrequency
        '
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Location = New System.Drawing.Point(9, 101)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(11, 14)
        Me.lblFrequency.TabIndex = 28
        Me.lblFrequency.Text = "f"
        '
        'cmbSweepMode
        '
        Me.cmbSweepMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSweepMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSweepMode.FormattingEnabled = True
        Me.cmbSweepMode.Location = New System.Drawing.Point(61, 29)
        Me.cmbSweepMode.Name = "cmbSweepMode"
        Me.cmbSweepMode.Size = New System.Drawing.Size(100, 22)
        Me.cmbSweepMode.TabIndex = 26
        '
        'gboTestSweep
        '
        Me.gboTestSweep.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestSweep.Controls.Add(Me.rdFrequency)
        Me.gboTestSweep.Controls.Add(Me.rdVoltage)
        Me.gboTestSweep.Controls.Add(Me.rdNone)
        Me.gboTestSweep.Location = New System.Drawing.Point(215, 11)
        Me.gboTestSweep.Name = "gboTestSweep"
        Me.gboTestSweep.Size = New System.Drawing.Size(100, 130)
        Me.gboTestSweep.TabIndex = 2
        Me.gboTestSweep.TabStop = False
        '
        'rdFrequency
        '
        Me.rdFrequency.AutoSize = True
        Me.rdFrequency.Location = New System.Drawing.Point(9, 94)
        Me.rdFrequency.Name = "rdFrequency"
        Me.rdFrequency.Size = New System.Drawing.Size(63, 18)
        Me.rdFrequency.TabIndex = 2
        Me.rdFrequency.Text = "<- f ->"
        Me.rdFrequency.UseVisualStyleBackColor = True
        '
        'rdVoltage
        '
        Me.rdVoltage.AutoSize = True
        Me.rdVoltage.Location = New System.Drawing.Point(9, 60)
        Me.rdVoltage.Name = "rdVoltage"
        Me.rdVoltage.Size = New System.Drawing.Size(67, 18)
        Me.rdVoltage.TabIndex = 1
        Me.rdVoltage.Text = "<- V ->"
        Me.rdVoltage.UseVisualStyleBackColor = True
        '
        'rdNone
        '
        Me.rdNone.AutoSize = True
        Me.rdNone.Checked = True
        Me.rdNone.Location = New System.Drawing.Point(9, 26)
        Me.rdNone.Name = "rdNone"
        Me.rdNone.Size = New System.Drawing.Size(57, 18)
        Me.rdNone.TabIndex = 0
        Me.rdNone.TabStop = True
        Me.rdNone.Text = "Single"
        Me.rdNone.UseVisualStyleBackColor = True
        '
        'tbpgTANDelta2
        '
        Me.tbpgTANDelta2.BackColor = System.Drawing.Color.Transparent
        Me.tbpgTANDelta2.Controls.Add(Me.gboAmbientCond)
        Me.tbpgTANDelta2.Controls.Add(Me.gboBushing)
        Me.tbpgTANDelta2.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTANDelta2.Name = "tbpgTANDelta2"
        Me.tbpgTANDelta2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTANDelta2.Size = New System.Drawing.Size(645, 153)
        Me.tbpgTANDelta2.TabIndex = 1
        Me.tbpgTANDelta2.Text = "Temperature comp."
        '
        'gboBushing
        '
        Me.gboBushing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboBushing.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboBushing.Controls.Add(Me.lblBushingType)
        Me.gboBushing.Controls.Add(Me.cmbBushingType)
        Me.gboBushing.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboBushing.Location = New System.Drawing.Point(251, 14)
        Me.gboBushing.Name = "gboBushing"
        Me.gboBushing.Size = New System.Drawing.Size(387, 130)
        Me.gboBushing.TabIndex = 28
        Me.gboBushing.TabStop = False
        Me.gboBushing.Text = " Bushing"
        '
        'lblBushingType
        '
        Me.lblBushingType.AutoSize = True
        Me.lblBushingType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBushingType.Location = New System.Drawing.Point(9, 29)
        Me.lblBushingType.Name = "lblBushingType"
        Me.lblBushingType.Size = New System.Drawing.Size(35, 14)
        Me.lblBushingType.TabIndex = 25
        Me.lblBushingType.Text = "Type"
        '
        'cmbBushingType
        '
        Me.cmbBushingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBushingType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBushingType.FormattingEnabled = True
        Me.cmbBushingType.Location = New System.Drawing.Point(130, 26)
        Me.cmbBushingType.Name = "cmbBushingType"
        Me.cmbBushingType.Size = New System.Drawing.Size(100, 22)
        Me.cmbBushingType.TabIndex = 0
        '
        'cmbTDCapacitance
        '
        Me.cmbTDCapacitance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTDCapacitance.FormattingEnabled = True
        Me.cmbTDCapacitance.Location = New System.Drawing.Point(329, 105)
        Me.cmbTDCapacitance.Name = "cmbTDCapacitance"
        Me.cmbTDCapacitance.Size = New System.Drawing.Size(163, 22)
        Me.cmbTDCapacitance.TabIndex = 27
        '
        'cmbTDTestType
        '
        Me.cmbTDTestType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTDTestType.FormattingEnabled = True
        Me.cmbTDTestType.Location = New System.Drawing.Point(141, 105)
        Me.cmbTDTestType.Name = "cmbTDTestType"
        Me.cmbTDTestType.Size = New System.Drawing.Size(163, 22)
        Me.cmbTDTestType.TabIndex = 26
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
        'ucTANDeltaAuto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.PnlTANDelta)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucTANDeltaAuto"
        Me.Size = New System.Drawing.Size(677, 777)
        Me.gboTests.ResumeLayout(False)
        CType(Me.griTests, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuTest.ResumeLayout(False)
        Me.gboNominals.ResumeLayout(False)
        Me.gboNominals.PerformLayout()
        Me.gboAmbientCond.ResumeLayout(False)
        Me.gboAmbientCond.PerformLayout()
        Me.PnlTANDelta.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tbcTANDelta_2.ResumeLayout(False)
        Me.tbpgTANDelta_2_0.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gboResults.ResumeLayout(False)
        CType(Me.griTestsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxResults.ResumeLayout(False)
        Me.tbpgTANDelta_2_1.ResumeLayout(False)
        Me.pnlTD_GraphResults.ResumeLayout(False)
        Me.ctxMenuStrip1.ResumeLayout(False)
        Me.tbcTANDelta_1.ResumeLayout(False)
        Me.tbpgTANDelta1.ResumeLayout(False)
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        CType(Me.griValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxVoltageFrequency.ResumeLayout(False)
        Me.gboTestSweep.ResumeLayout(False)
        Me.gboTestSweep.PerformLayout()
        Me.tbpgTANDelta2.ResumeLayout(False)
        Me.gboBushing.ResumeLayout(False)
        Me.gboBushing.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
