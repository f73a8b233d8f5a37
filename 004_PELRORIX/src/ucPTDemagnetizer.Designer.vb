Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPTDemagnetizer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTDemagnetizer))
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.txtMeasVoltageDC = New Ext_Controls.Ext_Textbox()
        Me.txtMeasCurrentDC = New Ext_Controls.Ext_Textbox()
        Me.lblMeasCurrentDC = New System.Windows.Forms.Label()
        Me.lblMeasVoltageDC = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.gboConnections = New System.Windows.Forms.GroupBox()
        Me.txtTertiary = New Ext_Controls.Ext_Textbox()
        Me.txtSecondary = New Ext_Controls.Ext_Textbox()
        Me.txtPrimary = New Ext_Controls.Ext_Textbox()
        Me.chkResT_C = New System.Windows.Forms.CheckBox()
        Me.chkResT_B = New System.Windows.Forms.CheckBox()
        Me.chkResT_A = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radioT = New System.Windows.Forms.RadioButton()
        Me.radioLV = New System.Windows.Forms.RadioButton()
        Me.radioHV = New System.Windows.Forms.RadioButton()
        Me.radioC = New System.Windows.Forms.RadioButton()
        Me.radioB = New System.Windows.Forms.RadioButton()
        Me.radioA = New System.Windows.Forms.RadioButton()
        Me.chkResLV_C = New System.Windows.Forms.CheckBox()
        Me.chkResLV_B = New System.Windows.Forms.CheckBox()
        Me.chkResLV_A = New System.Windows.Forms.CheckBox()
        Me.chkResHV_C = New System.Windows.Forms.CheckBox()
        Me.chkResHV_B = New System.Windows.Forms.CheckBox()
        Me.chkResHV_A = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.chartResults = New CustomChart.CustomChart()
        Me.Panel2.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboConnections.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(-1, 104)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 60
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
        Me.lblHeader.Size = New System.Drawing.Size(715, 24)
        Me.lblHeader.TabIndex = 55
        Me.lblHeader.Text = "PTs - Demagnetizer"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnClear)
        Me.Panel2.Controls.Add(Me.btnEvaluate)
        Me.Panel2.Controls.Add(Me.UcFlash1)
        Me.Panel2.Controls.Add(Me.btnStop)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.btnRemoveTap)
        Me.Panel2.Controls.Add(Me.btnAddTap)
        Me.Panel2.Location = New System.Drawing.Point(0, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(715, 75)
        Me.Panel2.TabIndex = 54
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(432, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 48
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(345, 0)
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
        Me.UcFlash1.Location = New System.Drawing.Point(629, 0)
        Me.UcFlash1.Margin = New System.Windows.Forms.Padding(6)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(86, 74)
        Me.UcFlash1.TabIndex = 46
        '
        'btnStop
        '
        Me.btnStop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.btnStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.btnRemoveTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.btnAddTap.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'lblEvaluated
        '
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(446, 98)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(47, 43)
        Me.lblEvaluated.TabIndex = 68
        '
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 0
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(378, 100)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 69
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.txtMeasVoltageDC)
        Me.gboMeasures.Controls.Add(Me.txtMeasCurrentDC)
        Me.gboMeasures.Controls.Add(Me.lblMeasCurrentDC)
        Me.gboMeasures.Controls.Add(Me.lblMeasVoltageDC)
        Me.gboMeasures.Enabled = False
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(300, 238)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(415, 112)
        Me.gboMeasures.TabIndex = 70
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measured "
        '
        'txtMeasVoltageDC
        '
        Me.txtMeasVoltageDC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageDC.Enabled = False
        Me.txtMeasVoltageDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageDC.Location = New System.Drawing.Point(166, 54)
        Me.txtMeasVoltageDC.Name = "txtMeasVoltageDC"
        Me.txtMeasVoltageDC.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageDC.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageDC.PT_CtrlBlinkTime = 300
        Me.txtMeasVoltageDC.PT_CtrlEnableBlink = False
        Me.txtMeasVoltageDC.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltageDC.PT_CtrlHasFocus = False
        Me.txtMeasVoltageDC.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasVoltageDC.PT_Multiplier = 1.0R
        Me.txtMeasVoltageDC.PT_ShowBackground = True
        Me.txtMeasVoltageDC.PT_ShowBtnCopy = False
        Me.txtMeasVoltageDC.PT_SourceValue = 0R
        Me.txtMeasVoltageDC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtMeasVoltageDC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVoltageDC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageDC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageDC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageDC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVoltageDC.PT_TxtFormatPrecision = 3
        Me.txtMeasVoltageDC.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVoltageDC.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVoltageDC.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVoltageDC.PT_TxtMinValue = 0R
        Me.txtMeasVoltageDC.PT_TxtPrecision = 3
        Me.txtMeasVoltageDC.PT_TxtReadOnly = False
        Me.txtMeasVoltageDC.PT_TxtUnitsText = "V"
        Me.txtMeasVoltageDC.PT_TxtValue = 0R
        Me.txtMeasVoltageDC.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVoltageDC.TabIndex = 12
        '
        'txtMeasCurrentDC
        '
        Me.txtMeasCurrentDC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentDC.Enabled = False
        Me.txtMeasCurrentDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentDC.Location = New System.Drawing.Point(166, 20)
        Me.txtMeasCurrentDC.Name = "txtMeasCurrentDC"
        Me.txtMeasCurrentDC.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentDC.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentDC.PT_CtrlBlinkTime = 300
        Me.txtMeasCurrentDC.PT_CtrlEnableBlink = False
        Me.txtMeasCurrentDC.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentDC.PT_CtrlHasFocus = False
        Me.txtMeasCurrentDC.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtMeasCurrentDC.PT_Multiplier = 1.0R
        Me.txtMeasCurrentDC.PT_ShowBackground = True
        Me.txtMeasCurrentDC.PT_ShowBtnCopy = False
        Me.txtMeasCurrentDC.PT_SourceValue = 0R
        Me.txtMeasCurrentDC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtMeasCurrentDC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCurrentDC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentDC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentDC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentDC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCurrentDC.PT_TxtFormatPrecision = 3
        Me.txtMeasCurrentDC.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCurrentDC.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCurrentDC.PT_TxtMaxValue = 1000.0R
        Me.txtMeasCurrentDC.PT_TxtMinValue = 0R
        Me.txtMeasCurrentDC.PT_TxtPrecision = 3
        Me.txtMeasCurrentDC.PT_TxtReadOnly = False
        Me.txtMeasCurrentDC.PT_TxtUnitsText = "A"
        Me.txtMeasCurrentDC.PT_TxtValue = 0R
        Me.txtMeasCurrentDC.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasCurrentDC.TabIndex = 11
        '
        'lblMeasCurrentDC
        '
        Me.lblMeasCurrentDC.AutoSize = True
        Me.lblMeasCurrentDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasCurrentDC.Location = New System.Drawing.Point(10, 26)
        Me.lblMeasCurrentDC.Name = "lblMeasCurrentDC"
        Me.lblMeasCurrentDC.Size = New System.Drawing.Size(28, 14)
        Me.lblMeasCurrentDC.TabIndex = 4
        Me.lblMeasCurrentDC.Text = "Idc:"
        '
        'lblMeasVoltageDC
        '
        Me.lblMeasVoltageDC.AutoSize = True
        Me.lblMeasVoltageDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVoltageDC.Location = New System.Drawing.Point(10, 60)
        Me.lblMeasVoltageDC.Name = "lblMeasVoltageDC"
        Me.lblMeasVoltageDC.Size = New System.Drawing.Size(32, 14)
        Me.lblMeasVoltageDC.TabIndex = 0
        Me.lblMeasVoltageDC.Text = "Vdc:"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtTestI)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestI)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(300, 142)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(415, 95)
        Me.gboTestValues.TabIndex = 71
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'txtTestI
        '
        Me.txtTestI.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestI.Location = New System.Drawing.Point(166, 58)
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
        Me.txtTestI.PT_SourceValue = 0.1R
        Me.txtTestI.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTestI.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestI.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestI.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestI.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestI.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestI.PT_TxtFormatPrecision = 3
        Me.txtTestI.PT_TxtIncStepsBig = 1.0R
        Me.txtTestI.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestI.PT_TxtMaxValue = 6.0R
        Me.txtTestI.PT_TxtMinValue = 0.1R
        Me.txtTestI.PT_TxtPrecision = 3
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 6.0R
        Me.txtTestI.Size = New System.Drawing.Size(139, 28)
        Me.txtTestI.TabIndex = 8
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
        Me.lblTestRange.Location = New System.Drawing.Point(10, 29)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(86, 14)
        Me.lblTestRange.TabIndex = 4
        Me.lblTestRange.Text = "Output range:"
        '
        'lblTestI
        '
        Me.lblTestI.AutoSize = True
        Me.lblTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestI.Location = New System.Drawing.Point(10, 66)
        Me.lblTestI.Name = "lblTestI"
        Me.lblTestI.Size = New System.Drawing.Size(80, 14)
        Me.lblTestI.TabIndex = 0
        Me.lblTestI.Text = "Test current:"
        '
        'gboConnections
        '
        Me.gboConnections.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboConnections.Controls.Add(Me.txtTertiary)
        Me.gboConnections.Controls.Add(Me.txtSecondary)
        Me.gboConnections.Controls.Add(Me.txtPrimary)
        Me.gboConnections.Controls.Add(Me.chkResT_C)
        Me.gboConnections.Controls.Add(Me.chkResT_B)
        Me.gboConnections.Controls.Add(Me.chkResT_A)
        Me.gboConnections.Controls.Add(Me.Panel1)
        Me.gboConnections.Controls.Add(Me.radioC)
        Me.gboConnections.Controls.Add(Me.radioB)
        Me.gboConnections.Controls.Add(Me.radioA)
        Me.gboConnections.Controls.Add(Me.chkResLV_C)
        Me.gboConnections.Controls.Add(Me.chkResLV_B)
        Me.gboConnections.Controls.Add(Me.chkResLV_A)
        Me.gboConnections.Controls.Add(Me.chkResHV_C)
        Me.gboConnections.Controls.Add(Me.chkResHV_B)
        Me.gboConnections.Controls.Add(Me.chkResHV_A)
        Me.gboConnections.Controls.Add(Me.Label3)
        Me.gboConnections.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboConnections.Location = New System.Drawing.Point(0, 142)
        Me.gboConnections.Name = "gboConnections"
        Me.gboConnections.Size = New System.Drawing.Size(304, 206)
        Me.gboConnections.TabIndex = 71
        Me.gboConnections.TabStop = False
        Me.gboConnections.Text = "Connections"
        '
        'txtTertiary
        '
        Me.txtTertiary.BackColor = System.Drawing.SystemColors.Control
        Me.txtTertiary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTertiary.Location = New System.Drawing.Point(205, 29)
        Me.txtTertiary.Name = "txtTertiary"
        Me.txtTertiary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTertiary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTertiary.PT_CtrlBlinkTime = 300
        Me.txtTertiary.PT_CtrlEnableBlink = False
        Me.txtTertiary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTertiary.PT_CtrlHasFocus = False
        Me.txtTertiary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTertiary.PT_Multiplier = 1.0R
        Me.txtTertiary.PT_ShowBackground = True
        Me.txtTertiary.PT_ShowBtnCopy = False
        Me.txtTertiary.PT_SourceValue = 0R
        Me.txtTertiary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTertiary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTertiary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTertiary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTertiary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTertiary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTertiary.PT_TxtFormatPrecision = 3
        Me.txtTertiary.PT_TxtIncStepsBig = 1.0R
        Me.txtTertiary.PT_TxtIncStepsLittle = 0.1R
        Me.txtTertiary.PT_TxtMaxValue = 999999999999.0R
        Me.txtTertiary.PT_TxtMinValue = 0R
        Me.txtTertiary.PT_TxtPrecision = 3
        Me.txtTertiary.PT_TxtReadOnly = False
        Me.txtTertiary.PT_TxtUnitsText = "A"
        Me.txtTertiary.PT_TxtValue = 0R
        Me.txtTertiary.Size = New System.Drawing.Size(74, 28)
        Me.txtTertiary.TabIndex = 103
        '
        'txtSecondary
        '
        Me.txtSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.txtSecondary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondary.Location = New System.Drawing.Point(125, 29)
        Me.txtSecondary.Name = "txtSecondary"
        Me.txtSecondary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtSecondary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtSecondary.PT_CtrlBlinkTime = 300
        Me.txtSecondary.PT_CtrlEnableBlink = False
        Me.txtSecondary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSecondary.PT_CtrlHasFocus = False
        Me.txtSecondary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSecondary.PT_Multiplier = 1.0R
        Me.txtSecondary.PT_ShowBackground = True
        Me.txtSecondary.PT_ShowBtnCopy = False
        Me.txtSecondary.PT_SourceValue = 0R
        Me.txtSecondary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtSecondary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtSecondary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtSecondary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtSecondary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSecondary.PT_TxtFormatPrecision = 3
        Me.txtSecondary.PT_TxtIncStepsBig = 1.0R
        Me.txtSecondary.PT_TxtIncStepsLittle = 0.1R
        Me.txtSecondary.PT_TxtMaxValue = 999999999999.0R
        Me.txtSecondary.PT_TxtMinValue = 0R
        Me.txtSecondary.PT_TxtPrecision = 3
        Me.txtSecondary.PT_TxtReadOnly = False
        Me.txtSecondary.PT_TxtUnitsText = "A"
        Me.txtSecondary.PT_TxtValue = 0R
        Me.txtSecondary.Size = New System.Drawing.Size(74, 28)
        Me.txtSecondary.TabIndex = 102
        '
        'txtPrimary
        '
        Me.txtPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.txtPrimary.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimary.Location = New System.Drawing.Point(45, 29)
        Me.txtPrimary.Name = "txtPrimary"
        Me.txtPrimary.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPrimary.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPrimary.PT_CtrlBlinkTime = 300
        Me.txtPrimary.PT_CtrlEnableBlink = False
        Me.txtPrimary.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPrimary.PT_CtrlHasFocus = False
        Me.txtPrimary.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPrimary.PT_Multiplier = 1.0R
        Me.txtPrimary.PT_ShowBackground = True
        Me.txtPrimary.PT_ShowBtnCopy = False
        Me.txtPrimary.PT_SourceValue = 0R
        Me.txtPrimary.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPrimary.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtPrimary.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPrimary.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPrimary.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimary.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrimary.PT_TxtFormatPrecision = 3
        Me.txtPrimary.PT_TxtIncStepsBig = 1.0R
        Me.txtPrimary.PT_TxtIncStepsLittle = 0.1R
        Me.txtPrimary.PT_TxtMaxValue = 999999999999.0R
        Me.txtPrimary.PT_TxtMinValue = 0R
        Me.txtPrimary.PT_TxtPrecision = 3
        Me.txtPrimary.PT_TxtReadOnly = False
        Me.txtPrimary.PT_TxtUnitsText = "A"
        Me.txtPrimary.PT_TxtValue = 0R
        Me.txtPrimary.Size = New System.Drawing.Size(74, 28)
        Me.txtPrimary.TabIndex = 101
        '
        'chkResT_C
        '
        Me.chkResT_C.AutoSize = True
        Me.chkResT_C.Enabled = False
        Me.chkResT_C.Location = New System.Drawing.Point(214, 144)
        Me.chkResT_C.Name = "chkResT_C"
        Me.chkResT_C.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResT_C.Size = New System.Drawing.Size(15, 14)
        Me.chkResT_C.TabIndex = 100
        Me.chkResT_C.UseVisualStyleBackColor = True
        '
        'chkResT_B
        '
        Me.chkResT_B.AutoSize = True
        Me.chkResT_B.Enabled = False
        Me.chkResT_B.Location = New System.Drawing.Point(214, 120)
        Me.chkResT_B.Name = "chkResT_B"
        Me.chkResT_B.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResT_B.Size = New System.Drawing.Size(15, 14)
        Me.chkResT_B.TabIndex = 99
        Me.chkResT_B.UseVisualStyleBackColor = True
        '
        'chkResT_A
        '
        Me.chkResT_A.AutoSize = True
        Me.chkResT_A.Enabled = False
        Me.chkResT_A.Location = New System.Drawing.Point(214, 96)
        Me.chkResT_A.Name = "chkResT_A"
        Me.chkResT_A.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResT_A.Size = New System.Drawing.Size(15, 14)
        Me.chkResT_A.TabIndex = 98
        Me.chkResT_A.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.Panel1.Controls.Add(Me.radioT)
        Me.Panel1.Controls.Add(Me.radioLV)
        Me.Panel1.Controls.Add(Me.radioHV)
        Me.Panel1.Location = New System.Drawing.Point(41, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(238, 26)
        Me.Panel1.TabIndex = 96
        '
        'radioT
        '
        Me.radioT.AutoSize = True
        Me.radioT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioT.Location = New System.Drawing.Point(175, 4)
        Me.radioT.Name = "radioT"
        Me.radioT.Size = New System.Drawing.Size(33, 18)
        Me.radioT.TabIndex = 87
        Me.radioT.TabStop = True
        Me.radioT.Tag = ""
        Me.radioT.Text = "T"
        Me.radioT.UseVisualStyleBackColor = True
        '
        'radioLV
        '
        Me.radioLV.AutoSize = True
        Me.radioLV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioLV.Location = New System.Drawing.Point(98, 3)
        Me.radioLV.Name = "radioLV"
        Me.radioLV.Size = New System.Drawing.Size(39, 18)
        Me.radioLV.TabIndex = 86
        Me.radioLV.TabStop = True
        Me.radioLV.Tag = ""
        Me.radioLV.Text = "LV"
        Me.radioLV.UseVisualStyleBackColor = True
        '
        'radioHV
        '
        Me.radioHV.AutoSize = True
        Me.radioHV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioHV.Location = New System.Drawing.Point(10, 3)
        Me.radioHV.Name = "radioHV"
        Me.radioHV.Size = New System.Drawing.Size(41, 18)
        Me.radioHV.TabIndex = 85
        Me.radioHV.TabStop = True
        Me.radioHV.Tag = ""
        Me.radioHV.Text = "HV"
        Me.radioHV.UseVisualStyleBackColor = True
        '
        'radioC
        '
        Me.radioC.AutoSize = True
        Me.radioC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioC.Location = New System.Drawing.Point(9, 140)
        Me.radioC.Name = "radioC"
        Me.radioC.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioC.Size = New System.Drawing.Size(32, 18)
        Me.radioC.TabIndex = 95
        Me.radioC.TabStop = True
        Me.radioC.Tag = ""
        Me.radioC.Text = "C"
        Me.radioC.UseVisualStyleBackColor = True
        '
        'radioB
        '
        Me.radioB.AutoSize = True
        Me.radioB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioB.Location = New System.Drawing.Point(9, 116)
        Me.radioB.Name = "radioB"
        Me.radioB.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioB.Size = New System.Drawing.Size(32, 18)
        Me.radioB.TabIndex = 94
        Me.radioB.TabStop = True
        Me.radioB.Tag = ""
        Me.radioB.Text = "B"
        Me.radioB.UseVisualStyleBackColor = True
        '
        'radioA
        '
        Me.radioA.AutoSize = True
        Me.radioA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioA.Location = New System.Drawing.Point(9, 92)
        Me.radioA.Name = "radioA"
        Me.radioA.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioA.Size = New System.Drawing.Size(33, 18)
        Me.radioA.TabIndex = 93
        Me.radioA.TabStop = True
        Me.radioA.Tag = ""
        Me.radioA.Text = "A"
        Me.radioA.UseVisualStyleBackColor = True
        '
        'chkResLV_C
        '
        Me.chkResLV_C.AutoSize = True
        Me.chkResLV_C.Enabled = False
        Me.chkResLV_C.Location = New System.Drawing.Point(137, 143)
        Me.chkResLV_C.Name = "chkResLV_C"
        Me.chkResLV_C.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResLV_C.Size = New System.Drawing.Size(15, 14)
        Me.chkResLV_C.TabIndex = 92
        Me.chkResLV_C.UseVisualStyleBackColor = True
        '
        'chkResLV_B
        '
        Me.chkResLV_B.AutoSize = True
        Me.chkResLV_B.Enabled = False
        Me.chkResLV_B.Location = New System.Drawing.Point(137, 119)
        Me.chkResLV_B.Name = "chkResLV_B"
        Me.chkResLV_B.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResLV_B.Size = New System.Drawing.Size(15, 14)
        Me.chkResLV_B.TabIndex = 91
        Me.chkResLV_B.UseVisualStyleBackColor = True
        '
        'chkResLV_A
        '
        Me.chkResLV_A.AutoSize = True
        Me.chkResLV_A.Enabled = False
        Me.chkResLV_A.Location = New System.Drawing.Point(137, 95)
        Me.chkResLV_A.Name = "chkResLV_A"
        Me.chkResLV_A.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResLV_A.Size = New System.Drawing.Size(15, 14)
        Me.chkResLV_A.TabIndex = 90
        Me.chkResLV_A.UseVisualStyleBackColor = True
        '
        'chkResHV_C
        '
        Me.chkResHV_C.AutoSize = True
        Me.chkResHV_C.Enabled = False
        Me.chkResHV_C.Location = New System.Drawing.Point(48, 143)
        Me.chkResHV_C.Name = "chkResHV_C"
        Me.chkResHV_C.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResHV_C.Size = New System.Drawing.Size(15, 14)
        Me.chkResHV_C.TabIndex = 89
        Me.chkResHV_C.UseVisualStyleBackColor = True
        '
        'chkResHV_B
        '
        Me.chkResHV_B.AutoSize = True
        Me.chkResHV_B.Enabled = False
        Me.chkResHV_B.Location = New System.Drawing.Point(48, 119)
        Me.chkResHV_B.Name = "chkResHV_B"
        Me.chkResHV_B.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResHV_B.Size = New System.Drawing.Size(15, 14)
        Me.chkResHV_B.TabIndex = 88
        Me.chkResHV_B.UseVisualStyleBackColor = True
        '
        'chkResHV_A
        '
        Me.chkResHV_A.AutoSize = True
        Me.chkResHV_A.Enabled = False
        Me.chkResHV_A.Location = New System.Drawing.Point(48, 95)
        Me.chkResHV_A.Name = "chkResHV_A"
        Me.chkResHV_A.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkResHV_A.Size = New System.Drawing.Size(15, 14)
        Me.chkResHV_A.TabIndex = 87
        Me.chkResHV_A.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "In"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.chartResults)
        Me.gboResults.Enabled = False
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 349)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(715, 375)
        Me.gboResults.TabIndex = 72
        Me.gboResults.TabStop = False
        Me.gboResults.Text = "Discharge"
        '
        'chartResults
        '
        Me.chartResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartResults.LegendBackColor = System.Drawing.Color.White
        Me.chartResults.LegendSize = 60
        Me.chartResults.LegendVisible = False
        Me.chartResults.Location = New System.Drawing.Point(3, 18)
        Me.chartResults.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.chartResults.Name = "chartResults"
        Me.chartResults.SelectionMode = False
        Me.chartResults.Size = New System.Drawing.Size(709, 354)
        Me.chartResults.TabIndex = 2
        '
        'ucPTDemagnetizer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gboResults)
        Me.Controls.Add(Me.gboConnections)
        Me.Controls.Add(Me.gboTestValues)
        Me.Controls.Add(Me.gboMeasures)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ucPTDemagnetizer"
        Me.Size = New System.Drawing.Size(715, 724)
        Me.Panel2.ResumeLayout(False)
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboConnections.ResumeLayout(False)
        Me.gboConnections.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As ucFlash
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents lblMeasCurrentDC As System.Windows.Forms.Label
    Friend WithEvents lblMeasVoltageDC As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents gboConnections As System.Windows.Forms.GroupBox
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents chartResults As CustomChart.CustomChart
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radioLV As System.Windows.Forms.RadioButton
    Friend WithEvents radioHV As System.Windows.Forms.RadioButton
    Friend WithEvents radioC As System.Windows.Forms.RadioButton
    Friend WithEvents radioB As System.Windows.Forms.RadioButton
    Friend WithEvents radioA As System.Windows.Forms.RadioButton
    Friend WithEvents chkResLV_C As System.Windows.Forms.CheckBox
    Friend WithEvents chkResLV_B As System.Windows.Forms.CheckBox
    Friend WithEvents chkResLV_A As System.Windows.Forms.CheckBox
    Friend WithEvents chkResHV_C As System.Windows.Forms.CheckBox
    Friend WithEvents chkResHV_B As System.Windows.Forms.CheckBox
    Friend WithEvents chkResHV_A As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radioT As System.Windows.Forms.RadioButton
    Friend WithEvents chkResT_C As System.Windows.Forms.CheckBox
    Friend WithEvents chkResT_B As System.Windows.Forms.CheckBox
    Friend WithEvents chkResT_A As System.Windows.Forms.CheckBox
    Friend WithEvents txtMeasVoltageDC As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCurrentDC As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTertiary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPrimary As Ext_Controls.Ext_Textbox

End Class
