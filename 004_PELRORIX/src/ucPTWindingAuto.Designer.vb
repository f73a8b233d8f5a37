Partial Class ucPTWindingAuto
    Inherits System.Windows.Forms.UserControl

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTWindingAuto))
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlPTWindingAuto = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.gbMeasureVoltage = New System.Windows.Forms.GroupBox()
        Me.rbVoltage300 = New System.Windows.Forms.RadioButton()
        Me.rbVoltage10 = New System.Windows.Forms.RadioButton()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.tbcMeasures = New DPFormLibraryNS.TabControlEx()
        Me.tbpgMeasures_0 = New System.Windows.Forms.TabPage()
        Me.griMeasures = New System.Windows.Forms.DataGridView()
        Me.colMeasExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colMeasPhase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasTestDir = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colMeasItest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasIDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasVDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasRmeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasRcomp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasRnom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasErrorR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasDev100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasRipple = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasSlope = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeasEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tbpgMeasures_1 = New System.Windows.Forms.TabPage()
        Me.chartWinding = New CustomChart.CustomChart()
        Me.ctxMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlGraphMeasures_0 = New System.Windows.Forms.Panel()
        Me.chkGraphC = New System.Windows.Forms.CheckBox()
        Me.chkGraphB = New System.Windows.Forms.CheckBox()
        Me.chkGraphA = New System.Windows.Forms.CheckBox()
        Me.cmbGraphYAxis = New DPFormLibraryNS.FlatComboBox()
        Me.tbpgMeasures_2 = New System.Windows.Forms.TabPage()
        Me.btnPlotDownResetZoom = New System.Windows.Forms.Button()
        Me.cmbPlotDownZoomType = New System.Windows.Forms.ComboBox()
        Me.btnManageTimesDown = New System.Windows.Forms.Button()
        Me.cmbPlotDownSource = New System.Windows.Forms.ComboBox()
        Me.plotDown = New OxyPlot.WindowsForms.Plot()
        Me.Plot1 = New OxyPlot.WindowsForms.Plot()
        Me.tbpgMeasures_3 = New System.Windows.Forms.TabPage()
        Me.btnPlotUpResetZoom = New System.Windows.Forms.Button()
        Me.cmbPlotUpZoomType = New System.Windows.Forms.ComboBox()
        Me.btnManageTimesUp = New System.Windows.Forms.Button()
        Me.plotUp = New OxyPlot.WindowsForms.Plot()
        Me.cmbPlotUpSource = New System.Windows.Forms.ComboBox()
        Me.Ext_Seconds = New Ext_Controls.Ext_Textbox()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.gboSTCS = New System.Windows.Forms.GroupBox()
        Me.chkSTCS = New System.Windows.Forms.CheckBox()
        Me.PnlTapChanger = New System.Windows.Forms.Panel()
        Me.chkSkipOLTC = New System.Windows.Forms.CheckBox()
        Me.lblSkipOLTC = New System.Windows.Forms.Label()
        Me.lblLineSep1 = New System.Windows.Forms.Label()
        Me.lblBothDirections = New System.Windows.Forms.Label()
        Me.imgBothDirections = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSTCSActualTap = New System.Windows.Forms.Label()
        Me.cmbSTCSActualTap = New DPFormLibraryNS.FlatComboBox()
        Me.txtSTCSPulse = New Ext_Controls.Ext_Textbox()
        Me.lblSTCSPulse = New System.Windows.Forms.Label()
        Me.lblSTCSStopTap = New System.Windows.Forms.Label()
        Me.cmbSTCSPhase = New DPFormLibraryNS.FlatComboBox()
        Me.lblSTCSStartTap = New System.Windows.Forms.Label()
        Me.lblSTCSAutoPhase = New System.Windows.Forms.Label()
        Me.lblSTCSAutoTap = New System.Windows.Forms.Label()
        Me.cmbSTCSStartTap = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSTCSAutoPhase = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSTCSStopTap = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSTCSAutoTap = New DPFormLibraryNS.FlatComboBox()
        Me.gboCompensation = New System.Windows.Forms.GroupBox()
        Me.txtTempReferenceTemp = New Ext_Controls.Ext_Textbox()
        Me.txtTempAmbientTemp = New Ext_Controls.Ext_Textbox()
        Me.cmbMaterial = New DPFormLibraryNS.FlatComboBox()
        Me.lblMaterial = New System.Windows.Forms.Label()
        Me.rdTempCelsius = New System.Windows.Forms.RadioButton()
        Me.rdTempFahrenheit = New System.Windows.Forms.RadioButton()
        Me.chkTempCompensation = New System.Windows.Forms.CheckBox()
        Me.lblTempAmbientTemp = New System.Windows.Forms.Label()
        Me.lblTempReferenceTemp = New System.Windows.Forms.Label()
        Me.cmbGroup = New DPFormLibraryNS.FlatComboBox()
        Me.gboNominals = New System.Windows.Forms.GroupBox()
        Me.txtNomResistance = New Ext_Controls.Ext_Textbox()
        Me.cmbTap = New DPFormLibraryNS.FlatComboBox()
        Me.cmbPTOnePhase = New DPFormLibraryNS.FlatComboBox()
        Me.cmbPTPhases = New DPFormLibraryNS.FlatComboBox()
        Me.lblNomResistance = New System.Windows.Forms.Label()
        Me.lblTap = New System.Windows.Forms.Label()
        Me.cmbWindingSide = New DPFormLibraryNS.FlatComboBox()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestMaxRes = New Ext_Controls.Ext_Textbox()
        Me.lblTestMaxRes = New System.Windows.Forms.Label()
        Me.txtTestMinRes = New Ext_Controls.Ext_Textbox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.lblTestMinRes = New System.Windows.Forms.Label()
        Me.lblRatioType = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.imgTestDir = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlPTWindingAuto.SuspendLayout()
        Me.gbMeasureVoltage.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tbcMeasures.SuspendLayout()
        Me.tbpgMeasures_0.SuspendLayout()
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgMeasures_1.SuspendLayout()
        Me.ctxMenuStrip1.SuspendLayout()
        Me.pnlGraphMeasures_0.SuspendLayout()
        Me.tbpgMeasures_2.SuspendLayout()
        Me.tbpgMeasures_3.SuspendLayout()
        Me.gboSTCS.SuspendLayout()
        Me.PnlTapChanger.SuspendLayout()
        Me.gboCompensation.SuspendLayout()
        Me.gboNominals.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPTWindingAuto
        '
        Me.pnlPTWindingAuto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPTWindingAuto.AutoScroll = True
        Me.pnlPTWindingAuto.Controls.Add(Me.btnHelp)
        Me.pnlPTWindingAuto.Controls.Add(Me.Splitter1)
        Me.pnlPTWindingAuto.Controls.Add(Me.gbMeasureVoltage)
        Me.pnlPTWindingAuto.Controls.Add(Me.lblHeader)
        Me.pnlPTWindingAuto.Controls.Add(Me.Panel2)
        Me.pnlPTWindingAuto.Controls.Add(Me.GroupBox1)
        Me.pnlPTWindingAuto.Controls.Add(Me.Ext_Seconds)
        Me.pnlPTWindingAuto.Controls.Add(Me.chkAuto)
        Me.pnlPTWindingAuto.Controls.Add(Me.gboSTCS)
        Me.pnlPTWindingAuto.Controls.Add(Me.gboCompensation)
        Me.pnlPTWindingAuto.Controls.Add(Me.cmbGroup)
        Me.pnlPTWindingAuto.Controls.Add(Me.gboNominals)
        Me.pnlPTWindingAuto.Controls.Add(Me.cmbWindingSide)
        Me.pnlPTWindingAuto.Controls.Add(Me.gboTestValues)
        Me.pnlPTWindingAuto.Controls.Add(Me.lblRatioType)
        Me.pnlPTWindingAuto.Location = New System.Drawing.Point(0, 0)
        Me.pnlPTWindingAuto.Name = "pnlPTWindingAuto"
        Me.pnlPTWindingAuto.Size = New System.Drawing.Size(693, 803)
        Me.pnlPTWindingAuto.TabIndex = 20
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 103)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 65
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 24)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 779)
        Me.Splitter1.TabIndex = 58
        Me.Splitter1.TabStop = False
        '
        'gbMeasureVoltage
        '
        Me.gbMeasureVoltage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gbMeasureVoltage.Controls.Add(Me.rbVoltage300)
        Me.gbMeasureVoltage.Controls.Add(Me.rbVoltage10)
        Me.gbMeasureVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMeasureVoltage.Location = New System.Drawing.Point(240, 144)
        Me.gbMeasureVoltage.Name = "gbMeasureVoltage"
        Me.gbMeasureVoltage.Size = New System.Drawing.Size(74, 114)
        Me.gbMeasureVoltage.TabIndex = 57
        Me.gbMeasureVoltage.TabStop = False
        Me.gbMeasureVoltage.Text = "Measure"
        '
        'rbVoltage300
        '
        Me.rbVoltage300.AutoSize = True
        Me.rbVoltage300.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVoltage300.Location = New System.Drawing.Point(11, 86)
        Me.rbVoltage300.Name = "rbVoltage300"
        Me.rbVoltage300.Size = New System.Drawing.Size(54, 18)
        Me.rbVoltage300.TabIndex = 16
        Me.rbVoltage300.Text = "300V"
        Me.rbVoltage300.UseVisualStyleBackColor = True
        '
        'rbVoltage10
        '
        Me.rbVoltage10.AutoSize = True
        Me.rbVoltage10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVoltage10.Location = New System.Drawing.Point(11, 28)
        Me.rbVoltage10.Name = "rbVoltage10"
        Me.rbVoltage10.Size = New System.Drawing.Size(47, 18)
        Me.rbVoltage10.TabIndex = 15
        Me.rbVoltage10.Text = "10V"
        Me.rbVoltage10.UseVisualStyleBackColor = True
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
        Me.lblHeader.Size = New System.Drawing.Size(693, 24)
        Me.lblHeader.TabIndex = 56
        Me.lblHeader.Text = "PTs - Winding Resistance and Tap changer test"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(693, 75)
        Me.Panel2.TabIndex = 55
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"), System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(344, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 49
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
        Me.btnClear.TabIndex = 48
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
        Me.btnEvaluate.TabIndex = 47
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(607, -4)
        Me.UcFlash1.Margin = New System.Windows.Forms.Padding(6)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(86, 74)
        Me.UcFlash1.TabIndex = 46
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
        Me.btnAddTap.Text = "Add tap to test plan"
        Me.btnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddTap.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.btnExportExcel)
        Me.GroupBox1.Controls.Add(Me.tbcMeasures)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 408)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 388)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Results"
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.Location = New System.Drawing.Point(588, 8)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(100, 28)
        Me.btnExportExcel.TabIndex = 62
        Me.btnExportExcel.Text = "Export Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = True
        '
        'tbcMeasures
        '
        Me.tbcMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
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
        Me.tbcMeasures.Animation = Animation1
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_0)
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_1)
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_2)
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_3)
        Me.tbcMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcMeasures.Location = New System.Drawing.Point(6, 15)
        Me.tbcMeasures.Name = "tbcMeasures"
        Me.tbcMeasures.SelectedIndex = 0
        Me.tbcMeasures.Size = New System.Drawing.Size(680, 367)
        Me.tbcMeasures.TabIndex = 32
        '
        'tbpgMeasures_0
        '
        Me.tbpgMeasures_0.Controls.Add(Me.griMeasures)
        Me.tbpgMeasures_0.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_0.Name = "tbpgMeasures_0"
        Me.tbpgMeasures_0.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgMeasures_0.Size = New System.Drawing.Size(672, 340)
        Me.tbpgMeasures_0.TabIndex = 0
        Me.tbpgMeasures_0.Text = "Data results"
        Me.tbpgMeasures_0.UseVisualStyleBackColor = True
        '
        'griMeasures
        '
        Me.griMeasures.AllowUserToAddRows = False
        Me.griMeasures.AllowUserToDeleteRows = False
        Me.griMeasures.AllowUserToResizeColumns = False
        Me.griMeasures.AllowUserToResizeRows = False
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle45
        Me.griMeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griMeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMeasExecuted, Me.colMeasPhase, Me.colMeasTestDir, Me.colMeasItest, Me.colMeasIDC, Me.colMeasVDC, Me.colMeasTime, Me.colMeasRmeas, Me.colMeasRcomp, Me.colMeasRnom, Me.colMeasErrorR, Me.colMeasDev100, Me.colMeasRipple, Me.colMeasSlope, Me.colMeasEvaluated})
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle55.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle55.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle55.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griMeasures.DefaultCellStyle = DataGridViewCellStyle55
        Me.griMeasures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griMeasures.Location = New System.Drawing.Point(3, 3)
        Me.griMeasures.Name = "griMeasures"
        Me.griMeasures.ReadOnly = True
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle56.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle56.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle56.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle56.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.RowHeadersDefaultCellStyle = DataGridViewCellStyle56
        Me.griMeasures.RowHeadersVisible = False
        Me.griMeasures.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.griMeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griMeasures.Size = New System.Drawing.Size(666, 334)
        Me.griMeasures.TabIndex = 1
        '
        'colMeasExecuted
        '
        Me.colMeasExecuted.DataPropertyName = "colMeasExecuted"
        Me.colMeasExecuted.HeaderText = ""
        Me.colMeasExecuted.Name = "colMeasExecuted"
        Me.colMeasExecuted.ReadOnly = True
        Me.colMeasExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMeasExecuted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMeasExecuted.Width = 24
        '
        'colMeasPhase
        '
        Me.colMeasPhase.DataPropertyName = "colMeasPhase"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMeasPhase.DefaultCellStyle = DataGridViewCellStyle57
        Me.colMeasPhase.HeaderText = "Phase"
        Me.colMeasPhase.Name = "colMeasPhase"
        Me.colMeasPhase.ReadOnly = True
        Me.colMeasPhase.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colMeasPhase.Width = 40
        '
        'colMeasTestDir
        '
        Me.colMeasTestDir.DataPropertyName = "colMeasTestDir"
        Me.colMeasTestDir.HeaderText = ""
        Me.colMeasTestDir.Name = "colMeasTestDir"
        Me.colMeasTestDir.ReadOnly = True
        Me.colMeasTestDir.Width = 24
        '
        'colMeasItest
        '
        Me.colMeasItest.DataPropertyName = "colMeasItest"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasItest.DefaultCellStyle = DataGridViewCellStyle58
        Me.colMeasItest.HeaderText = "I test [A]"
        Me.colMeasItest.Name = "colMeasItest"
        Me.colMeasItest.ReadOnly = True
        Me.colMeasItest.Width = 80
        '
        'colMeasIDC
        '
        Me.colMeasIDC.DataPropertyName = "colMeasIDC"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasIDC.DefaultCellStyle = DataGridViewCellStyle59
        Me.colMeasIDC.HeaderText = "I DC [A]"
        Me.colMeasIDC.Name = "colMeasIDC"
        Me.colMeasIDC.ReadOnly = True
        Me.colMeasIDC.Width = 80
        '
        'colMeasVDC
        '
        Me.colMeasVDC.DataPropertyName = "colMeasVDC"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasVDC.DefaultCellStyle = DataGridViewCellStyle60
        Me.colMeasVDC.HeaderText = "V DC [V]"
        Me.colMeasVDC.Name = "colMeasVDC"
        Me.colMeasVDC.ReadOnly = True
        Me.colMeasVDC.Width = 80
        '
        'colMeasTime
        '
        Me.colMeasTime.DataPropertyName = "colMeasTime"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasTime.DefaultCellStyle = DataGridViewCellStyle61
        Me.colMeasTime.HeaderText = "Time [s]"
        Me.colMeasTime.Name = "colMeasTime"
        Me.colMeasTime.ReadOnly = True
        Me.colMeasTime.Width = 80
        '
        'colMeasRmeas
        '
        Me.colMeasRmeas.DataPropertyName = "colMeasRmeas"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasRmeas.DefaultCellStyle = DataGridViewCellStyle62
        Me.colMeasRmeas.HeaderText = "R meas [Ω]"
        Me.colMeasRmeas.Name = "colMeasRmeas"
        Me.colMeasRmeas.ReadOnly = True
        Me.colMeasRmeas.Width = 80
        '
        'colMeasRcomp
        '
        Me.colMeasRcomp.DataPropertyName = "colMeasRcomp"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasRcomp.DefaultCellStyle = DataGridViewCellStyle63
        Me.colMeasRcomp.HeaderText = "R comp [Ω]"
        Me.colMeasRcomp.Name = "colMeasRcomp"
        Me.colMeasRcomp.ReadOnly = True
        Me.colMeasRcomp.Width = 80
        '
        'colMeasRnom
        '
        Me.colMeasRnom.DataPropertyName = "colMeasRnom"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasRnom.DefaultCellStyle = DataGridViewCellStyle64
        Me.colMeasRnom.HeaderText = "R nom [Ω]"
        Me.colMeasRnom.Name = "colMeasRnom"
        Me.colMeasRnom.ReadOnly = True
        Me.colMeasRnom.Width = 80
        '
        'colMeasErrorR
        '
        Me.colMeasErrorR.DataPropertyName = "colMeasErrorR"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasErrorR.DefaultCellStyle = DataGridViewCellStyle46
        Me.colMeasErrorR.HeaderText = "Error [Ω]"
        Me.colMeasErrorR.Name = "colMeasErrorR"
        Me.colMeasErrorR.ReadOnly = True
        Me.colMeasErrorR.Width = 80
        '
        'colMeasDev100
        '
        Me.colMeasDev100.DataPropertyName = "colMeasDev100"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasDev100.DefaultCellStyle = DataGridViewCellStyle47
        Me.colMeasDev100.HeaderText = "Dev [%]"
        Me.colMeasDev100.Name = "colMeasDev100"
        Me.colMeasDev100.ReadOnly = True
        Me.colMeasDev100.Width = 80
        '
        'colMeasRipple
        '
        Me.colMeasRipple.DataPropertyName = "colMeasRipple"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasRipple.DefaultCellStyle = DataGridViewCellStyle48
        Me.colMeasRipple.HeaderText = "Ripple [%]"
        Me.colMeasRipple.Name = "colMeasRipple"
        Me.colMeasRipple.ReadOnly = True
        Me.colMeasRipple.Width = 80
        '
        'colMeasSlope
        '
        Me.colMeasSlope.DataPropertyName = "colMeasSlope"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMeasSlope.DefaultCellStyle = DataGridViewCellStyle49
        Me.colMeasSlope.HeaderText = "Slope [A/s]"
        Me.colMeasSlope.Name = "colMeasSlope"
        Me.colMeasSlope.ReadOnly = True
        Me.colMeasSlope.Width = 80
        '
        'colMeasEvaluated
        '
        Me.colMeasEvaluated.DataPropertyName = "colMeasEvaluated"
        Me.colMeasEvaluated.HeaderText = ""
        Me.colMeasEvaluated.Name = "colMeasEvaluated"
        Me.colMeasEvaluated.ReadOnly = True
        Me.colMeasEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMeasEvaluated.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMeasEvaluated.Width = 24
        '
        'tbpgMeasures_1
        '
        Me.tbpgMeasures_1.Controls.Add(Me.chartWinding)
        Me.tbpgMeasures_1.Controls.Add(Me.pnlGraphMeasures_0)
        Me.tbpgMeasures_1.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_1.Name = "tbpgMeasures_1"
        Me.tbpgMeasures_1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgMeasures_1.Size = New System.Drawing.Size(672, 340)
        Me.tbpgMeasures_1.TabIndex = 1
        Me.tbpgMeasures_1.Text = "Graphical representation"
        Me.tbpgMeasures_1.UseVisualStyleBackColor = True
        '
        'chartWinding
        '
        Me.chartWinding.ContextMenuStrip = Me.ctxMenuStrip1
        Me.chartWinding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartWinding.LegendBackColor = System.Drawing.Color.White
        Me.chartWinding.LegendSize = 60
        Me.chartWinding.LegendVisible = False
        Me.chartWinding.Location = New System.Drawing.Point(130, 3)
        Me.chartWinding.Margin = New System.Windows.Forms.Padding(6)
        Me.chartWinding.Name = "chartWinding"
        Me.chartWinding.SelectionMode = False
        Me.chartWinding.Size = New System.Drawing.Size(539, 334)
        Me.chartWinding.TabIndex = 1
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
        'pnlGraphMeasures_0
        '
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphC)
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphB)
        Me.pnlGraphMeasures_0.Controls.Add(Me.chkGraphA)
        Me.pnlGraphMeasures_0.Controls.Add(Me.cmbGraphYAxis)
        Me.pnlGraphMeasures_0.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlGraphMeasures_0.Location = New System.Drawing.Point(3, 3)
        Me.pnlGraphMeasures_0.Name = "pnlGraphMeasures_0"
        Me.pnlGraphMeasures_0.Size = New System.Drawing.Size(127, 334)
        Me.pnlGraphMeasures_0.TabIndex = 0
        '
        'chkGraphC
        '
        Me.chkGraphC.AutoSize = True
        Me.chkGraphC.Location = New System.Drawing.Point(14, 106)
        Me.chkGraphC.Name = "chkGraphC"
        Me.chkGraphC.Size = New System.Drawing.Size(33, 18)
        Me.chkGraphC.TabIndex = 18
        Me.chkGraphC.Text = "C"
        Me.chkGraphC.UseVisualStyleBackColor = True
        '
        'chkGraphB
        '
        Me.chkGraphB.AutoSize = True
        Me.chkGraphB.Location = New System.Drawing.Point(14, 82)
        Me.chkGraphB.Name = "chkGraphB"
        Me.chkGraphB.Size = New System.Drawing.Size(33, 18)
        Me.chkGraphB.TabIndex = 17
        Me.chkGraphB.Text = "B"
        Me.chkGraphB.UseVisualStyleBackColor = True
        '
        'chkGraphA
        '
        Me.chkGraphA.AutoSize = True
        Me.chkGraphA.Location = New System.Drawing.Point(14, 58)
        Me.chkGraphA.Name = "chkGraphA"
        Me.chkGraphA.Size = New System.Drawing.Size(34, 18)
        Me.chkGraphA.TabIndex = 15
        Me.chkGraphA.Text = "A"
        Me.chkGraphA.UseVisualStyleBackColor = True
        '
        'cmbGraphYAxis
        '
        Me.cmbGraphYAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGraphYAxis.FormattingEnabled = True
        Me.cmbGraphYAxis.Location = New System.Drawing.Point(9, 16)
        Me.cmbGraphYAxis.Name = "cmbGraphYAxis"
        Me.cmbGraphYAxis.Size = New System.Drawing.Size(100, 22)
        Me.cmbGraphYAxis.TabIndex = 16
        '
        'tbpgMeasures_2
        '
        Me.tbpgMeasures_2.Controls.Add(Me.btnPlotDownResetZoom)
        Me.tbpgMeasures_2.Controls.Add(Me.cmbPlotDownZoomType)
        Me.tbpgMeasures_2.Controls.Add(Me.btnManageTimesDown)
        Me.tbpgMeasures_2.Controls.Add(Me.cmbPlotDownSource)
        Me.tbpgMeasures_2.Controls.Add(Me.plotDown)
        Me.tbpgMeasures_2.Controls.Add(Me.Plot1)
        Me.tbpgMeasures_2.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_2.Name = "tbpgMeasures_2"
        Me.tbpgMeasures_2.Size = New System.Drawing.Size(672, 340)
        Me.tbpgMeasures_2.TabIndex = 2
        Me.tbpgMeasures_2.Text = "OLTC Graph (Down)"
        Me.tbpgMeasures_2.UseVisualStyleBackColor = True
        '
        'btnPlotDownResetZoom
        '
        Me.btnPlotDownResetZoom.Location = New System.Drawing.Point(4, 74)
        Me.btnPlotDownResetZoom.Name = "btnPlotDownResetZoom"
        Me.btnPlotDownResetZoom.Size = New System.Drawing.Size(87, 45)
        Me.btnPlotDownResetZoom.TabIndex = 5
        Me.btnPlotDownResetZoom.Text = "Reset zoom"
        Me.btnPlotDownResetZoom.UseVisualStyleBackColor = True
        '
        'cmbPlotDownZoomType
        '
        Me.cmbPlotDownZoomType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlotDownZoomType.FormattingEnabled = True
        Me.cmbPlotDownZoomType.Location = New System.Drawing.Point(4, 46)
        Me.cmbPlotDownZoomType.Name = "cmbPlotDownZoomType"
        Me.cmbPlotDownZoomType.Size = New System.Drawing.Size(87, 22)
        Me.cmbPlotDownZoomType.TabIndex = 4
        '
        'btnManageTimesDown
        '
        Me.btnManageTimesDown.Location = New System.Drawing.Point(4, 125)
        Me.btnManageTimesDown.Name = "btnManageTimesDown"
        Me.btnManageTimesDown.Size = New System.Drawing.Size(87, 52)
        Me.btnManageTimesDown.TabIndex = 3
        Me.btnManageTimesDown.Text = "Manage timing"
        Me.btnManageTimesDown.UseVisualStyleBackColor = True
        '
        'cmbPlotDownSource
        '
        Me.cmbPlotDownSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlotDownSource.FormattingEnabled = True
        Me.cmbPlotDownSource.Location = New System.Drawing.Point(4, 18)
        Me.cmbPlotDownSource.Name = "cmbPlotDownSource"
        Me.cmbPlotDownSource.Size = New System.Drawing.Size(87, 22)
        Me.cmbPlotDownSource.TabIndex = 2
        '
        'plotDown
        '
        Me.plotDown.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plotDown.BackColor = System.Drawing.Color.White
        Me.plotDown.Location = New System.Drawing.Point(100, 4)
        Me.plotDown.Name = "plotDown"
        Me.plotDown.PanCursor = System.Windows.Forms.Cursors.Hand
        Me.plotDown.Size = New System.Drawing.Size(567, 333)
        Me.plotDown.TabIndex = 1
        Me.plotDown.ZoomHorizontalCursor = System.Windows.Forms.Cursors.SizeWE
        Me.plotDown.ZoomRectangleCursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.plotDown.ZoomVerticalCursor = System.Windows.Forms.Cursors.SizeNS
        '
        'Plot1
        '
        Me.Plot1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Plot1.BackColor = System.Drawing.Color.White
        Me.Plot1.Location = New System.Drawing.Point(4, 3)
        Me.Plot1.Name = "Plot1"
        Me.Plot1.PanCursor = System.Windows.Forms.Cursors.Hand
        Me.Plot1.Size = New System.Drawing.Size(663, 334)
        Me.Plot1.TabIndex = 0
        Me.Plot1.Text = "Plot1"
        Me.Plot1.ZoomHorizontalCursor = System.Windows.Forms.Cursors.SizeWE
        Me.Plot1.ZoomRectangleCursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.Plot1.ZoomVerticalCursor = System.Windows.Forms.Cursors.SizeNS
        '
        'tbpgMeasures_3
        '
        Me.tbpgMeasures_3.Controls.Add(Me.btnPlotUpResetZoom)
        Me.tbpgMeasures_3.Controls.Add(Me.cmbPlotUpZoomType)
        Me.tbpgMeasures_3.Controls.Add(Me.btnManageTimesUp)
        Me.tbpgMeasures_3.Controls.Add(Me.plotUp)
        Me.tbpgMeasures_3.Controls.Add(Me.cmbPlotUpSource)
        Me.tbpgMeasures_3.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_3.Name = "tbpgMeasures_3"
        Me.tbpgMeasures_3.Size = New System.Drawing.Size(672, 340)
        Me.tbpgMeasures_3.TabIndex = 3
        Me.tbpgMeasures_3.Text = "OLCT Graph (Up)"
        Me.tbpgMeasures_3.UseVisualStyleBackColor = True
        '
        'btnPlotUpResetZoom
        '
        Me.btnPlotUpResetZoom.Location = New System.Drawing.Point(4, 72)
        Me.btnPlotUpResetZoom.Name = "btnPlotUpResetZoom"
        Me.btnPlotUpResetZoom.Size = New System.Drawing.Size(87, 45)
        Me.btnPlotUpResetZoom.TabIndex = 7
        Me.btnPlotUpResetZoom.Text = "Reset zoom"
        Me.btnPlotUpResetZoom.UseVisualStyleBackColor = True
        '
        'cmbPlotUpZoomType
        '
        Me.cmbPlotUpZoomType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlotUpZoomType.FormattingEnabled = True
        Me.cmbPlotUpZoomType.Location = New System.Drawing.Point(4, 45)
        Me.cmbPlotUpZoomType.Name = "cmbPlotUpZoomType"
        Me.cmbPlotUpZoomType.Size = New System.Drawing.Size(87, 22)
        Me.cmbPlotUpZoomType.TabIndex = 6
        '
        'btnManageTimesUp
        '
        Me.btnManageTimesUp.Location = New System.Drawing.Point(4, 122)
        Me.btnManageTimesUp.Name = "btnManageTimesUp"
        Me.btnManageTimesUp.Size = New System.Drawing.Size(87, 52)
        Me.btnManageTimesUp.TabIndex = 3
        Me.btnManageTimesUp.Text = "Manage timing"
        Me.btnManageTimesUp.UseVisualStyleBackColor = True
        '
        'plotUp
        '
        Me.plotUp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plotUp.BackColor = System.Drawing.Color.White
        Me.plotUp.Location = New System.Drawing.Point(100, 4)
        Me.plotUp.Name = "plotUp"
        Me.plotUp.PanCursor = System.Windows.Forms.Cursors.Hand
        Me.plotUp.Size = New System.Drawing.Size(567, 333)
        Me.plotUp.TabIndex = 2
        Me.plotUp.Text = "Plot2"
        Me.plotUp.ZoomHorizontalCursor = System.Windows.Forms.Cursors.SizeWE
        Me.plotUp.ZoomRectangleCursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.plotUp.ZoomVerticalCursor = System.Windows.Forms.Cursors.SizeNS
        '
        'cmbPlotUpSource
        '
        Me.cmbPlotUpSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlotUpSource.FormattingEnabled = True
        Me.cmbPlotUpSource.Location = New System.Drawing.Point(4, 18)
        Me.cmbPlotUpSource.Name = "cmbPlotUpSource"
        Me.cmbPlotUpSource.Size = New System.Drawing.Size(87, 22)
        Me.cmbPlotUpSource.TabIndex = 1
        '
        'Ext_Seconds
        '
        Me.Ext_Seconds.BackColor = System.Drawing.SystemColors.Control
        Me.Ext_Seconds.Enabled = False
        Me.Ext_Seconds.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ext_Seconds.Location = New System.Drawing.Point(430, 107)
        Me.Ext_Seconds.Name = "Ext_Seconds"
        Me.Ext_Seconds.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.Ext_Seconds.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.Ext_Seconds.PT_CtrlBlinkTime = 300
        Me.Ext_Seconds.PT_CtrlEnableBlink = False
        Me.Ext_Seconds.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.Ext_Seconds.PT_CtrlHasFocus = False
        Me.Ext_Seconds.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.Ext_Seconds.PT_Multiplier = 1.0R
        Me.Ext_Seconds.PT_ShowBackground = True
        Me.Ext_Seconds.PT_ShowBtnCopy = False
        Me.Ext_Seconds.PT_SourceValue = 10.0R
        Me.Ext_Seconds.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.Ext_Seconds.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.Ext_Seconds.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.Ext_Seconds.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.Ext_Seconds.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ext_Seconds.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.Ext_Seconds.PT_TxtFormatPrecision = 0
        Me.Ext_Seconds.PT_TxtIncStepsBig = 1.0R
        Me.Ext_Seconds.PT_TxtIncStepsLittle = 0.1R
        Me.Ext_Seconds.PT_TxtMaxValue = 9999999.0R
        Me.Ext_Seconds.PT_TxtMinValue = 10.0R
        Me.Ext_Seconds.PT_TxtPrecision = 1
        Me.Ext_Seconds.PT_TxtReadOnly = False
        Me.Ext_Seconds.PT_TxtUnitsText = "s"
        Me.Ext_Seconds.PT_TxtValue = 60.0R
        Me.Ext_Seconds.Size = New System.Drawing.Size(62, 28)
        Me.Ext_Seconds.TabIndex = 52
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(316, 111)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 53
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'gboSTCS
        '
        Me.gboSTCS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboSTCS.Controls.Add(Me.chkSTCS)
        Me.gboSTCS.Controls.Add(Me.PnlTapChanger)
        Me.gboSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboSTCS.Location = New System.Drawing.Point(242, 260)
        Me.gboSTCS.Name = "gboSTCS"
        Me.gboSTCS.Size = New System.Drawing.Size(450, 149)
        Me.gboSTCS.TabIndex = 32
        Me.gboSTCS.TabStop = False
        '
        'chkSTCS
        '
        Me.chkSTCS.AutoSize = True
        Me.chkSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSTCS.Location = New System.Drawing.Point(9, -1)
        Me.chkSTCS.Name = "chkSTCS"
        Me.chkSTCS.Size = New System.Drawing.Size(108, 18)
        Me.chkSTCS.TabIndex = 0
        Me.chkSTCS.Text = "STCS present"
        Me.chkSTCS.UseVisualStyleBackColor = True
        '
        'PnlTapChanger
        '
        Me.PnlTapChanger.Controls.Add(Me.chkSkipOLTC)
        Me.PnlTapChanger.Controls.Add(Me.lblSkipOLTC)
        Me.PnlTapChanger.Controls.Add(Me.lblLineSep1)
        Me.PnlTapChanger.Controls.Add(Me.lblBothDirections)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSActualTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSActualTap)
        Me.PnlTapChanger.Controls.Add(Me.txtSTCSPulse)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSPulse)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSStopTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSPhase)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSStartTap)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSAutoPhase)
        Me.PnlTapChanger.Controls.Add(Me.lblSTCSAutoTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSStartTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSAutoPhase)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSStopTap)
        Me.PnlTapChanger.Controls.Add(Me.cmbSTCSAutoTap)
        Me.PnlTapChanger.Location = New System.Drawing.Point(5, 12)
        Me.PnlTapChanger.Name = "PnlTapChanger"
        Me.PnlTapChanger.Size = New System.Drawing.Size(435, 136)
        Me.PnlTapChanger.TabIndex = 23
        '
        'chkSkipOLTC
        '
        Me.chkSkipOLTC.AutoSize = True
        Me.chkSkipOLTC.Location = New System.Drawing.Point(96, 71)
        Me.chkSkipOLTC.Name = "chkSkipOLTC"
        Me.chkSkipOLTC.Size = New System.Drawing.Size(15, 14)
        Me.chkSkipOLTC.TabIndex = 31
        Me.chkSkipOLTC.UseVisualStyleBackColor = True
        '
        'lblSkipOLTC
        '
        Me.lblSkipOLTC.AutoSize = True
        Me.lblSkipOLTC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkipOLTC.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblSkipOLTC.Location = New System.Drawing.Point(4, 70)
        Me.lblSkipOLTC.Name = "lblSkipOLTC"
        Me.lblSkipOLTC.Size = New System.Drawing.Size(63, 14)
        Me.lblSkipOLTC.TabIndex = 30
        Me.lblSkipOLTC.Text = "Skip OLTC"
        '
        'lblLineSep1
        '
        Me.lblLineSep1.BackColor = System.Drawing.Color.Gray
        Me.lblLineSep1.ForeColor = System.Drawing.Color.White
        Me.lblLineSep1.Location = New System.Drawing.Point(24, 100)
        Me.lblLineSep1.Name = "lblLineSep1"
        Me.lblLineSep1.Size = New System.Drawing.Size(388, 1)
        Me.lblLineSep1.TabIndex = 29
        Me.lblLineSep1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBothDirections
        '
        Me.lblBothDirections.ImageIndex = 0
        Me.lblBothDirections.ImageList = Me.imgBothDirections
        Me.lblBothDirections.Location = New System.Drawing.Point(202, 37)
        Me.lblBothDirections.Name = "lblBothDirections"
        Me.lblBothDirections.Size = New System.Drawing.Size(26, 26)
        Me.lblBothDirections.TabIndex = 28
        '
        'imgBothDirections
        '
        Me.imgBothDirections.ImageStream = CType(resources.GetObject("imgBothDirections.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgBothDirections.TransparentColor = System.Drawing.Color.Transparent
        Me.imgBothDirections.Images.SetKeyName(0, "Tap Up.bmp")
        Me.imgBothDirections.Images.SetKeyName(1, "Tap Down.bmp")
        Me.imgBothDirections.Images.SetKeyName(2, "tap updown.bmp")
        '
        'lblSTCSActualTap
        '
        Me.lblSTCSActualTap.AutoSize = True
        Me.lblSTCSActualTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSActualTap.Location = New System.Drawing.Point(239, 13)
        Me.lblSTCSActualTap.Name = "lblSTCSActualTap"
        Me.lblSTCSActualTap.Size = New System.Drawing.Size(47, 14)
        Me.lblSTCSActualTap.TabIndex = 26
        Me.lblSTCSActualTap.Text = "current"
        Me.lblSTCSActualTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSTCSActualTap
        '
        Me.cmbSTCSActualTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSActualTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSActualTap.FormattingEnabled = True
        Me.cmbSTCSActualTap.Location = New System.Drawing.Point(322, 9)
        Me.cmbSTCSActualTap.Name = "cmbSTCSActualTap"
        Me.cmbSTCSActualTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSActualTap.TabIndex = 2
        '
        'txtSTCSPulse
        '
        Me.txtSTCSPulse.BackColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTCSPulse.Location = New System.Drawing.Point(95, 38)
        Me.txtSTCSPulse.Name = "txtSTCSPulse"
        Me.txtSTCSPulse.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.PT_CtrlBlinkTime = 300
        Me.txtSTCSPulse.PT_CtrlEnableBlink = False
        Me.txtSTCSPulse.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSTCSPulse.PT_CtrlHasFocus = False
        Me.txtSTCSPulse.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSTCSPulse.PT_Multiplier = 1.0R
        Me.txtSTCSPulse.PT_ShowBackground = True
        Me.txtSTCSPulse.PT_ShowBtnCopy = False
        Me.txtSTCSPulse.PT_SourceValue = 0.0R
        Me.txtSTCSPulse.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSTCSPulse.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtSTCSPulse.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtSTCSPulse.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtSTCSPulse.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTCSPulse.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSTCSPulse.PT_TxtFormatPrecision = 1
        Me.txtSTCSPulse.PT_TxtIncStepsBig = 1.0R
        Me.txtSTCSPulse.PT_TxtIncStepsLittle = 0.1R
        Me.txtSTCSPulse.PT_TxtMaxValue = 999999.0R
        Me.txtSTCSPulse.PT_TxtMinValue = 0.0R
        Me.txtSTCSPulse.PT_TxtPrecision = 1
        Me.txtSTCSPulse.PT_TxtReadOnly = False
        Me.txtSTCSPulse.PT_TxtUnitsText = "s"
        Me.txtSTCSPulse.PT_TxtValue = 0.0R
        Me.txtSTCSPulse.Size = New System.Drawing.Size(100, 26)
        Me.txtSTCSPulse.TabIndex = 1
        '
        'lblSTCSPulse
        '
        Me.lblSTCSPulse.AutoSize = True
        Me.lblSTCSPulse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSPulse.Location = New System.Drawing.Point(4, 42)
        Me.lblSTCSPulse.Name = "lblSTCSPulse"
        Me.lblSTCSPulse.Size = New System.Drawing.Size(63, 14)
        Me.lblSTCSPulse.TabIndex = 23
        Me.lblSTCSPulse.Text = "Pulse time"
        '
        'lblSTCSStopTap
        '
        Me.lblSTCSStopTap.AutoSize = True
        Me.lblSTCSStopTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSStopTap.Location = New System.Drawing.Point(239, 71)
        Me.lblSTCSStopTap.Name = "lblSTCSStopTap"
        Me.lblSTCSStopTap.Size = New System.Drawing.Size(19, 14)
        Me.lblSTCSStopTap.TabIndex = 22
        Me.lblSTCSStopTap.Text = "to"
        Me.lblSTCSStopTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSTCSPhase
        '
        Me.cmbSTCSPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSPhase.FormattingEnabled = True
        Me.cmbSTCSPhase.Location = New System.Drawing.Point(322, 105)
        Me.cmbSTCSPhase.Name = "cmbSTCSPhase"
        Me.cmbSTCSPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSPhase.TabIndex = 6
        '
        'lblSTCSStartTap
        '
        Me.lblSTCSStartTap.AutoSize = True
        Me.lblSTCSStartTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSStartTap.Location = New System.Drawing.Point(239, 41)
        Me.lblSTCSStartTap.Name = "lblSTCSStartTap"
        Me.lblSTCSStartTap.Size = New System.Drawing.Size(32, 14)
        Me.lblSTCSStartTap.TabIndex = 21
        Me.lblSTCSStartTap.Text = "from"
        Me.lblSTCSStartTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSTCSAutoPhase
        '
        Me.lblSTCSAutoPhase.AutoSize = True
        Me.lblSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSAutoPhase.Location = New System.Drawing.Point(4, 111)
        Me.lblSTCSAutoPhase.Name = "lblSTCSAutoPhase"
        Me.lblSTCSAutoPhase.Size = New System.Drawing.Size(70, 14)
        Me.lblSTCSAutoPhase.TabIndex = 14
        Me.lblSTCSAutoPhase.Text = "Auto-phase"
        '
        'lblSTCSAutoTap
        '
        Me.lblSTCSAutoTap.AutoSize = True
        Me.lblSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTCSAutoTap.Location = New System.Drawing.Point(4, 14)
        Me.lblSTCSAutoTap.Name = "lblSTCSAutoTap"
        Me.lblSTCSAutoTap.Size = New System.Drawing.Size(56, 14)
        Me.lblSTCSAutoTap.TabIndex = 16
        Me.lblSTCSAutoTap.Text = "Auto-tap"
        '
        'cmbSTCSStartTap
        '
        Me.cmbSTCSStartTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSStartTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSStartTap.FormattingEnabled = True
        Me.cmbSTCSStartTap.Location = New System.Drawing.Point(322, 37)
        Me.cmbSTCSStartTap.Name = "cmbSTCSStartTap"
        Me.cmbSTCSStartTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSStartTap.TabIndex = 3
        '
        'cmbSTCSAutoPhase
        '
        Me.cmbSTCSAutoPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSAutoPhase.FormattingEnabled = True
        Me.cmbSTCSAutoPhase.Location = New System.Drawing.Point(97, 105)
        Me.cmbSTCSAutoPhase.Name = "cmbSTCSAutoPhase"
        Me.cmbSTCSAutoPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoPhase.TabIndex = 5
        '
        'cmbSTCSStopTap
        '
        Me.cmbSTCSStopTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSStopTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSStopTap.FormattingEnabled = True
        Me.cmbSTCSStopTap.Location = New System.Drawing.Point(322, 67)
        Me.cmbSTCSStopTap.Name = "cmbSTCSStopTap"
        Me.cmbSTCSStopTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSStopTap.TabIndex = 4
        '
        'cmbSTCSAutoTap
        '
        Me.cmbSTCSAutoTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSTCSAutoTap.FormattingEnabled = True
        Me.cmbSTCSAutoTap.Location = New System.Drawing.Point(97, 10)
        Me.cmbSTCSAutoTap.Name = "cmbSTCSAutoTap"
        Me.cmbSTCSAutoTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoTap.TabIndex = 0
        '
        'gboCompensation
        '
        Me.gboCompensation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboCompensation.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboCompensation.Controls.Add(Me.txtTempReferenceTemp)
        Me.gboCompensation.Controls.Add(Me.txtTempAmbientTemp)
        Me.gboCompensation.Controls.Add(Me.cmbMaterial)
        Me.gboCompensation.Controls.Add(Me.lblMaterial)
        Me.gboCompensation.Controls.Add(Me.rdTempCelsius)
        Me.gboCompensation.Controls.Add(Me.rdTempFahrenheit)
        Me.gboCompensation.Controls.Add(Me.chkTempCompensation)
        Me.gboCompensation.Controls.Add(Me.lblTempAmbientTemp)
        Me.gboCompensation.Controls.Add(Me.lblTempReferenceTemp)
        Me.gboCompensation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboCompensation.Location = New System.Drawing.Point(311, 144)
        Me.gboCompensation.Name = "gboCompensation"
        Me.gboCompensation.Size = New System.Drawing.Size(381, 114)
        Me.gboCompensation.TabIndex = 29
        Me.gboCompensation.TabStop = False
        Me.gboCompensation.Text = " Compensation "
        '
        'txtTempReferenceTemp
        '
        Me.txtTempReferenceTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTempReferenceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtTempReferenceTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempReferenceTemp.Location = New System.Drawing.Point(262, 81)
        Me.txtTempReferenceTemp.Name = "txtTempReferenceTemp"
        Me.txtTempReferenceTemp.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTempReferenceTemp.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTempReferenceTemp.PT_CtrlBlinkTime = 300
        Me.txtTempReferenceTemp.PT_CtrlEnableBlink = False
        Me.txtTempReferenceTemp.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTempReferenceTemp.PT_CtrlHasFocus = False
        Me.txtTempReferenceTemp.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTempReferenceTemp.PT_Multiplier = 1.0R
        Me.txtTempReferenceTemp.PT_ShowBackground = True
        Me.txtTempReferenceTemp.PT_ShowBtnCopy = False
        Me.txtTempReferenceTemp.PT_SourceValue = 0.0R
        Me.txtTempReferenceTemp.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTempReferenceTemp.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTempReferenceTemp.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTempReferenceTemp.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTempReferenceTemp.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempReferenceTemp.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempReferenceTemp.PT_TxtFormatPrecision = 1
        Me.txtTempReferenceTemp.PT_TxtIncStepsBig = 1.0R
        Me.txtTempReferenceTemp.PT_TxtIncStepsLittle = 0.1R
        Me.txtTempReferenceTemp.PT_TxtMaxValue = 100.0R
        Me.txtTempReferenceTemp.PT_TxtMinValue = -40.0R
        Me.txtTempReferenceTemp.PT_TxtPrecision = 1
        Me.txtTempReferenceTemp.PT_TxtReadOnly = False
        Me.txtTempReferenceTemp.PT_TxtUnitsText = "°C"
        Me.txtTempReferenceTemp.PT_TxtValue = 0.0R
        Me.txtTempReferenceTemp.Size = New System.Drawing.Size(96, 28)
        Me.txtTempReferenceTemp.TabIndex = 11
        '
        'txtTempAmbientTemp
        '
        Me.txtTempAmbientTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTempAmbientTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtTempAmbientTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempAmbientTemp.Location = New System.Drawing.Point(262, 48)
        Me.txtTempAmbientTemp.Name = "txtTempAmbientTemp"
        Me.txtTempAmbientTemp.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTempAmbientTemp.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTempAmbientTemp.PT_CtrlBlinkTime = 300
        Me.txtTempAmbientTemp.PT_CtrlEnableBlink = False
        Me.txtTempAmbientTemp.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTempAmbientTemp.PT_CtrlHasFocus = False
        Me.txtTempAmbientTemp.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTempAmbientTemp.PT_Multiplier = 1.0R
        Me.txtTempAmbientTemp.PT_ShowBackground = True
        Me.txtTempAmbientTemp.PT_ShowBtnCopy = False
        Me.txtTempAmbientTemp.PT_SourceValue = 0.0R
        Me.txtTempAmbientTemp.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTempAmbientTemp.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTempAmbientTemp.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTempAmbientTemp.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTempAmbientTemp.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempAmbientTemp.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempAmbientTemp.PT_TxtFormatPrecision = 1
        Me.txtTempAmbientTemp.PT_TxtIncStepsBig = 1.0R
        Me.txtTempAmbientTemp.PT_TxtIncStepsLittle = 0.1R
        Me.txtTempAmbientTemp.PT_TxtMaxValue = 100.0R
        Me.txtTempAmbientTemp.PT_TxtMinValue = -40.0R
        Me.txtTempAmbientTemp.PT_TxtPrecision = 1
        Me.txtTempAmbientTemp.PT_TxtReadOnly = False
        Me.txtTempAmbientTemp.PT_TxtUnitsText = "°C"
        Me.txtTempAmbientTemp.PT_TxtValue = 0.0R
        Me.txtTempAmbientTemp.Size = New System.Drawing.Size(96, 28)
        Me.txtTempAmbientTemp.TabIndex = 9
        '
        'cmbMaterial
        '
        Me.cmbMaterial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaterial.FormattingEnabled = True
        Me.cmbMaterial.Location = New System.Drawing.Point(262, 21)
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(96, 22)
        Me.cmbMaterial.TabIndex = 5
        '
        'lblMaterial
        '
        Me.lblMaterial.AutoSize = True
        Me.lblMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaterial.Location = New System.Drawing.Point(171, 25)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New System.Drawing.Size(48, 14)
        Me.lblMaterial.TabIndex = 6
        Me.lblMaterial.Text = "Material"
        '
        'rdTempCelsius
        '
        Me.rdTempCelsius.AutoSize = True
        Me.rdTempCelsius.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdTempCelsius.Location = New System.Drawing.Point(12, 85)
        Me.rdTempCelsius.Name = "rdTempCelsius"
        Me.rdTempCelsius.Size = New System.Drawing.Size(92, 18)
        Me.rdTempCelsius.TabIndex = 2
        Me.rdTempCelsius.TabStop = True
        Me.rdTempCelsius.Text = "Celsisus [°C]"
        Me.rdTempCelsius.UseVisualStyleBackColor = True
        '
        'rdTempFahrenheit
        '
        Me.rdTempFahrenheit.AutoSize = True
        Me.rdTempFahrenheit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdTempFahrenheit.Location = New System.Drawing.Point(12, 52)
        Me.rdTempFahrenheit.Name = "rdTempFahrenheit"
        Me.rdTempFahrenheit.Size = New System.Drawing.Size(109, 18)
        Me.rdTempFahrenheit.TabIndex = 1
        Me.rdTempFahrenheit.TabStop = True
        Me.rdTempFahrenheit.Text = "Fahrenheit [°F]"
        Me.rdTempFahrenheit.UseVisualStyleBackColor = True
        '
        'chkTempCompensation
        '
        Me.chkTempCompensation.AutoSize = True
        Me.chkTempCompensation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTempCompensation.Location = New System.Drawing.Point(12, 25)
        Me.chkTempCompensation.Name = "chkTempCompensation"
        Me.chkTempCompensation.Size = New System.Drawing.Size(142, 18)
        Me.chkTempCompensation.TabIndex = 0
        Me.chkTempCompensation.Text = "Temp. compensation"
        Me.chkTempCompensation.UseVisualStyleBackColor = True
        '
        'lblTempAmbientTemp
        '
        Me.lblTempAmbientTemp.AutoSize = True
        Me.lblTempAmbientTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempAmbientTemp.Location = New System.Drawing.Point(171, 54)
        Me.lblTempAmbientTemp.Name = "lblTempAmbientTemp"
        Me.lblTempAmbientTemp.Size = New System.Drawing.Size(66, 14)
        Me.lblTempAmbientTemp.TabIndex = 0
        Me.lblTempAmbientTemp.Text = "Ambient t."
        '
        'lblTempReferenceTemp
        '
        Me.lblTempReferenceTemp.AutoSize = True
        Me.lblTempReferenceTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempReferenceTemp.Location = New System.Drawing.Point(171, 87)
        Me.lblTempReferenceTemp.Name = "lblTempReferenceTemp"
        Me.lblTempReferenceTemp.Size = New System.Drawing.Size(76, 14)
        Me.lblTempReferenceTemp.TabIndex = 2
        Me.lblTempReferenceTemp.Text = "Reference t."
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(232, 109)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(72, 22)
        Me.cmbGroup.TabIndex = 27
        '
        'gboNominals
        '
        Me.gboNominals.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominals.Controls.Add(Me.txtNomResistance)
        Me.gboNominals.Controls.Add(Me.cmbTap)
        Me.gboNominals.Controls.Add(Me.cmbPTOnePhase)
        Me.gboNominals.Controls.Add(Me.cmbPTPhases)
        Me.gboNominals.Controls.Add(Me.lblNomResistance)
        Me.gboNominals.Controls.Add(Me.lblTap)
        Me.gboNominals.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominals.Location = New System.Drawing.Point(0, 144)
        Me.gboNominals.Name = "gboNominals"
        Me.gboNominals.Size = New System.Drawing.Size(242, 116)
        Me.gboNominals.TabIndex = 19
        Me.gboNominals.TabStop = False
        Me.gboNominals.Text = " Nominal values "
        '
        'txtNomResistance
        '
        Me.txtNomResistance.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomResistance.Location = New System.Drawing.Point(130, 81)
        Me.txtNomResistance.Name = "txtNomResistance"
        Me.txtNomResistance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.PT_CtrlBlinkTime = 300
        Me.txtNomResistance.PT_CtrlEnableBlink = False
        Me.txtNomResistance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomResistance.PT_CtrlHasFocus = False
        Me.txtNomResistance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomResistance.PT_Multiplier = 1.0R
        Me.txtNomResistance.PT_ShowBackground = True
        Me.txtNomResistance.PT_ShowBtnCopy = False
        Me.txtNomResistance.PT_SourceValue = 0.0R
        Me.txtNomResistance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomResistance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomResistance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomResistance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomResistance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomResistance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomResistance.PT_TxtFormatPrecision = 3
        Me.txtNomResistance.PT_TxtIncStepsBig = 1.0R
        Me.txtNomResistance.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomResistance.PT_TxtMaxValue = 999999.0R
        Me.txtNomResistance.PT_TxtMinValue = 0.0R
        Me.txtNomResistance.PT_TxtPrecision = 3
        Me.txtNomResistance.PT_TxtReadOnly = False
        Me.txtNomResistance.PT_TxtUnitsText = "Ω"
        Me.txtNomResistance.PT_TxtValue = 1.0R
        Me.txtNomResistance.Size = New System.Drawing.Size(100, 28)
        Me.txtNomResistance.TabIndex = 20
        '
        'cmbTap
        '
        Me.cmbTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTap.FormattingEnabled = True
        Me.cmbTap.Location = New System.Drawing.Point(130, 54)
        Me.cmbTap.Name = "cmbTap"
        Me.cmbTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbTap.TabIndex = 14
        '
        'cmbPTOnePhase
        '
        Me.cmbPTOnePhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTOnePhase.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPTOnePhase.FormattingEnabled = True
        Me.cmbPTOnePhase.Location = New System.Drawing.Point(130, 26)
        Me.cmbPTOnePhase.Name = "cmbPTOnePhase"
        Me.cmbPTOnePhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbPTOnePhase.TabIndex = 10
        '
        'cmbPTPhases
        '
        Me.cmbPTPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTPhases.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPTPhases.FormattingEnabled = True
        Me.cmbPTPhases.Location = New System.Drawing.Point(9, 26)
        Me.cmbPTPhases.Name = "cmbPTPhases"
        Me.cmbPTPhases.Size = New System.Drawing.Size(100, 22)
        Me.cmbPTPhases.TabIndex = 9
        '
        'lblNomResistance
        '
        Me.lblNomResistance.AutoSize = True
        Me.lblNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomResistance.Location = New System.Drawing.Point(12, 87)
        Me.lblNomResistance.Name = "lblNomResistance"
        Me.lblNomResistance.Size = New System.Drawing.Size(107, 14)
        Me.lblNomResistance.TabIndex = 7
        Me.lblNomResistance.Text = "Nominal resistance"
        Me.lblNomResistance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTap
        '
        Me.lblTap.AutoSize = True
        Me.lblTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTap.Location = New System.Drawing.Point(12, 58)
        Me.lblTap.Name = "lblTap"
        Me.lblTap.Size = New System.Drawing.Size(74, 14)
        Me.lblTap.TabIndex = 0
        Me.lblTap.Text = "Tap number"
        '
        'cmbWindingSide
        '
        Me.cmbWindingSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWindingSide.FormattingEnabled = True
        Me.cmbWindingSide.Location = New System.Drawing.Point(86, 109)
        Me.cmbWindingSide.Name = "cmbWindingSide"
        Me.cmbWindingSide.Size = New System.Drawing.Size(140, 22)
        Me.cmbWindingSide.TabIndex = 22
        '
        'gboTestValues
        '
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtTestMaxRes)
        Me.gboTestValues.Controls.Add(Me.lblTestMaxRes)
        Me.gboTestValues.Controls.Add(Me.txtTestMinRes)
        Me.gboTestValues.Controls.Add(Me.txtTestI)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestI)
        Me.gboTestValues.Controls.Add(Me.lblTestMinRes)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(0, 260)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(242, 148)
        Me.gboTestValues.TabIndex = 20
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'txtTestMaxRes
        '
        Me.txtTestMaxRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestMaxRes.Enabled = False
        Me.txtTestMaxRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMaxRes.Location = New System.Drawing.Point(130, 112)
        Me.txtTestMaxRes.Name = "txtTestMaxRes"
        Me.txtTestMaxRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestMaxRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestMaxRes.PT_CtrlBlinkTime = 300
        Me.txtTestMaxRes.PT_CtrlEnableBlink = False
        Me.txtTestMaxRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMaxRes.PT_CtrlHasFocus = False
        Me.txtTestMaxRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMaxRes.PT_Multiplier = 1.0R
        Me.txtTestMaxRes.PT_ShowBackground = True
        Me.txtTestMaxRes.PT_ShowBtnCopy = False
        Me.txtTestMaxRes.PT_SourceValue = 0.0R
        Me.txtTestMaxRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestMaxRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestMaxRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestMaxRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestMaxRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMaxRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestMaxRes.PT_TxtFormatPrecision = 3
        Me.txtTestMaxRes.PT_TxtIncStepsBig = 1.0R
        Me.txtTestMaxRes.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestMaxRes.PT_TxtMaxValue = 999999.0R
        Me.txtTestMaxRes.PT_TxtMinValue = 0.0R
        Me.txtTestMaxRes.PT_TxtPrecision = 3
        Me.txtTestMaxRes.PT_TxtReadOnly = False
        Me.txtTestMaxRes.PT_TxtUnitsText = "Ω"
        Me.txtTestMaxRes.PT_TxtValue = 50.0R
        Me.txtTestMaxRes.Size = New System.Drawing.Size(100, 26)
        Me.txtTestMaxRes.TabIndex = 22
        '
        'lblTestMaxRes
        '
        Me.lblTestMaxRes.AutoSize = True
        Me.lblTestMaxRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestMaxRes.Location = New System.Drawing.Point(12, 115)
        Me.lblTestMaxRes.Name = "lblTestMaxRes"
        Me.lblTestMaxRes.Size = New System.Drawing.Size(39, 14)
        Me.lblTestMaxRes.TabIndex = 21
        Me.lblTestMaxRes.Text = "Max R"
        '
        'txtTestMinRes
        '
        Me.txtTestMinRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestMinRes.Enabled = False
        Me.txtTestMinRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMinRes.Location = New System.Drawing.Point(130, 80)
        Me.txtTestMinRes.Name = "txtTestMinRes"
        Me.txtTestMinRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestMinRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestMinRes.PT_CtrlBlinkTime = 300
        Me.txtTestMinRes.PT_CtrlEnableBlink = False
        Me.txtTestMinRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMinRes.PT_CtrlHasFocus = False
        Me.txtTestMinRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestMinRes.PT_Multiplier = 1.0R
        Me.txtTestMinRes.PT_ShowBackground = True
        Me.txtTestMinRes.PT_ShowBtnCopy = False
        Me.txtTestMinRes.PT_SourceValue = 0.0R
        Me.txtTestMinRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestMinRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestMinRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestMinRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestMinRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMinRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestMinRes.PT_TxtFormatPrecision = 3
        Me.txtTestMinRes.PT_TxtIncStepsBig = 1.0R
        Me.txtTestMinRes.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestMinRes.PT_TxtMaxValue = 999999.0R
        Me.txtTestMinRes.PT_TxtMinValue = 0.0R
        Me.txtTestMinRes.PT_TxtPrecision = 3
        Me.txtTestMinRes.PT_TxtReadOnly = False
        Me.txtTestMinRes.PT_TxtUnitsText = "Ω"
        Me.txtTestMinRes.PT_TxtValue = 0.0R
        Me.txtTestMinRes.Size = New System.Drawing.Size(100, 26)
        Me.txtTestMinRes.TabIndex = 20
        '
        'txtTestI
        '
        Me.txtTestI.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestI.Location = New System.Drawing.Point(130, 48)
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
        Me.txtTestI.PT_TxtMaxValue = 999999.0R
        Me.txtTestI.PT_TxtMinValue = 0.0R
        Me.txtTestI.PT_TxtPrecision = 3
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 5.0R
        Me.txtTestI.Size = New System.Drawing.Size(100, 26)
        Me.txtTestI.TabIndex = 19
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(130, 19)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(100, 22)
        Me.cmbTestRange.TabIndex = 0
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(12, 22)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(85, 14)
        Me.lblTestRange.TabIndex = 4
        Me.lblTestRange.Text = "Output Range"
        '
        'lblTestI
        '
        Me.lblTestI.AutoSize = True
        Me.lblTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestI.Location = New System.Drawing.Point(12, 52)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(76, 14)
        Me.lblTestI.TabIndex = 0
        Me.lblTestI.Text = "Test current"
        '
        'lblTestMinRes
        '
        Me.lblTestMinRes.AutoSize = True
        Me.lblTestMinRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestMinRes.Location = New System.Drawing.Point(12, 85)
        Me.lblTestMinRes.Name = "lblTestMinRes"
        Me.lblTestMinRes.Size = New System.Drawing.Size(36, 14)
        Me.lblTestMinRes.TabIndex = 2
        Me.lblTestMinRes.Text = "Min R"
        '
        'lblRatioType
        '
        Me.lblRatioType.AutoSize = True
        Me.lblRatioType.Location = New System.Drawing.Point(-214, -78)
        Me.lblRatioType.Name = "lblRatioType"
        Me.lblRatioType.Size = New System.Drawing.Size(63, 14)
        Me.lblRatioType.TabIndex = 23
        Me.lblRatioType.Text = "Ratio type"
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
        'imgTestDir
        '
        Me.imgTestDir.ImageStream = CType(resources.GetObject("imgTestDir.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTestDir.TransparentColor = System.Drawing.Color.Transparent
        Me.imgTestDir.Images.SetKeyName(0, "wind static.bmp")
        Me.imgTestDir.Images.SetKeyName(1, "wind up.bmp")
        Me.imgTestDir.Images.SetKeyName(2, "wind down.bmp")
        '
        'ucPTWindingAuto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.pnlPTWindingAuto)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucPTWindingAuto"
        Me.Size = New System.Drawing.Size(695, 803)
        Me.pnlPTWindingAuto.ResumeLayout(False)
        Me.pnlPTWindingAuto.PerformLayout()
        Me.gbMeasureVoltage.ResumeLayout(False)
        Me.gbMeasureVoltage.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.tbcMeasures.ResumeLayout(False)
        Me.tbpgMeasures_0.ResumeLayout(False)
        CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgMeasures_1.ResumeLayout(False)
        Me.ctxMenuStrip1.ResumeLayout(False)
        Me.pnlGraphMeasures_0.ResumeLayout(False)
        Me.pnlGraphMeasures_0.PerformLayout()
        Me.tbpgMeasures_2.ResumeLayout(False)
        Me.tbpgMeasures_3.ResumeLayout(False)
        Me.gboSTCS.ResumeLayout(False)
        Me.gboSTCS.PerformLayout()
        Me.PnlTapChanger.ResumeLayout(False)
        Me.PnlTapChanger.PerformLayout()
        Me.gboCompensation.ResumeLayout(False)
        Me.gboCompensation.PerformLayout()
        Me.gboNominals.ResumeLayout(False)
        Me.gboNominals.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
