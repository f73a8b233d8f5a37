Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGGEarthResistance
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice. 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGGEarthResistance))
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.gboTestPoints = New System.Windows.Forms.GroupBox()
        Me.tbcMeasures = New DPFormLibraryNS.TabControlEx()
        Me.tbpgMeasures_0 = New System.Windows.Forms.TabPage()
        Me.griTestPoints = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExecution = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDistance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVMeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIMeas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPhi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tbpgMeasures_1 = New System.Windows.Forms.TabPage()
        Me.chartEarth = New CustomChart.CustomChart()
        Me.pnlGraphMeasures_0 = New System.Windows.Forms.Panel()
        Me.cmbGraphYAxis = New DPFormLibraryNS.FlatComboBox()
        Me.ctxMenuTable = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxEvaluate = New System.Windows.Forms.ToolStripMenuItem()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.cmbInput = New DPFormLibraryNS.FlatComboBox()
        Me.lblInput = New System.Windows.Forms.Label()
        Me.txtMaxVoltage = New Ext_Controls.Ext_Textbox()
        Me.lblMaxVoltage = New System.Windows.Forms.Label()
        Me.txtFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestCurrent = New Ext_Controls.Ext_Textbox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.lblTestCurrent = New System.Windows.Forms.Label()
        Me.PnlCTPolarity = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomResistance = New Ext_Controls.Ext_Textbox()
        Me.lblNomResistance = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtError = New Ext_Controls.Ext_Textbox()
        Me.lblError = New System.Windows.Forms.Label()
        Me.txtResistance = New Ext_Controls.Ext_Textbox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDistance = New Ext_Controls.Ext_Textbox()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.gboTestPoints.SuspendLayout()
        Me.tbcMeasures.SuspendLayout()
        Me.tbpgMeasures_0.SuspendLayout()
        CType(Me.griTestPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgMeasures_1.SuspendLayout()
        Me.pnlGraphMeasures_0.SuspendLayout()
        Me.ctxMenuTable.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.PnlCTPolarity.SuspendLayout()
        Me.gboNominal.SuspendLayout()
        Me.gboResults.SuspendLayout()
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
        Me.gboTestPoints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gboTestPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboTestPoints.Controls.Add(Me.tbcMeasures)
        Me.gboTestPoints.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestPoints.Location = New System.Drawing.Point(0, 259)
        Me.gboTestPoints.Name = "gboTestPoints"
        Me.gboTestPoints.Size = New System.Drawing.Size(775, 326)
        Me.gboTestPoints.TabIndex = 1
        Me.gboTestPoints.TabStop = False
        Me.gboTestPoints.Text = " Test points "
        '
        'tbcMeasures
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
        Me.tbcMeasures.Animation = Animation1
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_0)
        Me.tbcMeasures.Controls.Add(Me.tbpgMeasures_1)
        Me.tbcMeasures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcMeasures.Location = New System.Drawing.Point(3, 18)
        Me.tbcMeasures.Name = "tbcMeasures"
        Me.tbcMeasures.SelectedIndex = 0
        Me.tbcMeasures.Size = New System.Drawing.Size(769, 305)
        Me.tbcMeasures.TabIndex = 34
        '
        'tbpgMeasures_0
        '
        Me.tbpgMeasures_0.Controls.Add(Me.griTestPoints)
        Me.tbpgMeasures_0.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_0.Name = "tbpgMeasures_0"
        Me.tbpgMeasures_0.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgMeasures_0.Size = New System.Drawing.Size(761, 278)
        Me.tbpgMeasures_0.TabIndex = 0
        Me.tbpgMeasures_0.Text = "Data results"
        Me.tbpgMeasures_0.UseVisualStyleBackColor = True
        '
        'griTestPoints
        '
        Me.griTestPoints.AllowUserToAddRows = False
        Me.griTestPoints.AllowUserToDeleteRows = False
        Me.griTestPoints.AllowUserToResizeColumns = False
        Me.griTestPoints.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestPoints.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griTestPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTestPoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colExecution, Me.colDistance, Me.colFrequency, Me.colVMeas, Me.colIMeas, Me.colPhi, Me.colZ, Me.colR, Me.colEvaluated})
        Me.griTestPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griTestPoints.Location = New System.Drawing.Point(3, 3)
        Me.griTestPoints.MultiSelect = False
        Me.griTestPoints.Name = "griTestPoints"
        Me.griTestPoints.ReadOnly = True
        Me.griTestPoints.RowHeadersVisible = False
        Me.griTestPoints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTestPoints.Size = New System.Drawing.Size(755, 272)
        Me.griTestPoints.TabIndex = 0
        '
        'colNumber
        '
        Me.colNumber.DataPropertyName = "colNumber"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colNumber.DefaultCellStyle = DataGridViewCellStyle10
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = CType(resources.GetObject("DataGridViewCellStyle3.NullValue"), Object)
        Me.colExecution.DefaultCellStyle = DataGridViewCellStyle5
        Me.colExecution.HeaderText = "Exe"
        Me.colExecution.Name = "colExecution"
        Me.colExecution.ReadOnly = True
        Me.colExecution.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colExecution.Visible = False
        Me.colExecution.Width = 80
        '
        'colDistance
        '
        Me.colDistance.DataPropertyName = "colDistance"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDistance.DefaultCellStyle = DataGridViewCellStyle4
        Me.colDistance.HeaderText = "d (m)"
        Me.colDistance.MinimumWidth = 85
        Me.colDistance.Name = "colDistance"
        Me.colDistance.ReadOnly = True
        Me.colDistance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDistance.Width = 85
        '
        'colFrequency
        '
        Me.colFrequency.DataPropertyName = "colFrequency"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colFrequency.DefaultCellStyle = DataGridViewCellStyle2
        Me.colFrequency.HeaderText = "Freq (Hz)"
        Me.colFrequency.Name = "colFrequency"
        Me.colFrequency.ReadOnly = True
        '
        'colVMeas
        '
        Me.colVMeas.DataPropertyName = "colVMeas"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVMeas.DefaultCellStyle = DataGridViewCellStyle6
        Me.colVMeas.HeaderText = "Vmeas (V)"
        Me.colVMeas.Name = "colVMeas"
        Me.colVMeas.ReadOnly = True
        '
        'colIMeas
        '
        Me.colIMeas.DataPropertyName = "colIMeas"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIMeas.DefaultCellStyle = DataGridViewCellStyle8
        Me.colIMeas.HeaderText = "Imeas (V)"
        Me.colIMeas.Name = "colIMeas"
        Me.colIMeas.ReadOnly = True
        '
        'colPhi
        '
        Me.colPhi.DataPropertyName = "colPhi"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPhi.DefaultCellStyle = DataGridViewCellStyle9
        Me.colPhi.HeaderText = "ɸ (°)"
        Me.colPhi.Name = "colPhi"
        Me.colPhi.ReadOnly = True
        '
        'colZ
        '
        Me.colZ.DataPropertyName = "colZ"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colZ.DefaultCellStyle = DataGridViewCellStyle11
        Me.colZ.HeaderText = "Z (Ω)"
        Me.colZ.Name = "colZ"
        Me.colZ.ReadOnly = True
        '
        'colR
        '
        Me.colR.DataPropertyName = "colR"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colR.DefaultCellStyle = DataGridViewCellStyle7
        Me.colR.HeaderText = "R (Ω)"
        Me.colR.Name = "colR"
        Me.colR.ReadOnly = True
        '
        'colEvaluated
        '
        Me.colEvaluated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colEvaluated.DataPropertyName = "colEvaluated"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = CType(resources.GetObject("DataGridViewCellStyle11.NullValue"), Object)
        Me.colEvaluated.DefaultCellStyle = DataGridViewCellStyle3
        Me.colEvaluated.HeaderText = "Eval"
        Me.colEvaluated.Name = "colEvaluated"
        Me.colEvaluated.ReadOnly = True
        Me.colEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colEvaluated.Width = 34
        '
        'tbpgMeasures_1
        '
        Me.tbpgMeasures_1.Controls.Add(Me.chartEarth)
        Me.tbpgMeasures_1.Controls.Add(Me.pnlGraphMeasures_0)
        Me.tbpgMeasures_1.Location = New System.Drawing.Point(4, 23)
        Me.tbpgMeasures_1.Name = "tbpgMeasures_1"
        Me.tbpgMeasures_1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgMeasures_1.Size = New System.Drawing.Size(761, 278)
        Me.tbpgMeasures_1.TabIndex = 1
        Me.tbpgMeasures_1.Text = "Graphical representation"
        Me.tbpgMeasures_1.UseVisualStyleBackColor = True
        '
        'chartEarth
        '
        Me.chartEarth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartEarth.LegendBackColor = System.Drawing.Color.White
        Me.chartEarth.LegendSize = 60
        Me.chartEarth.LegendVisible = False
        Me.chartEarth.Location = New System.Drawing.Point(130, 3)
        Me.chartEarth.Name = "chartEarth"
        Me.chartEarth.SelectionMode = False
        Me.chartEarth.Size = New System.Drawing.Size(628, 272)
        Me.chartEarth.TabIndex = 1
        '
        'pnlGraphMeasures_0
        '
        Me.pnlGraphMeasures_0.BackColor = System.Drawing.Color.Transparent
        Me.pnlGraphMeasures_0.Controls.Add(Me.cmbGraphYAxis)
        Me.pnlGraphMeasures_0.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlGraphMeasures_0.Location = New System.Drawing.Point(3, 3)
        Me.pnlGraphMeasures_0.Name = "pnlGraphMeasures_0"
        Me.pnlGraphMeasures_0.Size = New System.Drawing.Size(127, 272)
        Me.pnlGraphMeasures_0.TabIndex = 0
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
        Me.gboTestValues.Controls.Add(Me.cmbInput)
        Me.gboTestValues.Controls.Add(Me.lblInput)
        Me.gboTestValues.Controls.Add(Me.txtMaxVoltage)
        Me.gboTestValues.Controls.Add(Me.lblMaxVoltage)
        Me.gboTestValues.Controls.Add(Me.txtFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestCurrent)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Controls.Add(Me.lblTestCurrent)
        Me.gboTestValues.Enabled = False
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(337, 55)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(438, 204)
        Me.gboTestValues.TabIndex = 0
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'cmbInput
        '
        Me.cmbInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInput.Enabled = False
        Me.cmbInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInput.FormattingEnabled = True
        Me.cmbInput.Location = New System.Drawing.Point(289, 91)
        Me.cmbInput.Name = "cmbInput"
        Me.cmbInput.Size = New System.Drawing.Size(139, 22)
        Me.cmbInput.TabIndex = 21
        Me.cmbInput.Visible = False
        '
        'lblInput
        '
        Me.lblInput.AutoSize = True
        Me.lblInput.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput.Location = New System.Drawing.Point(15, 95)
        Me.lblInput.Name = "lblInput"
        Me.lblInput.Size = New System.Drawing.Size(37, 14)
        Me.lblInput.TabIndex = 20
        Me.lblInput.Text = "Input"
        Me.lblInput.Visible = False
        '
        'txtMaxVoltage
        '
        Me.txtMaxVoltage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaxVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtMaxVoltage.Enabled = False
        Me.txtMaxVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxVoltage.Location = New System.Drawing.Point(289, 88)
        Me.txtMaxVoltage.Name = "txtMaxVoltage"
        Me.txtMaxVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMaxVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMaxVoltage.PT_CtrlBlinkTime = 300
        Me.txtMaxVoltage.PT_CtrlEnableBlink = False
        Me.txtMaxVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMaxVoltage.PT_CtrlHasFocus = False
        Me.txtMaxVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMaxVoltage.PT_Multiplier = 1.0R
        Me.txtMaxVoltage.PT_ShowBackground = True
        Me.txtMaxVoltage.PT_ShowBtnCopy = False
        Me.txtMaxVoltage.PT_SourceValue = 0.0R
        Me.txtMaxVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMaxVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMaxVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMaxVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMaxVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxVoltage.PT_TxtFormatPrecision = 1
        Me.txtMaxVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtMaxVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtMaxVoltage.PT_TxtMaxValue = 800.0R
        Me.txtMaxVoltage.PT_TxtMinValue = 0.0R
        Me.txtMaxVoltage.PT_TxtPrecision = 1
        Me.txtMaxVoltage.PT_TxtReadOnly = False
        Me.txtMaxVoltage.PT_TxtUnitsText = "V"
        Me.txtMaxVoltage.PT_TxtValue = 60.0R
        Me.txtMaxVoltage.Size = New System.Drawing.Size(139, 28)
        Me.txtMaxVoltage.TabIndex = 19
        '
        'lblMaxVoltage
        '
        Me.lblMaxVoltage.AutoSize = True
        Me.lblMaxVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxVoltage.Location = New System.Drawing.Point(15, 95)
        Me.lblMaxVoltage.Name = "lblMaxVoltage"
        Me.lblMaxVoltage.Size = New System.Drawing.Size(78, 14)
        Me.lblMaxVoltage.TabIndex = 18
        Me.lblMaxVoltage.Text = "Test Voltage"
        '
        'txtFrequency
        '
        Me.txtFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtFrequency.Enabled = False
        Me.txtFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.Location = New System.Drawing.Point(289, 160)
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
        Me.txtFrequency.PT_SourceValue = 15.0R
        Me.txtFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrequency.PT_TxtFormatPrecision = 1
        Me.txtFrequency.PT_TxtIncStepsBig = 0.0R
        Me.txtFrequency.PT_TxtIncStepsLittle = 0.0R
        Me.txtFrequency.PT_TxtMaxValue = 500.0R
        Me.txtFrequency.PT_TxtMinValue = 15.0R
        Me.txtFrequency.PT_TxtPrecision = 1
        Me.txtFrequency.PT_TxtReadOnly = False
        Me.txtFrequency.PT_TxtUnitsText = "Hz"
        Me.txtFrequency.PT_TxtValue = 130.0R
        Me.txtFrequency.Size = New System.Drawing.Size(139, 28)
        Me.txtFrequency.TabIndex = 17
        '
        'txtTestCurrent
        '
        Me.txtTestCurrent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestCurrent.Enabled = False
        Me.txtTestCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestCurrent.Location = New System.Drawing.Point(289, 124)
        Me.txtTestCurrent.Name = "txtTestCurrent"
        Me.txtTestCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestCurrent.PT_CtrlBlinkTime = 300
        Me.txtTestCurrent.PT_CtrlEnableBlink = False
        Me.txtTestCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestCurrent.PT_CtrlHasFocus = False
        Me.txtTestCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestCurrent.PT_Multiplier = 1.0R
        Me.txtTestCurrent.PT_ShowBackground = True
        Me.txtTestCurrent.PT_ShowBtnCopy = False
        Me.txtTestCurrent.PT_SourceValue = 0.0R
        Me.txtTestCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestCurrent.PT_TxtFormatPrecision = 1
        Me.txtTestCurrent.PT_TxtIncStepsBig = 1.0R
        Me.txtTestCurrent.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestCurrent.PT_TxtMaxValue = 800.0R
        Me.txtTestCurrent.PT_TxtMinValue = 0.0R
        Me.txtTestCurrent.PT_TxtPrecision = 1
        Me.txtTestCurrent.PT_TxtReadOnly = False
        Me.txtTestCurrent.PT_TxtUnitsText = "A"
        Me.txtTestCurrent.PT_TxtValue = 60.0R
        Me.txtTestCurrent.Size = New System.Drawing.Size(139, 28)
        Me.txtTestCurrent.TabIndex = 16
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(15, 32)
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
        Me.cmbTestRange.Location = New System.Drawing.Point(289, 28)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(139, 22)
        Me.cmbTestRange.TabIndex = 0
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(15, 167)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(93, 14)
        Me.lblTestFrequency.TabIndex = 4
        Me.lblTestFrequency.Text = "Test Frequency"
        '
        'lblTestCurrent
        '
        Me.lblTestCurrent.AutoSize = True
        Me.lblTestCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestCurrent.Location = New System.Drawing.Point(15, 131)
        Me.lblTestCurrent.Name = "lblTestCurrent"
        Me.lblTestCurrent.Size = New System.Drawing.Size(77, 14)
        Me.lblTestCurrent.TabIndex = 0
        Me.lblTestCurrent.Text = "Test Current"
        '
        'PnlCTPolarity
        '
        Me.PnlCTPolarity.AutoScroll = True
        Me.PnlCTPolarity.Controls.Add(Me.btnHelp)
        Me.PnlCTPolarity.Controls.Add(Me.gboNominal)
        Me.PnlCTPolarity.Controls.Add(Me.chkAuto)
        Me.PnlCTPolarity.Controls.Add(Me.gboResults)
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
        Me.btnHelp.Location = New System.Drawing.Point(0, 23)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 45
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'gboNominal
        '
        Me.gboNominal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomResistance)
        Me.gboNominal.Controls.Add(Me.lblNomResistance)
        Me.gboNominal.Enabled = False
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 55)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(338, 67)
        Me.gboNominal.TabIndex = 41
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomResistance
        '
        Me.txtNomResistance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomResistance.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomResistance.Location = New System.Drawing.Point(191, 24)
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
        Me.txtNomResistance.PT_TxtFormatPrecision = 1
        Me.txtNomResistance.PT_TxtIncStepsBig = 1.0R
        Me.txtNomResistance.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomResistance.PT_TxtMaxValue = 800.0R
        Me.txtNomResistance.PT_TxtMinValue = 0.0R
        Me.txtNomResistance.PT_TxtPrecision = 3
        Me.txtNomResistance.PT_TxtReadOnly = False
        Me.txtNomResistance.PT_TxtUnitsText = "Ω"
        Me.txtNomResistance.PT_TxtValue = 0.0R
        Me.txtNomResistance.Size = New System.Drawing.Size(139, 28)
        Me.txtNomResistance.TabIndex = 25
        '
        'lblNomResistance
        '
        Me.lblNomResistance.AutoSize = True
        Me.lblNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomResistance.Location = New System.Drawing.Point(10, 32)
        Me.lblNomResistance.Name = "lblNomResistance"
        Me.lblNomResistance.Size = New System.Drawing.Size(110, 14)
        Me.lblNomResistance.TabIndex = 24
        Me.lblNomResistance.Text = "Nominal Resistance"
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
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtError)
        Me.gboResults.Controls.Add(Me.lblError)
        Me.gboResults.Controls.Add(Me.txtResistance)
        Me.gboResults.Controls.Add(Me.Label2)
        Me.gboResults.Controls.Add(Me.txtDistance)
        Me.gboResults.Controls.Add(Me.lblDistance)
        Me.gboResults.Enabled = False
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 122)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(338, 137)
        Me.gboResults.TabIndex = 40
        Me.gboResults.TabStop = False
        Me.gboResults.Text = "Results"
        '
        'txtError
        '
        Me.txtError.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtError.BackColor = System.Drawing.SystemColors.Control
        Me.txtError.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtError.Location = New System.Drawing.Point(192, 95)
        Me.txtError.Name = "txtError"
        Me.txtError.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtError.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtError.PT_CtrlBlinkTime = 300
        Me.txtError.PT_CtrlEnableBlink = False
        Me.txtError.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtError.PT_CtrlHasFocus = False
        Me.txtError.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtError.PT_Multiplier = 1.0R
        Me.txtError.PT_ShowBackground = True
        Me.txtError.PT_ShowBtnCopy = False
        Me.txtError.PT_SourceValue = 0.0R
        Me.txtError.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtError.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtError.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtError.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtError.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtError.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtError.PT_TxtFormatPrecision = 1
        Me.txtError.PT_TxtIncStepsBig = 1.0R
        Me.txtError.PT_TxtIncStepsLittle = 0.1R
        Me.txtError.PT_TxtMaxValue = 800.0R
        Me.txtError.PT_TxtMinValue = 0.0R
        Me.txtError.PT_TxtPrecision = 3
        Me.txtError.PT_TxtReadOnly = False
        Me.txtError.PT_TxtUnitsText = "%"
        Me.txtError.PT_TxtValue = 0.0R
        Me.txtError.Size = New System.Drawing.Size(139, 28)
        Me.txtError.TabIndex = 23
        '
        'lblError
        '
        Me.lblError.AutoSize = True
        Me.lblError.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.Location = New System.Drawing.Point(11, 100)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(49, 14)
        Me.lblError.TabIndex = 22
        Me.lblError.Text = "Error %"
        '
        'txtResistance
        '
        Me.txtResistance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResistance.BackColor = System.Drawing.SystemColors.Control
        Me.txtResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResistance.Location = New System.Drawing.Point(192, 56)
        Me.txtResistance.Name = "txtResistance"
        Me.txtResistance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResistance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResistance.PT_CtrlBlinkTime = 300
        Me.txtResistance.PT_CtrlEnableBlink = False
        Me.txtResistance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResistance.PT_CtrlHasFocus = False
        Me.txtResistance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResistance.PT_Multiplier = 1.0R
        Me.txtResistance.PT_ShowBackground = True
        Me.txtResistance.PT_ShowBtnCopy = False
        Me.txtResistance.PT_SourceValue = 0.0R
        Me.txtResistance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResistance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResistance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResistance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResistance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResistance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResistance.PT_TxtFormatPrecision = 3
        Me.txtResistance.PT_TxtIncStepsBig = 1.0R
        Me.txtResistance.PT_TxtIncStepsLittle = 0.1R
        Me.txtResistance.PT_TxtMaxValue = 800.0R
        Me.txtResistance.PT_TxtMinValue = 0.0R
        Me.txtResistance.PT_TxtPrecision = 3
        Me.txtResistance.PT_TxtReadOnly = False
        Me.txtResistance.PT_TxtUnitsText = "Ω"
        Me.txtResistance.PT_TxtValue = 0.0R
        Me.txtResistance.Size = New System.Drawing.Size(139, 28)
        Me.txtResistance.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 14)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Heart Resistance"
        '
        'txtDistance
        '
        Me.txtDistance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDistance.BackColor = System.Drawing.SystemColors.Control
        Me.txtDistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistance.Location = New System.Drawing.Point(192, 17)
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtDistance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtDistance.PT_CtrlBlinkTime = 300
        Me.txtDistance.PT_CtrlEnableBlink = False
        Me.txtDistance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDistance.PT_CtrlHasFocus = False
        Me.txtDistance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtDistance.PT_Multiplier = 1.0R
        Me.txtDistance.PT_ShowBackground = True
        Me.txtDistance.PT_ShowBtnCopy = False
        Me.txtDistance.PT_SourceValue = 0.0R
        Me.txtDistance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDistance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtDistance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtDistance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtDistance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDistance.PT_TxtFormatPrecision = 1
        Me.txtDistance.PT_TxtIncStepsBig = 1.0R
        Me.txtDistance.PT_TxtIncStepsLittle = 0.1R
        Me.txtDistance.PT_TxtMaxValue = 99999.9R
        Me.txtDistance.PT_TxtMinValue = 0.0R
        Me.txtDistance.PT_TxtPrecision = 1
        Me.txtDistance.PT_TxtReadOnly = False
        Me.txtDistance.PT_TxtUnitsText = "m"
        Me.txtDistance.PT_TxtValue = 0.0R
        Me.txtDistance.Size = New System.Drawing.Size(139, 28)
        Me.txtDistance.TabIndex = 19
        '
        'lblDistance
        '
        Me.lblDistance.AutoSize = True
        Me.lblDistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistance.Location = New System.Drawing.Point(11, 28)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.Size = New System.Drawing.Size(53, 14)
        Me.lblDistance.TabIndex = 18
        Me.lblDistance.Text = "Distance"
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
        Me.lblHeader.Size = New System.Drawing.Size(775, 24)
        Me.lblHeader.TabIndex = 55
        Me.lblHeader.Text = "Ground Grid - Earth Resistance Measure"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucGGEarthResistance
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.PnlCTPolarity)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucGGEarthResistance"
        Me.Size = New System.Drawing.Size(775, 585)
        Me.gboTestPoints.ResumeLayout(False)
        Me.tbcMeasures.ResumeLayout(False)
        Me.tbpgMeasures_0.ResumeLayout(False)
        CType(Me.griTestPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgMeasures_1.ResumeLayout(False)
        Me.pnlGraphMeasures_0.ResumeLayout(False)
        Me.ctxMenuTable.ResumeLayout(False)
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.PnlCTPolarity.ResumeLayout(False)
        Me.PnlCTPolarity.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents gboTestPoints As System.Windows.Forms.GroupBox
    Friend WithEvents griTestPoints As System.Windows.Forms.DataGridView
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents lblTestCurrent As System.Windows.Forms.Label
    Friend WithEvents PnlCTPolarity As System.Windows.Forms.Panel
    Friend WithEvents ctxMenuTable As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents ctxClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxEvaluate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtDistance As Ext_Controls.Ext_Textbox
    Friend WithEvents lblDistance As System.Windows.Forms.Label
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents txtFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomResistance As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomResistance As System.Windows.Forms.Label
    Friend WithEvents txtError As Ext_Controls.Ext_Textbox
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents txtResistance As Ext_Controls.Ext_Textbox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbcMeasures As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgMeasures_0 As System.Windows.Forms.TabPage
    Friend WithEvents tbpgMeasures_1 As System.Windows.Forms.TabPage
    Friend WithEvents chartEarth As CustomChart.CustomChart
    Friend WithEvents pnlGraphMeasures_0 As System.Windows.Forms.Panel
    Friend WithEvents cmbGraphYAxis As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtMaxVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMaxVoltage As System.Windows.Forms.Label
    Friend WithEvents cmbInput As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblInput As System.Windows.Forms.Label
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExecution As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDistance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFrequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPhi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
