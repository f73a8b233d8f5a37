<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
   Partial Class ucPTMagneticUnbalance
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
      Me.components = New System.ComponentModel.Container
      Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTMagneticUnbalance))
      Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Me.lblHeader = New System.Windows.Forms.Label
      Me.cmbWindingSide = New DPFormLibraryNS.FlatComboBox
      Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
      Me.lblEvaluated = New System.Windows.Forms.Label
      Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
      Me.pnlMain = New System.Windows.Forms.Panel
      Me.grpSTCS = New System.Windows.Forms.GroupBox
      Me.chkSTCS = New System.Windows.Forms.CheckBox
      Me.gboResults = New System.Windows.Forms.GroupBox
      Me.griMeasures = New System.Windows.Forms.DataGridView
      Me.gboMeasures = New System.Windows.Forms.GroupBox
      Me.grpMeasure = New System.Windows.Forms.GroupBox
      Me.radioMeasure1 = New System.Windows.Forms.RadioButton
      Me.radioMeasure2 = New System.Windows.Forms.RadioButton
      Me.grpGeneration = New System.Windows.Forms.GroupBox
      Me.radioTest1 = New System.Windows.Forms.RadioButton
      Me.radioTest3 = New System.Windows.Forms.RadioButton
      Me.radioTest2 = New System.Windows.Forms.RadioButton
      Me.picMeas = New System.Windows.Forms.PictureBox
      Me.picGen = New System.Windows.Forms.PictureBox
      Me.pctHV_N = New System.Windows.Forms.PictureBox
      Me.pctHV_T = New System.Windows.Forms.PictureBox
      Me.pctHV_S = New System.Windows.Forms.PictureBox
      Me.pctHV_R = New System.Windows.Forms.PictureBox
      Me.lblHV_N = New System.Windows.Forms.Label
      Me.lblHV_T = New System.Windows.Forms.Label
      Me.lblHV_S = New System.Windows.Forms.Label
      Me.lblHV_R = New System.Windows.Forms.Label
      Me.gboTestValues = New System.Windows.Forms.GroupBox
      Me.txtTestFrequency = New Ext_Controls.Ext_Textbox
      Me.txtTestVoltage = New Ext_Controls.Ext_Textbox
      Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox
      Me.lblTestRange = New System.Windows.Forms.Label
      Me.lblTestVoltage = New System.Windows.Forms.Label
      Me.lblTestFrequency = New System.Windows.Forms.Label
      Me.gboNominal = New System.Windows.Forms.GroupBox
      Me.txtUnbalance = New Ext_Controls.Ext_Textbox
      Me.chkSetUnbalance = New System.Windows.Forms.CheckBox
      Me.btnClear = New System.Windows.Forms.Button
      Me.btnEvaluate = New System.Windows.Forms.Button
      Me.btnStop = New System.Windows.Forms.Button
      Me.btnStart = New System.Windows.Forms.Button
      Me.btnRemoveTap = New System.Windows.Forms.Button
      Me.btnAddTap = New System.Windows.Forms.Button
      Me.btnHelp = New System.Windows.Forms.Button
      Me.UcFlash1 = New PELRORIX.ucFlash
      Me.colPhase = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colExecution1 = New System.Windows.Forms.DataGridViewImageColumn
      Me.colExecution2 = New System.Windows.Forms.DataGridViewImageColumn
      Me.colTestVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colTestFrequency = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colMeasureVTest1 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colMeasureVTest2 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colMeasV1 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colMeasV2 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colMeasV1Unbalance = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colMeasV2Unbalance = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colUnbalance = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colUnbalance100 = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.colEvaluated = New System.Windows.Forms.DataGridViewImageColumn
      Me.pnlMain.SuspendLayout()
      Me.grpSTCS.SuspendLayout()
      Me.gboResults.SuspendLayout()
      CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.gboMeasures.SuspendLayout()
      Me.grpMeasure.SuspendLayout()
      Me.grpGeneration.SuspendLayout()
      CType(Me.picMeas, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.picGen, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pctHV_N, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pctHV_T, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pctHV_S, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.pctHV_R, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.gboTestValues.SuspendLayout()
      Me.gboNominal.SuspendLayout()
      Me.SuspendLayout()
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
      Me.lblHeader.Size = New System.Drawing.Size(693, 26)
      Me.lblHeader.TabIndex = 55
      Me.lblHeader.Text = "PTs - Magnetic Unbalance"
      Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'cmbWindingSide
      '
      Me.cmbWindingSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cmbWindingSide.FormattingEnabled = True
      Me.cmbWindingSide.Location = New System.Drawing.Point(198, 128)
      Me.cmbWindingSide.Name = "cmbWindingSide"
      Me.cmbWindingSide.Size = New System.Drawing.Size(163, 22)
      Me.cmbWindingSide.TabIndex = 61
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
      'lblEvaluated
      '
      Me.lblEvaluated.ImageIndex = 0
      Me.lblEvaluated.ImageList = Me.imgEvaluated
      Me.lblEvaluated.Location = New System.Drawing.Point(446, 117)
      Me.lblEvaluated.Name = "lblEvaluated"
      Me.lblEvaluated.Size = New System.Drawing.Size(47, 43)
      Me.lblEvaluated.TabIndex = 67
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
      'pnlMain
      '
      Me.pnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.pnlMain.Controls.Add(Me.grpSTCS)
      Me.pnlMain.Controls.Add(Me.gboResults)
      Me.pnlMain.Controls.Add(Me.gboMeasures)
      Me.pnlMain.Controls.Add(Me.gboTestValues)
      Me.pnlMain.Controls.Add(Me.gboNominal)
      Me.pnlMain.Location = New System.Drawing.Point(0, 171)
      Me.pnlMain.Name = "pnlMain"
      Me.pnlMain.Size = New System.Drawing.Size(693, 495)
      Me.pnlMain.TabIndex = 68
      '
      'grpSTCS
      '
      Me.grpSTCS.BackColor = System.Drawing.Color.Silver
      Me.grpSTCS.Controls.Add(Me.chkSTCS)
      Me.grpSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.grpSTCS.Location = New System.Drawing.Point(0, 72)
      Me.grpSTCS.Name = "grpSTCS"
      Me.grpSTCS.Size = New System.Drawing.Size(370, 68)
      Me.grpSTCS.TabIndex = 5
      Me.grpSTCS.TabStop = False
      Me.grpSTCS.Text = "STCS"
      '
      'chkSTCS
      '
      Me.chkSTCS.AutoSize = True
      Me.chkSTCS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.chkSTCS.Location = New System.Drawing.Point(10, 28)
      Me.chkSTCS.Name = "chkSTCS"
      Me.chkSTCS.Size = New System.Drawing.Size(68, 18)
      Me.chkSTCS.TabIndex = 0
      Me.chkSTCS.Text = "Present"
      Me.chkSTCS.UseVisualStyleBackColor = True
      '
      'gboResults
      '
      Me.gboResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
      Me.gboResults.Controls.Add(Me.griMeasures)
      Me.gboResults.Enabled = False
      Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.gboResults.Location = New System.Drawing.Point(0, 347)
      Me.gboResults.Name = "gboResults"
      Me.gboResults.Size = New System.Drawing.Size(693, 148)
      Me.gboResults.TabIndex = 4
      Me.gboResults.TabStop = False
      Me.gboResults.Text = " Results"
      '
      'griMeasures
      '
      Me.griMeasures.AllowUserToAddRows = False
      Me.griMeasures.AllowUserToDeleteRows = False
      Me.griMeasures.AllowUserToResizeColumns = False
      Me.griMeasures.AllowUserToResizeRows = False
      Me.griMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
      DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.griMeasures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
      Me.griMeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.griMeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPhase, Me.colExecution1, Me.colExecution2, Me.colTestVoltage, Me.colTestFrequency, Me.colMeasureVTest1, Me.colMeasureVTest2, Me.colMeasV1, Me.colMeasV2, Me.colMeasV1Unbalance, Me.colMeasV2Unbalance, Me.colUnbalance, Me.colUnbalance100, Me.colEvaluated})
      DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
      DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
      DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
      DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
      Me.griMeasures.DefaultCellStyle = DataGridViewCellStyle13
      Me.griMeasures.Location = New System.Drawing.Point(6, 21)
      Me.griMeasures.Name = "griMeasures"
      Me.griMeasures.ReadOnly = True
      Me.griMeasures.RowHeadersVisible = False
      Me.griMeasures.RowTemplate.Height = 26
      Me.griMeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      Me.griMeasures.Size = New System.Drawing.Size(681, 121)
      Me.griMeasures.TabIndex = 2
      '
      'gboMeasures
      '
      Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
      Me.gboMeasures.Controls.Add(Me.grpMeasure)
      Me.gboMeasures.Controls.Add(Me.grpGeneration)
      Me.gboMeasures.Controls.Add(Me.picMeas)
      Me.gboMeasures.Controls.Add(Me.picGen)
      Me.gboMeasures.Controls.Add(Me.pctHV_N)
      Me.gboMeasures.Controls.Add(Me.pctHV_T)
      Me.gboMeasures.Controls.Add(Me.pctHV_S)
      Me.gboMeasures.Controls.Add(Me.pctHV_R)
      Me.gboMeasures.Controls.Add(Me.lblHV_N)
      Me.gboMeasures.Controls.Add(Me.lblHV_T)
      Me.gboMeasures.Controls.Add(Me.lblHV_S)
      Me.gboMeasures.Controls.Add(Me.lblHV_R)
      Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.gboMeasures.Location = New System.Drawing.Point(0, 140)
      Me.gboMeasures.Name = "gboMeasures"
      Me.gboMeasures.Size = New System.Drawing.Size(691, 208)
      Me.gboMeasures.TabIndex = 3
      Me.gboMeasures.TabStop = False
      Me.gboMeasures.Text = " Measures "
      '
      'grpMeasure
      '
      Me.grpMeasure.Controls.Add(Me.radioMeasure1)
      Me.grpMeasure.Controls.Add(Me.radioMeasure2)
      Me.grpMeasure.Location = New System.Drawing.Point(501, 37)
      Me.grpMeasure.Name = "grpMeasure"
      Me.grpMeasure.Size = New System.Drawing.Size(159, 164)
      Me.grpMeasure.TabIndex = 89
      Me.grpMeasure.TabStop = False
      Me.grpMeasure.Text = "Measure"
      '
      'radioMeasure1
      '
      Me.radioMeasure1.AutoSize = True
      Me.radioMeasure1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.radioMeasure1.Location = New System.Drawing.Point(24, 43)
      Me.radioMeasure1.Name = "radioMeasure1"
      Me.radioMeasure1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
      Me.radioMeasure1.Size = New System.Drawing.Size(81, 18)
      Me.radioMeasure1.TabIndex = 84
      Me.radioMeasure1.TabStop = True
      Me.radioMeasure1.Text = "Measure 1"
      Me.radioMeasure1.UseVisualStyleBackColor = True
      '
      'radioMeasure2
      '
      Me.radioMeasure2.AutoSize = True
      Me.radioMeasure2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.radioMeasure2.Location = New System.Drawing.Point(24, 83)
      Me.radioMeasure2.Name = "radioMeasure2"
      Me.radioMeasure2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
      Me.radioMeasure2.Size = New System.Drawing.Size(81, 18)
      Me.radioMeasure2.TabIndex = 85
      Me.radioMeasure2.TabStop = True
      Me.radioMeasure2.Text = "Measure 2"
      Me.radioMeasure2.UseVisualStyleBackColor = True
      '
      'grpGeneration
      '
      Me.grpGeneration.Controls.Add(Me.radioTest1)
      Me.grpGeneration.Controls.Add(Me.radioTest3)
      Me.grpGeneration.Controls.Add(Me.radioTest2)
      Me.grpGeneration.Location = New System.Drawing.Point(29, 37)
      Me.grpGeneration.Name = "grpGeneration"
      Me.grpGeneration.Size = New System.Drawing.Size(159, 164)
      Me.grpGeneration.TabIndex = 88
      Me.grpGeneration.TabStop = False
      Me.grpGeneration.Text = "Generation"
      '
      'radioTest1
      '
      Me.radioTest1.AutoSize = True
      Me.radioTest1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.radioTest1.Location = New System.Drawing.Point(24, 33)
      Me.radioTest1.Name = "radioTest1"
      Me.radioTest1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
      Me.radioTest1.Size = New System.Drawing.Size(61, 18)
      Me.radioTest1.TabIndex = 84
      Me.radioTest1.TabStop = True
      Me.radioTest1.Text = "Test 1"
      Me.radioTest1.UseVisualStyleBackColor = True
      '
      'radioTest3
      '
      Me.radioTest3.AutoSize = True
      Me.radioTest3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.radioTest3.Location = New System.Drawing.Point(24, 113)
      Me.radioTest3.Name = "radioTest3"
      Me.radioTest3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
      Me.radioTest3.Size = New System.Drawing.Size(61, 18)
      Me.radioTest3.TabIndex = 87
      Me.radioTest3.TabStop = True
      Me.radioTest3.Text = "Test 3"
      Me.radioTest3.UseVisualStyleBackColor = True
      '
      'radioTest2
      '
      Me.radioTest2.AutoSize = True
      Me.radioTest2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.radioTest2.Location = New System.Drawing.Point(24, 73)
      Me.radioTest2.Name = "radioTest2"
      Me.radioTest2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
      Me.radioTest2.Size = New System.Drawing.Size(61, 18)
      Me.radioTest2.TabIndex = 85
      Me.radioTest2.TabStop = True
      Me.radioTest2.Text = "Test 2"
      Me.radioTest2.UseVisualStyleBackColor = True
      '
      'picMeas
      '
      Me.picMeas.Image = CType(resources.GetObject("picMeas.Image"), System.Drawing.Image)
      Me.picMeas.Location = New System.Drawing.Point(260, 127)
      Me.picMeas.Name = "picMeas"
      Me.picMeas.Size = New System.Drawing.Size(192, 46)
      Me.picMeas.TabIndex = 81
      Me.picMeas.TabStop = False
      '
      'picGen
      '
      Me.picGen.Image = CType(resources.GetObject("picGen.Image"), System.Drawing.Image)
      Me.picGen.Location = New System.Drawing.Point(260, 49)
      Me.picGen.Name = "picGen"
      Me.picGen.Size = New System.Drawing.Size(88, 48)
      Me.picGen.TabIndex = 80
      Me.picGen.TabStop = False
      '
      'pctHV_N
      '
      Me.pctHV_N.Image = CType(resources.GetObject("pctHV_N.Image"), System.Drawing.Image)
      Me.pctHV_N.Location = New System.Drawing.Point(440, 97)
      Me.pctHV_N.Name = "pctHV_N"
      Me.pctHV_N.Size = New System.Drawing.Size(30, 30)
      Me.pctHV_N.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.pctHV_N.TabIndex = 76
      Me.pctHV_N.TabStop = False
      '
      'pctHV_T
      '
      Me.pctHV_T.Image = CType(resources.GetObject("pctHV_T.Image"), System.Drawing.Image)
      Me.pctHV_T.Location = New System.Drawing.Point(378, 97)
      Me.pctHV_T.Name = "pctHV_T"
      Me.pctHV_T.Size = New System.Drawing.Size(30, 30)
      Me.pctHV_T.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.pctHV_T.TabIndex = 75
      Me.pctHV_T.TabStop = False
      '
      'pctHV_S
      '
      Me.pctHV_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
      Me.pctHV_S.Image = CType(resources.GetObject("pctHV_S.Image"), System.Drawing.Image)
      Me.pctHV_S.Location = New System.Drawing.Point(319, 97)
      Me.pctHV_S.Name = "pctHV_S"
      Me.pctHV_S.Size = New System.Drawing.Size(30, 30)
      Me.pctHV_S.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.pctHV_S.TabIndex = 74
      Me.pctHV_S.TabStop = False
      '
      'pctHV_R
      '
      Me.pctHV_R.Image = CType(resources.GetObject("pctHV_R.Image"), System.Drawing.Image)
      Me.pctHV_R.Location = New System.Drawing.Point(260, 97)
      Me.pctHV_R.Name = "pctHV_R"
      Me.pctHV_R.Size = New System.Drawing.Size(30, 30)
      Me.pctHV_R.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.pctHV_R.TabIndex = 72
      Me.pctHV_R.TabStop = False
      '
      'lblHV_N
      '
      Me.lblHV_N.AutoSize = True
      Me.lblHV_N.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblHV_N.Location = New System.Drawing.Point(424, 97)
      Me.lblHV_N.Name = "lblHV_N"
      Me.lblHV_N.Size = New System.Drawing.Size(16, 16)
      Me.lblHV_N.TabIndex = 67
      Me.lblHV_N.Text = "N"
      '
      'lblHV_T
      '
      Me.lblHV_T.AutoSize = True
      Me.lblHV_T.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblHV_T.Location = New System.Drawing.Point(361, 97)
      Me.lblHV_T.Name = "lblHV_T"
      Me.lblHV_T.Size = New System.Drawing.Size(16, 16)
      Me.lblHV_T.TabIndex = 66
      Me.lblHV_T.Text = "T"
      '
      'lblHV_S
      '
      Me.lblHV_S.AutoSize = True
      Me.lblHV_S.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblHV_S.Location = New System.Drawing.Point(303, 97)
      Me.lblHV_S.Name = "lblHV_S"
      Me.lblHV_S.Size = New System.Drawing.Size(16, 16)
      Me.lblHV_S.TabIndex = 65
      Me.lblHV_S.Text = "S"
      '
      'lblHV_R
      '
      Me.lblHV_R.AutoSize = True
      Me.lblHV_R.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblHV_R.Location = New System.Drawing.Point(238, 97)
      Me.lblHV_R.Name = "lblHV_R"
      Me.lblHV_R.Size = New System.Drawing.Size(16, 16)
      Me.lblHV_R.TabIndex = 64
      Me.lblHV_R.Text = "R"
      '
      'gboTestValues
      '
      Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
      Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
      Me.gboTestValues.Controls.Add(Me.txtTestVoltage)
      Me.gboTestValues.Controls.Add(Me.cmbTestRange)
      Me.gboTestValues.Controls.Add(Me.lblTestRange)
      Me.gboTestValues.Controls.Add(Me.lblTestVoltage)
      Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
      Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.gboTestValues.Location = New System.Drawing.Point(369, 0)
      Me.gboTestValues.Name = "gboTestValues"
      Me.gboTestValues.Size = New System.Drawing.Size(324, 140)
      Me.gboTestValues.TabIndex = 2
      Me.gboTestValues.TabStop = False
      Me.gboTestValues.Text = " Test values "
      '
      'txtTestFrequency
      '
      Me.txtTestFrequency.BackColor = System.Drawing.SystemColors.Control
      Me.txtTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtTestFrequency.Location = New System.Drawing.Point(176, 102)
      Me.txtTestFrequency.Name = "txtTestFrequency"
      Me.txtTestFrequency.PT_CtrlBackColor = System.Drawing.SystemColors.Control
      Me.txtTestFrequency.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
      Me.txtTestFrequency.PT_CtrlBlinkTime = 300
      Me.txtTestFrequency.PT_CtrlEnableBlink = False
      Me.txtTestFrequency.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
      Me.txtTestFrequency.PT_CtrlHasFocus = False
      Me.txtTestFrequency.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
      Me.txtTestFrequency.PT_Multiplier = 1.0R
      Me.txtTestFrequency.PT_ShowBackground = True
      Me.txtTestFrequency.PT_ShowBtnCopy = False
      Me.txtTestFrequency.PT_SourceValue = 15.0R
      Me.txtTestFrequency.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
      Me.txtTestFrequency.PT_TxtBackColor = System.Drawing.SystemColors.Window
      Me.txtTestFrequency.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
      Me.txtTestFrequency.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
      Me.txtTestFrequency.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtTestFrequency.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
      Me.txtTestFrequency.PT_TxtFormatPrecision = 1
      Me.txtTestFrequency.PT_TxtIncStepsBig = 1.0R
      Me.txtTestFrequency.PT_TxtIncStepsLittle = 0.1R
      Me.txtTestFrequency.PT_TxtMaxValue = 500.0R
      Me.txtTestFrequency.PT_TxtMinValue = 15.0R
      Me.txtTestFrequency.PT_TxtPrecision = 1
      Me.txtTestFrequency.PT_TxtReadOnly = False
      Me.txtTestFrequency.PT_TxtUnitsText = "Hz"
      Me.txtTestFrequency.PT_TxtValue = 50.0R
      Me.txtTestFrequency.Size = New System.Drawing.Size(133, 30)
      Me.txtTestFrequency.TabIndex = 12
      '
      'txtTestVoltage
      '
      Me.txtTestVoltage.BackColor = System.Drawing.SystemColors.Control
      Me.txtTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtTestVoltage.Location = New System.Drawing.Point(176, 65)
      Me.txtTestVoltage.Name = "txtTestVoltage"
      Me.txtTestVoltage.PT_CtrlBackColor = System.Drawing.SystemColors.Control
      Me.txtTestVoltage.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
      Me.txtTestVoltage.PT_CtrlBlinkTime = 300
      Me.txtTestVoltage.PT_CtrlEnableBlink = False
      Me.txtTestVoltage.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
      Me.txtTestVoltage.PT_CtrlHasFocus = False
      Me.txtTestVoltage.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
      Me.txtTestVoltage.PT_Multiplier = 1.0R
      Me.txtTestVoltage.PT_ShowBackground = True
      Me.txtTestVoltage.PT_ShowBtnCopy = False
      Me.txtTestVoltage.PT_SourceValue = 0.0R
      Me.txtTestVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
      Me.txtTestVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
      Me.txtTestVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
      Me.txtTestVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
      Me.txtTestVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtTestVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
      Me.txtTestVoltage.PT_TxtFormatPrecision = 1
      Me.txtTestVoltage.PT_TxtIncStepsBig = 1.0R
      Me.txtTestVoltage.PT_TxtIncStepsLittle = 0.1R
      Me.txtTestVoltage.PT_TxtMaxValue = 300.0R
      Me.txtTestVoltage.PT_TxtMinValue = 0.0R
      Me.txtTestVoltage.PT_TxtPrecision = 1
      Me.txtTestVoltage.PT_TxtReadOnly = False
      Me.txtTestVoltage.PT_TxtUnitsText = "V"
      Me.txtTestVoltage.PT_TxtValue = 0.0R
      Me.txtTestVoltage.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.txtTestVoltage.Size = New System.Drawing.Size(133, 30)
      Me.txtTestVoltage.TabIndex = 11
      '
      'cmbTestRange
      '
      Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cmbTestRange.Enabled = False
      Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cmbTestRange.FormattingEnabled = True
      Me.cmbTestRange.Location = New System.Drawing.Point(176, 28)
      Me.cmbTestRange.Name = "cmbTestRange"
      Me.cmbTestRange.Size = New System.Drawing.Size(133, 22)
      Me.cmbTestRange.TabIndex = 0
      '
      'lblTestRange
      '
      Me.lblTestRange.AutoSize = True
      Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblTestRange.Location = New System.Drawing.Point(10, 28)
      Me.lblTestRange.Name = "lblTestRange"
      Me.lblTestRange.Size = New System.Drawing.Size(89, 14)
      Me.lblTestRange.TabIndex = 4
      Me.lblTestRange.Text = "Output Range:"
      '
      'lblTestVoltage
      '
      Me.lblTestVoltage.AutoSize = True
      Me.lblTestVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblTestVoltage.Location = New System.Drawing.Point(10, 65)
      Me.lblTestVoltage.Name = "lblTestVoltage"
      Me.lblTestVoltage.Size = New System.Drawing.Size(82, 14)
      Me.lblTestVoltage.TabIndex = 0
      Me.lblTestVoltage.Text = "Test Voltage:"
      '
      'lblTestFrequency
      '
      Me.lblTestFrequency.AutoSize = True
      Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblTestFrequency.Location = New System.Drawing.Point(10, 102)
      Me.lblTestFrequency.Name = "lblTestFrequency"
      Me.lblTestFrequency.Size = New System.Drawing.Size(97, 14)
      Me.lblTestFrequency.TabIndex = 2
      Me.lblTestFrequency.Text = "Test Frequency:"
      '
      'gboNominal
      '
      Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
      Me.gboNominal.Controls.Add(Me.txtUnbalance)
      Me.gboNominal.Controls.Add(Me.chkSetUnbalance)
      Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.gboNominal.Location = New System.Drawing.Point(0, 0)
      Me.gboNominal.Name = "gboNominal"
      Me.gboNominal.Size = New System.Drawing.Size(370, 72)
      Me.gboNominal.TabIndex = 1
      Me.gboNominal.TabStop = False
      Me.gboNominal.Text = " Nominal values"
      '
      'txtUnbalance
      '
      Me.txtUnbalance.BackColor = System.Drawing.SystemColors.Control
      Me.txtUnbalance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtUnbalance.Location = New System.Drawing.Point(199, 28)
      Me.txtUnbalance.Name = "txtUnbalance"
      Me.txtUnbalance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
      Me.txtUnbalance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
      Me.txtUnbalance.PT_CtrlBlinkTime = 300
      Me.txtUnbalance.PT_CtrlEnableBlink = False
      Me.txtUnbalance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
      Me.txtUnbalance.PT_CtrlHasFocus = False
      Me.txtUnbalance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
      Me.txtUnbalance.PT_Multiplier = 1.0R
      Me.txtUnbalance.PT_ShowBackground = True
      Me.txtUnbalance.PT_ShowBtnCopy = False
      Me.txtUnbalance.PT_SourceValue = 0.1R
      Me.txtUnbalance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
      Me.txtUnbalance.PT_TxtBackColor = System.Drawing.SystemColors.Window
      Me.txtUnbalance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
      Me.txtUnbalance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
      Me.txtUnbalance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtUnbalance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
      Me.txtUnbalance.PT_TxtFormatPrecision = 3
      Me.txtUnbalance.PT_TxtIncStepsBig = 1.0R
      Me.txtUnbalance.PT_TxtIncStepsLittle = 0.1R
      Me.txtUnbalance.PT_TxtMaxValue = 1000.0R
      Me.txtUnbalance.PT_TxtMinValue = 0.1R
      Me.txtUnbalance.PT_TxtPrecision = 3
      Me.txtUnbalance.PT_TxtReadOnly = False
      Me.txtUnbalance.PT_TxtUnitsText = ""
      Me.txtUnbalance.PT_TxtValue = 0.1R
      Me.txtUnbalance.Size = New System.Drawing.Size(162, 30)
      Me.txtUnbalance.TabIndex = 10
      '
      'chkSetUnbalance
      '
      Me.chkSetUnbalance.AutoSize = True
      Me.chkSetUnbalance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.chkSetUnbalance.Location = New System.Drawing.Point(12, 32)
      Me.chkSetUnbalance.Name = "chkSetUnbalance"
      Me.chkSetUnbalance.Size = New System.Drawing.Size(83, 18)
      Me.chkSetUnbalance.TabIndex = 0
      Me.chkSetUnbalance.Text = "Turn Ratio"
      Me.chkSetUnbalance.UseVisualStyleBackColor = True
      '
      'btnClear
      '
      Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
      Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
      Me.btnClear.Location = New System.Drawing.Point(433, 26)
      Me.btnClear.Name = "btnClear"
      Me.btnClear.Size = New System.Drawing.Size(80, 75)
      Me.btnClear.TabIndex = 75
      Me.btnClear.Text = "Clear result"
      Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.btnClear.UseVisualStyleBackColor = True
      '
      'btnEvaluate
      '
      Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"), System.Drawing.Image)
      Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
      Me.btnEvaluate.Location = New System.Drawing.Point(345, 26)
      Me.btnEvaluate.Name = "btnEvaluate"
      Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
      Me.btnEvaluate.TabIndex = 74
      Me.btnEvaluate.Text = "Evaluate"
      Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.btnEvaluate.UseVisualStyleBackColor = True
      '
      'btnStop
      '
      Me.btnStop.Image = CType(resources.GetObject("btnStop.Image"), System.Drawing.Image)
      Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
      Me.btnStop.Location = New System.Drawing.Point(258, 26)
      Me.btnStop.Name = "btnStop"
      Me.btnStop.Size = New System.Drawing.Size(80, 75)
      Me.btnStop.TabIndex = 72
      Me.btnStop.Text = "Stop"
      Me.btnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.btnStop.UseVisualStyleBackColor = True
      '
      'btnStart
      '
      Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
      Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
      Me.btnStart.Location = New System.Drawing.Point(172, 26)
      Me.btnStart.Name = "btnStart"
      Me.btnStart.Size = New System.Drawing.Size(80, 75)
      Me.btnStart.TabIndex = 71
      Me.btnStart.Text = "Start"
      Me.btnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.btnStart.UseVisualStyleBackColor = True
      '
      'btnRemoveTap
      '
      Me.btnRemoveTap.Image = CType(resources.GetObject("btnRemoveTap.Image"), System.Drawing.Image)
      Me.btnRemoveTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
      Me.btnRemoveTap.Location = New System.Drawing.Point(86, 26)
      Me.btnRemoveTap.Name = "btnRemoveTap"
      Me.btnRemoveTap.Size = New System.Drawing.Size(80, 75)
      Me.btnRemoveTap.TabIndex = 70
      Me.btnRemoveTap.Text = "Remove tap from test plan"
      Me.btnRemoveTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.btnRemoveTap.UseVisualStyleBackColor = True
      '
      'btnAddTap
      '
      Me.btnAddTap.Image = CType(resources.GetObject("btnAddTap.Image"), System.Drawing.Image)
      Me.btnAddTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
      Me.btnAddTap.Location = New System.Drawing.Point(0, 26)
      Me.btnAddTap.Name = "btnAddTap"
      Me.btnAddTap.Size = New System.Drawing.Size(80, 75)
      Me.btnAddTap.TabIndex = 69
      Me.btnAddTap.Text = "Add tap to test plan"
      Me.btnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.btnAddTap.UseVisualStyleBackColor = True
      '
      'btnHelp
      '
      Me.btnHelp.Image = My.Resources.Resources.Help
      Me.btnHelp.Location = New System.Drawing.Point(3, 122)
      Me.btnHelp.Name = "btnHelp"
      Me.btnHelp.Size = New System.Drawing.Size(32, 32)
      Me.btnHelp.TabIndex = 76
      Me.btnHelp.UseVisualStyleBackColor = True
      '
      'UcFlash1
      '
      Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.UcFlash1.IsFlashOn = False
      Me.UcFlash1.Location = New System.Drawing.Point(591, 25)
      Me.UcFlash1.Name = "UcFlash1"
      Me.UcFlash1.Size = New System.Drawing.Size(100, 80)
      Me.UcFlash1.TabIndex = 73
      '
      'colPhase
      '
      Me.colPhase.DataPropertyName = "colNumber"
      DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
      Me.colPhase.DefaultCellStyle = DataGridViewCellStyle17
      Me.colPhase.HeaderText = ""
      Me.colPhase.Name = "colPhase"
      Me.colPhase.ReadOnly = True
      Me.colPhase.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
      Me.colPhase.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.colPhase.Width = 50
      '
      'colExecution1
      '
      Me.colExecution1.DataPropertyName = "colExecution1"
      Me.colExecution1.HeaderText = ""
      Me.colExecution1.Name = "colExecution1"
      Me.colExecution1.ReadOnly = True
      Me.colExecution1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
      Me.colExecution1.Width = 25
      '
      'colExecution2
      '
      Me.colExecution2.DataPropertyName = "colExecution2"
      Me.colExecution2.HeaderText = ""
      Me.colExecution2.Name = "colExecution2"
      Me.colExecution2.ReadOnly = True
      Me.colExecution2.Width = 25
      '
      'colTestVoltage
      '
      Me.colTestVoltage.DataPropertyName = "colTestVoltage"
      DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colTestVoltage.DefaultCellStyle = DataGridViewCellStyle19
      Me.colTestVoltage.HeaderText = "VTest [V]"
      Me.colTestVoltage.Name = "colTestVoltage"
      Me.colTestVoltage.ReadOnly = True
      Me.colTestVoltage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
      Me.colTestVoltage.Width = 90
      '
      'colTestFrequency
      '
      Me.colTestFrequency.DataPropertyName = "colTestFrequency"
      DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colTestFrequency.DefaultCellStyle = DataGridViewCellStyle22
      Me.colTestFrequency.HeaderText = "fTest [Hz]"
      Me.colTestFrequency.Name = "colTestFrequency"
      Me.colTestFrequency.ReadOnly = True
      Me.colTestFrequency.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
      Me.colTestFrequency.Width = 5
      '
      'colMeasureVTest1
      '
      Me.colMeasureVTest1.DataPropertyName = "colMeasureVTest1"
      DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colMeasureVTest1.DefaultCellStyle = DataGridViewCellStyle23
      Me.colMeasureVTest1.HeaderText = "Vtest1 [V]"
      Me.colMeasureVTest1.Name = "colMeasureVTest1"
      Me.colMeasureVTest1.ReadOnly = True
      Me.colMeasureVTest1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
      Me.colMeasureVTest1.Width = 5
      '
      'colMeasureVTest2
      '
      Me.colMeasureVTest2.DataPropertyName = "colMeasureVTest2"
      DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colMeasureVTest2.DefaultCellStyle = DataGridViewCellStyle24
      Me.colMeasureVTest2.HeaderText = "Vtest2 [V]"
      Me.colMeasureVTest2.Name = "colMeasureVTest2"
      Me.colMeasureVTest2.ReadOnly = True
      Me.colMeasureVTest2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
      Me.colMeasureVTest2.Width = 5
      '
      'colMeasV1
      '
      Me.colMeasV1.DataPropertyName = "colMeasV1"
      DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colMeasV1.DefaultCellStyle = DataGridViewCellStyle25
      Me.colMeasV1.HeaderText = "VMeas 1 [V]"
      Me.colMeasV1.Name = "colMeasV1"
      Me.colMeasV1.ReadOnly = True
      Me.colMeasV1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
      Me.colMeasV1.Width = 5
      '
      'colMeasV2
      '
      Me.colMeasV2.DataPropertyName = "colMeasV2"
      DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colMeasV2.DefaultCellStyle = DataGridViewCellStyle26
      Me.colMeasV2.HeaderText = "VMeas 2 [V]"
      Me.colMeasV2.Name = "colMeasV2"
      Me.colMeasV2.ReadOnly = True
      Me.colMeasV2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
      Me.colMeasV2.Width = 5
      '
      'colMeasV1Unbalance
      '
      Me.colMeasV1Unbalance.DataPropertyName = "colMeasV1Unbalance"
      DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colMeasV1Unbalance.DefaultCellStyle = DataGridViewCellStyle27
      Me.colMeasV1Unbalance.HeaderText = "V1 [V]"
      Me.colMeasV1Unbalance.Name = "colMeasV1Unbalance"
      Me.colMeasV1Unbalance.ReadOnly = True
      '
      'colMeasV2Unbalance
      '
      Me.colMeasV2Unbalance.DataPropertyName = "colMeasV2Unbalance"
      DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colMeasV2Unbalance.DefaultCellStyle = DataGridViewCellStyle2
      Me.colMeasV2Unbalance.HeaderText = "V2 [V]"
      Me.colMeasV2Unbalance.Name = "colMeasV2Unbalance"
      Me.colMeasV2Unbalance.ReadOnly = True
      '
      'colUnbalance
      '
      Me.colUnbalance.DataPropertyName = "colUnbalance"
      DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colUnbalance.DefaultCellStyle = DataGridViewCellStyle1
      Me.colUnbalance.HeaderText = "Unbalance"
      Me.colUnbalance.Name = "colUnbalance"
      Me.colUnbalance.ReadOnly = True
      '
      'colUnbalance100
      '
      Me.colUnbalance100.DataPropertyName = "colUnbalance100"
      DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.colUnbalance100.DefaultCellStyle = DataGridViewCellStyle3
      Me.colUnbalance100.HeaderText = "Err %"
      Me.colUnbalance100.Name = "colUnbalance100"
      Me.colUnbalance100.ReadOnly = True
      '
      'colEvaluated
      '
      Me.colEvaluated.DataPropertyName = "colEvaluated"
      Me.colEvaluated.HeaderText = ""
      Me.colEvaluated.Name = "colEvaluated"
      Me.colEvaluated.ReadOnly = True
      Me.colEvaluated.Width = 25
      '
      'ucPTMagneticUnbalance
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.AutoScroll = True
      Me.Controls.Add(Me.btnHelp)
      Me.Controls.Add(Me.btnClear)
      Me.Controls.Add(Me.btnEvaluate)
      Me.Controls.Add(Me.UcFlash1)
      Me.Controls.Add(Me.btnStop)
      Me.Controls.Add(Me.btnStart)
      Me.Controls.Add(Me.btnRemoveTap)
      Me.Controls.Add(Me.btnAddTap)
      Me.Controls.Add(Me.pnlMain)
      Me.Controls.Add(Me.lblEvaluated)
      Me.Controls.Add(Me.cmbWindingSide)
      Me.Controls.Add(Me.lblHeader)
      Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Name = "ucPTMagneticUnbalance"
      Me.Size = New System.Drawing.Size(693, 666)
      Me.pnlMain.ResumeLayout(False)
      Me.grpSTCS.ResumeLayout(False)
      Me.grpSTCS.PerformLayout()
      Me.gboResults.ResumeLayout(False)
      CType(Me.griMeasures, System.ComponentModel.ISupportInitialize).EndInit()
      Me.gboMeasures.ResumeLayout(False)
      Me.gboMeasures.PerformLayout()
      Me.grpMeasure.ResumeLayout(False)
      Me.grpMeasure.PerformLayout()
      Me.grpGeneration.ResumeLayout(False)
      Me.grpGeneration.PerformLayout()
      CType(Me.picMeas, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.picGen, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pctHV_N, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pctHV_T, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pctHV_S, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.pctHV_R, System.ComponentModel.ISupportInitialize).EndInit()
      Me.gboTestValues.ResumeLayout(False)
      Me.gboTestValues.PerformLayout()
      Me.gboNominal.ResumeLayout(False)
      Me.gboNominal.PerformLayout()
      Me.ResumeLayout(False)

   End Sub

   Friend WithEvents lblHeader As System.Windows.Forms.Label
   Friend WithEvents cmbWindingSide As DPFormLibraryNS.FlatComboBox
   Friend WithEvents lblEvaluated As System.Windows.Forms.Label
   Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
   Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
   Friend WithEvents pnlMain As System.Windows.Forms.Panel
   Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
   Friend WithEvents txtUnbalance As Ext_Controls.Ext_Textbox
   Friend WithEvents chkSetUnbalance As System.Windows.Forms.CheckBox
   Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
   Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
   Friend WithEvents txtTestVoltage As Ext_Controls.Ext_Textbox
   Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
   Friend WithEvents lblTestRange As System.Windows.Forms.Label
   Friend WithEvents lblTestVoltage As System.Windows.Forms.Label
   Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
   Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
   Friend WithEvents gboResults As System.Windows.Forms.GroupBox
   Friend WithEvents grpSTCS As System.Windows.Forms.GroupBox
   Friend WithEvents chkSTCS As System.Windows.Forms.CheckBox
   Friend WithEvents picMeas As System.Windows.Forms.PictureBox
   Friend WithEvents picGen As System.Windows.Forms.PictureBox
   Friend WithEvents pctHV_N As System.Windows.Forms.PictureBox
   Friend WithEvents pctHV_T As System.Windows.Forms.PictureBox
   Friend WithEvents pctHV_S As System.Windows.Forms.PictureBox
   Friend WithEvents pctHV_R As System.Windows.Forms.PictureBox
   Friend WithEvents lblHV_N As System.Windows.Forms.Label
   Friend WithEvents lblHV_T As System.Windows.Forms.Label
   Friend WithEvents lblHV_S As System.Windows.Forms.Label
   Friend WithEvents lblHV_R As System.Windows.Forms.Label
   Friend WithEvents radioTest2 As System.Windows.Forms.RadioButton
   Friend WithEvents radioTest1 As System.Windows.Forms.RadioButton
   Friend WithEvents btnClear As System.Windows.Forms.Button
   Friend WithEvents btnEvaluate As System.Windows.Forms.Button
   Friend WithEvents UcFlash1 As PELRORIX.ucFlash
   Friend WithEvents btnStop As System.Windows.Forms.Button
   Friend WithEvents btnStart As System.Windows.Forms.Button
   Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
   Friend WithEvents btnAddTap As System.Windows.Forms.Button
   Friend WithEvents btnHelp As System.Windows.Forms.Button
   Friend WithEvents radioTest3 As System.Windows.Forms.RadioButton
   Friend WithEvents grpMeasure As System.Windows.Forms.GroupBox
   Friend WithEvents radioMeasure1 As System.Windows.Forms.RadioButton
   Friend WithEvents radioMeasure2 As System.Windows.Forms.RadioButton
   Friend WithEvents grpGeneration As System.Windows.Forms.GroupBox
   Friend WithEvents griMeasures As System.Windows.Forms.DataGridView
   Friend WithEvents colPhase As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colExecution1 As System.Windows.Forms.DataGridViewImageColumn
   Friend WithEvents colExecution2 As System.Windows.Forms.DataGridViewImageColumn
   Friend WithEvents colTestVoltage As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colTestFrequency As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colMeasureVTest1 As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colMeasureVTest2 As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colMeasV1 As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colMeasV2 As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colMeasV1Unbalance As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colMeasV2Unbalance As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colUnbalance As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colUnbalance100 As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents colEvaluated As System.Windows.Forms.DataGridViewImageColumn

End Class
