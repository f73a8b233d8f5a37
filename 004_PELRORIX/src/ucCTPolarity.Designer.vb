<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCTPolarity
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
    'Può essere modificata  in Progettazione Windows Form.  
    'Non modificarla  nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTPolarity))
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.gboTestPoints = New System.Windows.Forms.GroupBox()
        Me.griTestPoints = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExecution = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPhaseShift = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ctxMenuTable = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxEvaluate = New System.Windows.Forms.ToolStripMenuItem()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.lblTON = New System.Windows.Forms.Label()
        Me.txtToff = New Ext_Controls.Ext_Textbox()
        Me.lblToff = New System.Windows.Forms.Label()
        Me.txtTon = New Ext_Controls.Ext_Textbox()
        Me.txtTestCurrent = New Ext_Controls.Ext_Textbox()
        Me.lblDetector = New System.Windows.Forms.Label()
        Me.cmbDetector = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTiming = New System.Windows.Forms.Label()
        Me.lblTestCurrent = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnFail = New System.Windows.Forms.Button()
        Me.btnPass = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.PnlCTPolarity = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.gboTestPoints.SuspendLayout()
        CType(Me.griTestPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuTable.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PnlCTPolarity.SuspendLayout()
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
        Me.gboTestPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboTestPoints.Controls.Add(Me.griTestPoints)
        Me.gboTestPoints.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestPoints.Location = New System.Drawing.Point(2, 246)
        Me.gboTestPoints.Name = "gboTestPoints"
        Me.gboTestPoints.Size = New System.Drawing.Size(769, 309)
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestPoints.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griTestPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTestPoints.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colExecution, Me.colLocation, Me.colPhaseShift, Me.colNote, Me.colEvaluated})
        Me.griTestPoints.ContextMenuStrip = Me.ctxMenuTable
        Me.griTestPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griTestPoints.Location = New System.Drawing.Point(3, 18)
        Me.griTestPoints.Name = "griTestPoints"
        Me.griTestPoints.RowHeadersVisible = False
        Me.griTestPoints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTestPoints.Size = New System.Drawing.Size(763, 288)
        Me.griTestPoints.TabIndex = 0
        '
        'colNumber
        '
        Me.colNumber.DataPropertyName = "colNumber"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colNumber.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = CType(resources.GetObject("DataGridViewCellStyle3.NullValue"), Object)
        Me.colExecution.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colLocation.DefaultCellStyle = DataGridViewCellStyle4
        Me.colLocation.HeaderText = "Location"
        Me.colLocation.Name = "colLocation"
        Me.colLocation.ReadOnly = True
        Me.colLocation.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colLocation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLocation.Width = 250
        '
        'colPhaseShift
        '
        Me.colPhaseShift.DataPropertyName = "colPhaseShift"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPhaseShift.DefaultCellStyle = DataGridViewCellStyle5
        Me.colPhaseShift.HeaderText = "Φ [°]"
        Me.colPhaseShift.Name = "colPhaseShift"
        Me.colPhaseShift.ReadOnly = True
        Me.colPhaseShift.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colPhaseShift.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPhaseShift.Visible = False
        Me.colPhaseShift.Width = 5
        '
        'colNote
        '
        Me.colNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colNote.DataPropertyName = "colNote"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colNote.DefaultCellStyle = DataGridViewCellStyle6
        Me.colNote.HeaderText = "Note"
        Me.colNote.Name = "colNote"
        Me.colNote.ReadOnly = True
        Me.colNote.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colEvaluated
        '
        Me.colEvaluated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colEvaluated.DataPropertyName = "colEvaluated"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.NullValue = CType(resources.GetObject("DataGridViewCellStyle7.NullValue"), Object)
        Me.colEvaluated.DefaultCellStyle = DataGridViewCellStyle7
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
        Me.ctxAdd.Name = "ctxAdd"
        Me.ctxAdd.Size = New System.Drawing.Size(118, 22)
        Me.ctxAdd.Text = "Add"
        '
        'ctxRemove
        '
        Me.ctxRemove.Name = "ctxRemove"
        Me.ctxRemove.Size = New System.Drawing.Size(118, 22)
        Me.ctxRemove.Text = "Remove"
        '
        'ctxClear
        '
        Me.ctxClear.Name = "ctxClear"
        Me.ctxClear.Size = New System.Drawing.Size(118, 22)
        Me.ctxClear.Text = "Clear"
        '
        'ctxEvaluate
        '
        Me.ctxEvaluate.Name = "ctxEvaluate"
        Me.ctxEvaluate.Size = New System.Drawing.Size(118, 22)
        Me.ctxEvaluate.Text = "Evaluate"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.lblTON)
        Me.gboTestValues.Controls.Add(Me.txtToff)
        Me.gboTestValues.Controls.Add(Me.lblToff)
        Me.gboTestValues.Controls.Add(Me.txtTon)
        Me.gboTestValues.Controls.Add(Me.txtTestCurrent)
        Me.gboTestValues.Controls.Add(Me.lblDetector)
        Me.gboTestValues.Controls.Add(Me.cmbDetector)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTiming)
        Me.gboTestValues.Controls.Add(Me.lblTestCurrent)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(1, 117)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(772, 129)
        Me.gboTestValues.TabIndex = 0
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'lblTON
        '
        Me.lblTON.AutoSize = True
        Me.lblTON.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTON.Location = New System.Drawing.Point(124, 102)
        Me.lblTON.Name = "lblTON"
        Me.lblTON.Size = New System.Drawing.Size(24, 14)
        Me.lblTON.TabIndex = 20
        Me.lblTON.Text = "ON"
        '
        'txtToff
        '
        Me.txtToff.BackColor = System.Drawing.SystemColors.Control
        Me.txtToff.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToff.Location = New System.Drawing.Point(515, 95)
        Me.txtToff.Name = "txtToff"
        Me.txtToff.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtToff.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtToff.PT_CtrlBlinkTime = 300
        Me.txtToff.PT_CtrlEnableBlink = False
        Me.txtToff.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtToff.PT_CtrlHasFocus = False
        Me.txtToff.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtToff.PT_Multiplier = 1.0R
        Me.txtToff.PT_ShowBackground = True
        Me.txtToff.PT_ShowBtnCopy = False
        Me.txtToff.PT_SourceValue = 1.0R
        Me.txtToff.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtToff.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtToff.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtToff.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtToff.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToff.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtToff.PT_TxtFormatPrecision = 1
        Me.txtToff.PT_TxtIncStepsBig = 1.0R
        Me.txtToff.PT_TxtIncStepsLittle = 0.1R
        Me.txtToff.PT_TxtMaxValue = 1000.0R
        Me.txtToff.PT_TxtMinValue = 1.0R
        Me.txtToff.PT_TxtPrecision = 1
        Me.txtToff.PT_TxtReadOnly = False
        Me.txtToff.PT_TxtUnitsText = "s"
        Me.txtToff.PT_TxtValue = 1.0R
        Me.txtToff.Size = New System.Drawing.Size(139, 28)
        Me.txtToff.TabIndex = 19
        '
        'lblToff
        '
        Me.lblToff.AutoSize = True
        Me.lblToff.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToff.Location = New System.Drawing.Point(362, 102)
        Me.lblToff.Name = "lblToff"
        Me.lblToff.Size = New System.Drawing.Size(28, 14)
        Me.lblToff.TabIndex = 18
        Me.lblToff.Text = "OFF"
        '
        'txtTon
        '
        Me.txtTon.BackColor = System.Drawing.SystemColors.Control
        Me.txtTon.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTon.Location = New System.Drawing.Point(171, 95)
        Me.txtTon.Name = "txtTon"
        Me.txtTon.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTon.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTon.PT_CtrlBlinkTime = 300
        Me.txtTon.PT_CtrlEnableBlink = False
        Me.txtTon.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTon.PT_CtrlHasFocus = False
        Me.txtTon.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTon.PT_Multiplier = 1.0R
        Me.txtTon.PT_ShowBackground = True
        Me.txtTon.PT_ShowBtnCopy = False
        Me.txtTon.PT_SourceValue = 1.0R
        Me.txtTon.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTon.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTon.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTon.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTon.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTon.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTon.PT_TxtFormatPrecision = 1
        Me.txtTon.PT_TxtIncStepsBig = 1.0R
        Me.txtTon.PT_TxtIncStepsLittle = 0.1R
        Me.txtTon.PT_TxtMaxValue = 1000.0R
        Me.txtTon.PT_TxtMinValue = 1.0R
        Me.txtTon.PT_TxtPrecision = 1
        Me.txtTon.PT_TxtReadOnly = False
        Me.txtTon.PT_TxtUnitsText = "s"
        Me.txtTon.PT_TxtValue = 1.0R
        Me.txtTon.Size = New System.Drawing.Size(139, 28)
        Me.txtTon.TabIndex = 17
        '
        'txtTestCurrent
        '
        Me.txtTestCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestCurrent.Location = New System.Drawing.Point(171, 60)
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
        Me.txtTestCurrent.PT_TxtValue = 50.0R
        Me.txtTestCurrent.Size = New System.Drawing.Size(139, 28)
        Me.txtTestCurrent.TabIndex = 16
        '
        'lblDetector
        '
        Me.lblDetector.AutoSize = True
        Me.lblDetector.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetector.Location = New System.Drawing.Point(362, 26)
        Me.lblDetector.Name = "lblDetector"
        Me.lblDetector.Size = New System.Drawing.Size(61, 14)
        Me.lblDetector.TabIndex = 15
        Me.lblDetector.Text = "Detection"
        '
        'cmbDetector
        '
        Me.cmbDetector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDetector.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDetector.FormattingEnabled = True
        Me.cmbDetector.Location = New System.Drawing.Point(515, 23)
        Me.cmbDetector.Name = "cmbDetector"
        Me.cmbDetector.Size = New System.Drawing.Size(139, 22)
        Me.cmbDetector.TabIndex = 14
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(9, 26)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(82, 14)
        Me.lblTestRange.TabIndex = 13
        Me.lblTestRange.Text = "Output range"
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(171, 23)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(139, 22)
        Me.cmbTestRange.TabIndex = 0
        '
        'lblTiming
        '
        Me.lblTiming.AutoSize = True
        Me.lblTiming.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTiming.Location = New System.Drawing.Point(9, 102)
        Me.lblTiming.Name = "lblTiming"
        Me.lblTiming.Size = New System.Drawing.Size(43, 14)
        Me.lblTiming.TabIndex = 4
        Me.lblTiming.Text = "Timing"
        '
        'lblTestCurrent
        '
        Me.lblTestCurrent.AutoSize = True
        Me.lblTestCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestCurrent.Location = New System.Drawing.Point(9, 68)
        Me.lblTestCurrent.Name = "lblTestCurrent"
        Me.lblTestCurrent.Size = New System.Drawing.Size(62, 14)
        Me.lblTestCurrent.TabIndex = 0
        Me.lblTestCurrent.Text = "Amplitude"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnFail)
        Me.Panel2.Controls.Add(Me.btnPass)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(775, 75)
        Me.Panel2.TabIndex = 39
        '
        'btnFail
        '
        Me.btnFail.Image = CType(resources.GetObject("btnFail.Image"), System.Drawing.Image)
        Me.btnFail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnFail.Location = New System.Drawing.Point(602, 0)
        Me.btnFail.Name = "btnFail"
        Me.btnFail.Size = New System.Drawing.Size(80, 75)
        Me.btnFail.TabIndex = 45
        Me.btnFail.Text = "Fail"
        Me.btnFail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFail.UseVisualStyleBackColor = True
        Me.btnFail.Visible = False
        '
        'btnPass
        '
        Me.btnPass.Image = CType(resources.GetObject("btnPass.Image"), System.Drawing.Image)
        Me.btnPass.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPass.Location = New System.Drawing.Point(516, 0)
        Me.btnPass.Name = "btnPass"
        Me.btnPass.Size = New System.Drawing.Size(80, 75)
        Me.btnPass.TabIndex = 44
        Me.btnPass.Text = "Pass"
        Me.btnPass.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPass.UseVisualStyleBackColor = True
        Me.btnPass.Visible = False
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(695, 0)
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
        'PnlCTPolarity
        '
        Me.PnlCTPolarity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTPolarity.AutoScroll = True
        Me.PnlCTPolarity.Controls.Add(Me.btnHelp)
        Me.PnlCTPolarity.Controls.Add(Me.Panel2)
        Me.PnlCTPolarity.Controls.Add(Me.gboTestValues)
        Me.PnlCTPolarity.Controls.Add(Me.gboTestPoints)
        Me.PnlCTPolarity.Location = New System.Drawing.Point(0, 24)
        Me.PnlCTPolarity.Name = "PnlCTPolarity"
        Me.PnlCTPolarity.Size = New System.Drawing.Size(775, 557)
        Me.PnlCTPolarity.TabIndex = 22
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(1, 79)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 47
        Me.btnHelp.UseVisualStyleBackColor = True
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
        Me.lblHeader.Text = "CTs - Polarity Check"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucCTPolarity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.PnlCTPolarity)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTPolarity"
        Me.Size = New System.Drawing.Size(775, 585)
        Me.gboTestPoints.ResumeLayout(False)
        CType(Me.griTestPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuTable.ResumeLayout(False)
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.PnlCTPolarity.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents gboTestPoints As System.Windows.Forms.GroupBox
    Friend WithEvents griTestPoints As System.Windows.Forms.DataGridView
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents lblTON As System.Windows.Forms.Label
    Friend WithEvents txtToff As Ext_Controls.Ext_Textbox
    Friend WithEvents lblToff As System.Windows.Forms.Label
    Friend WithEvents txtTon As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents lblDetector As System.Windows.Forms.Label
    Friend WithEvents cmbDetector As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTiming As System.Windows.Forms.Label
    Friend WithEvents lblTestCurrent As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents PnlCTPolarity As System.Windows.Forms.Panel
    Friend WithEvents ctxMenuTable As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents btnFail As System.Windows.Forms.Button
    Friend WithEvents btnPass As System.Windows.Forms.Button
    Friend WithEvents ctxClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxEvaluate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExecution As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPhaseShift As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
