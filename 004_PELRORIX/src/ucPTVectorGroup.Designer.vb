<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPTVectorGroup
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTVectorGroup))
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.cmbRatioType = New DPFormLibraryNS.FlatComboBox()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.grpSTCS = New System.Windows.Forms.GroupBox()
        Me.chkSTCS = New System.Windows.Forms.CheckBox()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtPhaseDisplacement = New System.Windows.Forms.TextBox()
        Me.txtConnection = New System.Windows.Forms.TextBox()
        Me.lblPhaseDisplacement = New System.Windows.Forms.Label()
        Me.lblConnection = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.radioTest2 = New System.Windows.Forms.RadioButton()
        Me.radioTest1 = New System.Windows.Forms.RadioButton()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.pctLVTest1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.pctLV_N = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.pctHV_N = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblLV_N = New System.Windows.Forms.Label()
        Me.lblLV_T = New System.Windows.Forms.Label()
        Me.lblLV_S = New System.Windows.Forms.Label()
        Me.lblLV_R = New System.Windows.Forms.Label()
        Me.lblHV_N = New System.Windows.Forms.Label()
        Me.lblHV_T = New System.Windows.Forms.Label()
        Me.lblHV_S = New System.Windows.Forms.Label()
        Me.lblHV_R = New System.Windows.Forms.Label()
        Me.txtFi2 = New Ext_Controls.Ext_Textbox()
        Me.txtFi1 = New Ext_Controls.Ext_Textbox()
        Me.lblFi2 = New System.Windows.Forms.Label()
        Me.lblFi1 = New System.Windows.Forms.Label()
        Me.txtVrt2 = New Ext_Controls.Ext_Textbox()
        Me.txtVrs1_ = New Ext_Controls.Ext_Textbox()
        Me.lblVrt2 = New System.Windows.Forms.Label()
        Me.lblVrs1_ = New System.Windows.Forms.Label()
        Me.txtVRS2 = New Ext_Controls.Ext_Textbox()
        Me.txtVRS1 = New Ext_Controls.Ext_Textbox()
        Me.lblVRS2 = New System.Windows.Forms.Label()
        Me.lblVRS1 = New System.Windows.Forms.Label()
        Me.lblExecuted2 = New System.Windows.Forms.Label()
        Me.lblExecuted1 = New System.Windows.Forms.Label()
        Me.chkLV_N = New System.Windows.Forms.CheckBox()
        Me.chkHV_N = New System.Windows.Forms.CheckBox()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.txtTestVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestVoltage = New System.Windows.Forms.Label()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtTurnRatio = New Ext_Controls.Ext_Textbox()
        Me.chkTurnRatio = New System.Windows.Forms.CheckBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        Me.grpSTCS.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLVTest1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLV_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctHV_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblHeader.Text = "PTs - Vector Group"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbRatioType
        '
        Me.cmbRatioType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRatioType.FormattingEnabled = True
        Me.cmbRatioType.Location = New System.Drawing.Point(198, 128)
        Me.cmbRatioType.Name = "cmbRatioType"
        Me.cmbRatioType.Size = New System.Drawing.Size(163, 22)
        Me.cmbRatioType.TabIndex = 61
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
        Me.grpSTCS.Enabled = False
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
        Me.gboResults.Controls.Add(Me.txtPhaseDisplacement)
        Me.gboResults.Controls.Add(Me.txtConnection)
        Me.gboResults.Controls.Add(Me.lblPhaseDisplacement)
        Me.gboResults.Controls.Add(Me.lblConnection)
        Me.gboResults.Enabled = False
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 347)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(693, 148)
        Me.gboResults.TabIndex = 4
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results"
        '
        'txtPhaseDisplacement
        '
        Me.txtPhaseDisplacement.AcceptsReturn = True
        Me.txtPhaseDisplacement.Enabled = False
        Me.txtPhaseDisplacement.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhaseDisplacement.Location = New System.Drawing.Point(518, 28)
        Me.txtPhaseDisplacement.Multiline = True
        Me.txtPhaseDisplacement.Name = "txtPhaseDisplacement"
        Me.txtPhaseDisplacement.Size = New System.Drawing.Size(156, 93)
        Me.txtPhaseDisplacement.TabIndex = 15
        Me.txtPhaseDisplacement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtConnection
        '
        Me.txtConnection.AcceptsReturn = True
        Me.txtConnection.Enabled = False
        Me.txtConnection.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConnection.Location = New System.Drawing.Point(111, 28)
        Me.txtConnection.Multiline = True
        Me.txtConnection.Name = "txtConnection"
        Me.txtConnection.Size = New System.Drawing.Size(212, 93)
        Me.txtConnection.TabIndex = 14
        Me.txtConnection.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPhaseDisplacement
        '
        Me.lblPhaseDisplacement.AutoSize = True
        Me.lblPhaseDisplacement.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseDisplacement.Location = New System.Drawing.Point(364, 28)
        Me.lblPhaseDisplacement.Name = "lblPhaseDisplacement"
        Me.lblPhaseDisplacement.Size = New System.Drawing.Size(119, 14)
        Me.lblPhaseDisplacement.TabIndex = 8
        Me.lblPhaseDisplacement.Text = "Phase Displacement:"
        '
        'lblConnection
        '
        Me.lblConnection.AutoSize = True
        Me.lblConnection.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnection.Location = New System.Drawing.Point(8, 28)
        Me.lblConnection.Name = "lblConnection"
        Me.lblConnection.Size = New System.Drawing.Size(73, 14)
        Me.lblConnection.TabIndex = 4
        Me.lblConnection.Text = "Connection:"
        '
        'gboMeasures
        '
        Me.gboMeasures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.PictureBox7)
        Me.gboMeasures.Controls.Add(Me.radioTest2)
        Me.gboMeasures.Controls.Add(Me.radioTest1)
        Me.gboMeasures.Controls.Add(Me.PictureBox8)
        Me.gboMeasures.Controls.Add(Me.PictureBox5)
        Me.gboMeasures.Controls.Add(Me.pctLVTest1)
        Me.gboMeasures.Controls.Add(Me.PictureBox9)
        Me.gboMeasures.Controls.Add(Me.pctLV_N)
        Me.gboMeasures.Controls.Add(Me.PictureBox6)
        Me.gboMeasures.Controls.Add(Me.pctHV_N)
        Me.gboMeasures.Controls.Add(Me.PictureBox4)
        Me.gboMeasures.Controls.Add(Me.PictureBox3)
        Me.gboMeasures.Controls.Add(Me.PictureBox2)
        Me.gboMeasures.Controls.Add(Me.PictureBox1)
        Me.gboMeasures.Controls.Add(Me.lblLV_N)
        Me.gboMeasures.Controls.Add(Me.lblLV_T)
        Me.gboMeasures.Controls.Add(Me.lblLV_S)
        Me.gboMeasures.Controls.Add(Me.lblLV_R)
        Me.gboMeasures.Controls.Add(Me.lblHV_N)
        Me.gboMeasures.Controls.Add(Me.lblHV_T)
        Me.gboMeasures.Controls.Add(Me.lblHV_S)
        Me.gboMeasures.Controls.Add(Me.lblHV_R)
        Me.gboMeasures.Controls.Add(Me.txtFi2)
        Me.gboMeasures.Controls.Add(Me.txtFi1)
        Me.gboMeasures.Controls.Add(Me.lblFi2)
        Me.gboMeasures.Controls.Add(Me.lblFi1)
        Me.gboMeasures.Controls.Add(Me.txtVrt2)
        Me.gboMeasures.Controls.Add(Me.txtVrs1_)
        Me.gboMeasures.Controls.Add(Me.lblVrt2)
        Me.gboMeasures.Controls.Add(Me.lblVrs1_)
        Me.gboMeasures.Controls.Add(Me.txtVRS2)
        Me.gboMeasures.Controls.Add(Me.txtVRS1)
        Me.gboMeasures.Controls.Add(Me.lblVRS2)
        Me.gboMeasures.Controls.Add(Me.lblVRS1)
        Me.gboMeasures.Controls.Add(Me.lblExecuted2)
        Me.gboMeasures.Controls.Add(Me.lblExecuted1)
        Me.gboMeasures.Controls.Add(Me.chkLV_N)
        Me.gboMeasures.Controls.Add(Me.chkHV_N)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 140)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(693, 208)
        Me.gboMeasures.TabIndex = 3
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measures "
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(478, 55)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(100, 40)
        Me.PictureBox7.TabIndex = 86
        Me.PictureBox7.TabStop = False
        '
        'radioTest2
        '
        Me.radioTest2.AutoSize = True
        Me.radioTest2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioTest2.Location = New System.Drawing.Point(63, 167)
        Me.radioTest2.Name = "radioTest2"
        Me.radioTest2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioTest2.Size = New System.Drawing.Size(61, 18)
        Me.radioTest2.TabIndex = 85
        Me.radioTest2.TabStop = True
        Me.radioTest2.Text = "Test 2"
        Me.radioTest2.UseVisualStyleBackColor = True
        '
        'radioTest1
        '
        Me.radioTest1.AutoSize = True
        Me.radioTest1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radioTest1.Location = New System.Drawing.Point(63, 127)
        Me.radioTest1.Name = "radioTest1"
        Me.radioTest1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.radioTest1.Size = New System.Drawing.Size(61, 18)
        Me.radioTest1.TabIndex = 84
        Me.radioTest1.TabStop = True
        Me.radioTest1.Text = "Test 1"
        Me.radioTest1.UseVisualStyleBackColor = True
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(562, 31)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox8.TabIndex = 83
        Me.PictureBox8.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(257, 36)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(43, 15)
        Me.PictureBox5.TabIndex = 82
        Me.PictureBox5.TabStop = False
        '
        'pctLVTest1
        '
        Me.pctLVTest1.Image = CType(resources.GetObject("pctLVTest1.Image"), System.Drawing.Image)
        Me.pctLVTest1.Location = New System.Drawing.Point(483, 55)
        Me.pctLVTest1.Name = "pctLVTest1"
        Me.pctLVTest1.Size = New System.Drawing.Size(58, 40)
        Me.pctLVTest1.TabIndex = 81
        Me.pctLVTest1.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(209, 55)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(56, 40)
        Me.PictureBox9.TabIndex = 80
        Me.PictureBox9.TabStop = False
        '
        'pctLV_N
        '
        Me.pctLV_N.Image = CType(resources.GetObject("pctLV_N.Image"), System.Drawing.Image)
        Me.pctLV_N.Location = New System.Drawing.Point(604, 31)
        Me.pctLV_N.Name = "pctLV_N"
        Me.pctLV_N.Size = New System.Drawing.Size(24, 24)
        Me.pctLV_N.TabIndex = 79
        Me.pctLV_N.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(520, 31)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.TabIndex = 77
        Me.PictureBox6.TabStop = False
        '
        'pctHV_N
        '
        Me.pctHV_N.Image = CType(resources.GetObject("pctHV_N.Image"), System.Drawing.Image)
        Me.pctHV_N.Location = New System.Drawing.Point(327, 31)
        Me.pctHV_N.Name = "pctHV_N"
        Me.pctHV_N.Size = New System.Drawing.Size(24, 24)
        Me.pctHV_N.TabIndex = 76
        Me.pctHV_N.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(287, 31)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.TabIndex = 75
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(246, 31)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.TabIndex = 74
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(476, 31)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.TabIndex = 73
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(203, 31)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 72
        Me.PictureBox1.TabStop = False
        '
        'lblLV_N
        '
        Me.lblLV_N.AutoSize = True
        Me.lblLV_N.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLV_N.Location = New System.Drawing.Point(609, 14)
        Me.lblLV_N.Name = "lblLV_N"
        Me.lblLV_N.Size = New System.Drawing.Size(15, 14)
        Me.lblLV_N.TabIndex = 71
        Me.lblLV_N.Text = "N"
        '
        'lblLV_T
        '
        Me.lblLV_T.AutoSize = True
        Me.lblLV_T.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLV_T.Location = New System.Drawing.Point(567, 14)
        Me.lblLV_T.Name = "lblLV_T"
        Me.lblLV_T.Size = New System.Drawing.Size(15, 14)
        Me.lblLV_T.TabIndex = 70
        Me.lblLV_T.Text = "T"
        '
        'lblLV_S
        '
        Me.lblLV_S.AutoSize = True
        Me.lblLV_S.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLV_S.Location = New System.Drawing.Point(525, 14)
        Me.lblLV_S.Name = "lblLV_S"
        Me.lblLV_S.Size = New System.Drawing.Size(14, 14)
        Me.lblLV_S.TabIndex = 69
        Me.lblLV_S.Text = "S"
        '
        'lblLV_R
        '
        Me.lblLV_R.AutoSize = True
        Me.lblLV_R.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLV_R.Location = New System.Drawing.Point(482, 14)
        Me.lblLV_R.Name = "lblLV_R"
        Me.lblLV_R.Size = New System.Drawing.Size(14, 14)
        Me.lblLV_R.TabIndex = 68
        Me.lblLV_R.Text = "R"
        '
        'lblHV_N
        '
        Me.lblHV_N.AutoSize = True
        Me.lblHV_N.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHV_N.Location = New System.Drawing.Point(332, 14)
        Me.lblHV_N.Name = "lblHV_N"
        Me.lblHV_N.Size = New System.Drawing.Size(15, 14)
        Me.lblHV_N.TabIndex = 67
        Me.lblHV_N.Text = "N"
        '
        'lblHV_T
        '
        Me.lblHV_T.AutoSize = True
        Me.lblHV_T.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHV_T.Location = New System.Drawing.Point(291, 14)
        Me.lblHV_T.Name = "lblHV_T"
        Me.lblHV_T.Size = New System.Drawing.Size(15, 14)
        Me.lblHV_T.TabIndex = 66
        Me.lblHV_T.Text = "T"
        '
        'lblHV_S
        '
        Me.lblHV_S.AutoSize = True
        Me.lblHV_S.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHV_S.Location = New System.Drawing.Point(250, 14)
        Me.lblHV_S.Name = "lblHV_S"
        Me.lblHV_S.Size = New System.Drawing.Size(14, 14)
        Me.lblHV_S.TabIndex = 65
        Me.lblHV_S.Text = "S"
        '
        'lblHV_R
        '
        Me.lblHV_R.AutoSize = True
        Me.lblHV_R.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHV_R.Location = New System.Drawing.Point(209, 14)
        Me.lblHV_R.Name = "lblHV_R"
        Me.lblHV_R.Size = New System.Drawing.Size(14, 14)
        Me.lblHV_R.TabIndex = 64
        Me.lblHV_R.Text = "R"
        '
        'txtFi2
        '
        Me.txtFi2.BackColor = System.Drawing.SystemColors.Control
        Me.txtFi2.Enabled = False
        Me.txtFi2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFi2.Location = New System.Drawing.Point(579, 164)
        Me.txtFi2.Name = "txtFi2"
        Me.txtFi2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtFi2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtFi2.PT_CtrlBlinkTime = 300
        Me.txtFi2.PT_CtrlEnableBlink = False
        Me.txtFi2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFi2.PT_CtrlHasFocus = False
        Me.txtFi2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFi2.PT_Multiplier = 1.0R
        Me.txtFi2.PT_ShowBackground = True
        Me.txtFi2.PT_ShowBtnCopy = False
        Me.txtFi2.PT_SourceValue = 0.0R
        Me.txtFi2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi2.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFi2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFi2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFi2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFi2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFi2.PT_TxtFormatPrecision = 1
        Me.txtFi2.PT_TxtIncStepsBig = 1.0R
        Me.txtFi2.PT_TxtIncStepsLittle = 0.1R
        Me.txtFi2.PT_TxtMaxValue = 360.0R
        Me.txtFi2.PT_TxtMinValue = 0.0R
        Me.txtFi2.PT_TxtPrecision = 3
        Me.txtFi2.PT_TxtReadOnly = False
        Me.txtFi2.PT_TxtUnitsText = "°"
        Me.txtFi2.PT_TxtValue = 0.0R
        Me.txtFi2.Size = New System.Drawing.Size(99, 30)
        Me.txtFi2.TabIndex = 63
        '
        'txtFi1
        '
        Me.txtFi1.BackColor = System.Drawing.SystemColors.Control
        Me.txtFi1.Enabled = False
        Me.txtFi1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFi1.Location = New System.Drawing.Point(579, 121)
        Me.txtFi1.Name = "txtFi1"
        Me.txtFi1.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtFi1.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtFi1.PT_CtrlBlinkTime = 300
        Me.txtFi1.PT_CtrlEnableBlink = False
        Me.txtFi1.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFi1.PT_CtrlHasFocus = False
        Me.txtFi1.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFi1.PT_Multiplier = 1.0R
        Me.txtFi1.PT_ShowBackground = True
        Me.txtFi1.PT_ShowBtnCopy = False
        Me.txtFi1.PT_SourceValue = 0.0R
        Me.txtFi1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFi1.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFi1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFi1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFi1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFi1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFi1.PT_TxtFormatPrecision = 1
        Me.txtFi1.PT_TxtIncStepsBig = 1.0R
        Me.txtFi1.PT_TxtIncStepsLittle = 0.1R
        Me.txtFi1.PT_TxtMaxValue = 360.0R
        Me.txtFi1.PT_TxtMinValue = 0.0R
        Me.txtFi1.PT_TxtPrecision = 3
        Me.txtFi1.PT_TxtReadOnly = False
        Me.txtFi1.PT_TxtUnitsText = "°"
        Me.txtFi1.PT_TxtValue = 0.0R
        Me.txtFi1.Size = New System.Drawing.Size(99, 30)
        Me.txtFi1.TabIndex = 62
        '
        'lblFi2
        '
        Me.lblFi2.AutoSize = True
        Me.lblFi2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFi2.Location = New System.Drawing.Point(552, 169)
        Me.lblFi2.Name = "lblFi2"
        Me.lblFi2.Size = New System.Drawing.Size(21, 14)
        Me.lblFi2.TabIndex = 61
        Me.lblFi2.Text = "Φ:"
        '
        'lblFi1
        '
        Me.lblFi1.AutoSize = True
        Me.lblFi1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFi1.Location = New System.Drawing.Point(552, 128)
        Me.lblFi1.Name = "lblFi1"
        Me.lblFi1.Size = New System.Drawing.Size(21, 14)
        Me.lblFi1.TabIndex = 60
        Me.lblFi1.Text = "Φ:"
        '
        'txtVrt2
        '
        Me.txtVrt2.BackColor = System.Drawing.SystemColors.Control
        Me.txtVrt2.Enabled = False
        Me.txtVrt2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVrt2.Location = New System.Drawing.Point(409, 164)
        Me.txtVrt2.Name = "txtVrt2"
        Me.txtVrt2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVrt2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVrt2.PT_CtrlBlinkTime = 300
        Me.txtVrt2.PT_CtrlEnableBlink = False
        Me.txtVrt2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVrt2.PT_CtrlHasFocus = False
        Me.txtVrt2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVrt2.PT_Multiplier = 1.0R
        Me.txtVrt2.PT_ShowBackground = True
        Me.txtVrt2.PT_ShowBtnCopy = False
        Me.txtVrt2.PT_SourceValue = 0.0R
        Me.txtVrt2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVrt2.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVrt2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVrt2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVrt2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVrt2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVrt2.PT_TxtFormatPrecision = 1
        Me.txtVrt2.PT_TxtIncStepsBig = 1.0R
        Me.txtVrt2.PT_TxtIncStepsLittle = 0.1R
        Me.txtVrt2.PT_TxtMaxValue = 2000.0R
        Me.txtVrt2.PT_TxtMinValue = 0.0R
        Me.txtVrt2.PT_TxtPrecision = 3
        Me.txtVrt2.PT_TxtReadOnly = False
        Me.txtVrt2.PT_TxtUnitsText = "V"
        Me.txtVrt2.PT_TxtValue = 0.0R
        Me.txtVrt2.Size = New System.Drawing.Size(113, 30)
        Me.txtVrt2.TabIndex = 59
        '
        'txtVrs1_
        '
        Me.txtVrs1_.BackColor = System.Drawing.SystemColors.Control
        Me.txtVrs1_.Enabled = False
        Me.txtVrs1_.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVrs1_.Location = New System.Drawing.Point(409, 121)
        Me.txtVrs1_.Name = "txtVrs1_"
        Me.txtVrs1_.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVrs1_.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVrs1_.PT_CtrlBlinkTime = 300
        Me.txtVrs1_.PT_CtrlEnableBlink = False
        Me.txtVrs1_.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVrs1_.PT_CtrlHasFocus = False
        Me.txtVrs1_.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVrs1_.PT_Multiplier = 1.0R
        Me.txtVrs1_.PT_ShowBackground = True
        Me.txtVrs1_.PT_ShowBtnCopy = False
        Me.txtVrs1_.PT_SourceValue = 0.0R
        Me.txtVrs1_.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVrs1_.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVrs1_.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVrs1_.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVrs1_.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVrs1_.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVrs1_.PT_TxtFormatPrecision = 1
        Me.txtVrs1_.PT_TxtIncStepsBig = 1.0R
        Me.txtVrs1_.PT_TxtIncStepsLittle = 0.1R
        Me.txtVrs1_.PT_TxtMaxValue = 2000.0R
        Me.txtVrs1_.PT_TxtMinValue = 0.0R
        Me.txtVrs1_.PT_TxtPrecision = 3
        Me.txtVrs1_.PT_TxtReadOnly = False
        Me.txtVrs1_.PT_TxtUnitsText = "V"
        Me.txtVrs1_.PT_TxtValue = 0.0R
        Me.txtVrs1_.Size = New System.Drawing.Size(113, 30)
        Me.txtVrs1_.TabIndex = 58
        '
        'lblVrt2
        '
        Me.lblVrt2.AutoSize = True
        Me.lblVrt2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrt2.Location = New System.Drawing.Point(366, 169)
        Me.lblVrt2.Name = "lblVrt2"
        Me.lblVrt2.Size = New System.Drawing.Size(35, 14)
        Me.lblVrt2.TabIndex = 57
        Me.lblVrt2.Text = "Vrt2:"
        '
        'lblVrs1_
        '
        Me.lblVrs1_.AutoSize = True
        Me.lblVrs1_.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVrs1_.Location = New System.Drawing.Point(366, 128)
        Me.lblVrs1_.Name = "lblVrs1_"
        Me.lblVrs1_.Size = New System.Drawing.Size(35, 14)
        Me.lblVrs1_.TabIndex = 56
        Me.lblVrs1_.Text = "Vrs1:"
        '
        'txtVRS2
        '
        Me.txtVRS2.BackColor = System.Drawing.SystemColors.Control
        Me.txtVRS2.Enabled = False
        Me.txtVRS2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVRS2.Location = New System.Drawing.Point(212, 164)
        Me.txtVRS2.Name = "txtVRS2"
        Me.txtVRS2.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVRS2.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVRS2.PT_CtrlBlinkTime = 300
        Me.txtVRS2.PT_CtrlEnableBlink = False
        Me.txtVRS2.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVRS2.PT_CtrlHasFocus = False
        Me.txtVRS2.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVRS2.PT_Multiplier = 1.0R
        Me.txtVRS2.PT_ShowBackground = True
        Me.txtVRS2.PT_ShowBtnCopy = False
        Me.txtVRS2.PT_SourceValue = 0.0R
        Me.txtVRS2.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVRS2.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVRS2.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVRS2.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVRS2.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVRS2.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVRS2.PT_TxtFormatPrecision = 1
        Me.txtVRS2.PT_TxtIncStepsBig = 1.0R
        Me.txtVRS2.PT_TxtIncStepsLittle = 0.1R
        Me.txtVRS2.PT_TxtMaxValue = 2000.0R
        Me.txtVRS2.PT_TxtMinValue = 0.0R
        Me.txtVRS2.PT_TxtPrecision = 3
        Me.txtVRS2.PT_TxtReadOnly = False
        Me.txtVRS2.PT_TxtUnitsText = "V"
        Me.txtVRS2.PT_TxtValue = 0.0R
        Me.txtVRS2.Size = New System.Drawing.Size(113, 30)
        Me.txtVRS2.TabIndex = 55
        '
        'txtVRS1
        '
        Me.txtVRS1.BackColor = System.Drawing.SystemColors.Control
        Me.txtVRS1.Enabled = False
        Me.txtVRS1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVRS1.Location = New System.Drawing.Point(212, 121)
        Me.txtVRS1.Name = "txtVRS1"
        Me.txtVRS1.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVRS1.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVRS1.PT_CtrlBlinkTime = 300
        Me.txtVRS1.PT_CtrlEnableBlink = False
        Me.txtVRS1.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVRS1.PT_CtrlHasFocus = False
        Me.txtVRS1.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVRS1.PT_Multiplier = 1.0R
        Me.txtVRS1.PT_ShowBackground = True
        Me.txtVRS1.PT_ShowBtnCopy = False
        Me.txtVRS1.PT_SourceValue = 0.0R
        Me.txtVRS1.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVRS1.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVRS1.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVRS1.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVRS1.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVRS1.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVRS1.PT_TxtFormatPrecision = 1
        Me.txtVRS1.PT_TxtIncStepsBig = 1.0R
        Me.txtVRS1.PT_TxtIncStepsLittle = 0.1R
        Me.txtVRS1.PT_TxtMaxValue = 2000.0R
        Me.txtVRS1.PT_TxtMinValue = 0.0R
        Me.txtVRS1.PT_TxtPrecision = 3
        Me.txtVRS1.PT_TxtReadOnly = False
        Me.txtVRS1.PT_TxtUnitsText = "V"
        Me.txtVRS1.PT_TxtValue = 0.0R
        Me.txtVRS1.Size = New System.Drawing.Size(113, 30)
        Me.txtVRS1.TabIndex = 54
        '
        'lblVRS2
        '
        Me.lblVRS2.AutoSize = True
        Me.lblVRS2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVRS2.Location = New System.Drawing.Point(158, 169)
        Me.lblVRS2.Name = "lblVRS2"
        Me.lblVRS2.Size = New System.Drawing.Size(40, 14)
        Me.lblVRS2.TabIndex = 53
        Me.lblVRS2.Text = "VRS2:"
        '
        'lblVRS1
        '
        Me.lblVRS1.AutoSize = True
        Me.lblVRS1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVRS1.Location = New System.Drawing.Point(158, 128)
        Me.lblVRS1.Name = "lblVRS1"
        Me.lblVRS1.Size = New System.Drawing.Size(40, 14)
        Me.lblVRS1.TabIndex = 52
        Me.lblVRS1.Text = "VRS1:"
        '
        'lblExecuted2
        '
        Me.lblExecuted2.ImageIndex = 2
        Me.lblExecuted2.ImageList = Me.imgExecuted
        Me.lblExecuted2.Location = New System.Drawing.Point(10, 155)
        Me.lblExecuted2.Name = "lblExecuted2"
        Me.lblExecuted2.Size = New System.Drawing.Size(47, 36)
        Me.lblExecuted2.TabIndex = 49
        '
        'lblExecuted1
        '
        Me.lblExecuted1.ImageIndex = 2
        Me.lblExecuted1.ImageList = Me.imgExecuted
        Me.lblExecuted1.Location = New System.Drawing.Point(10, 115)
        Me.lblExecuted1.Name = "lblExecuted1"
        Me.lblExecuted1.Size = New System.Drawing.Size(47, 36)
        Me.lblExecuted1.TabIndex = 48
        '
        'chkLV_N
        '
        Me.chkLV_N.AutoSize = True
        Me.chkLV_N.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLV_N.Location = New System.Drawing.Point(12, 48)
        Me.chkLV_N.Name = "chkLV_N"
        Me.chkLV_N.Size = New System.Drawing.Size(52, 18)
        Me.chkLV_N.TabIndex = 2
        Me.chkLV_N.Text = "LV-N"
        Me.chkLV_N.UseVisualStyleBackColor = True
        '
        'chkHV_N
        '
        Me.chkHV_N.AutoSize = True
        Me.chkHV_N.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHV_N.Location = New System.Drawing.Point(12, 23)
        Me.chkHV_N.Name = "chkHV_N"
        Me.chkHV_N.Size = New System.Drawing.Size(54, 18)
        Me.chkHV_N.TabIndex = 1
        Me.chkHV_N.Text = "HV-N"
        Me.chkHV_N.UseVisualStyleBackColor = True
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
        Me.gboNominal.Controls.Add(Me.txtTurnRatio)
        Me.gboNominal.Controls.Add(Me.chkTurnRatio)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(370, 72)
        Me.gboNominal.TabIndex = 1
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtTurnRatio
        '
        Me.txtTurnRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtTurnRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTurnRatio.Location = New System.Drawing.Point(199, 28)
        Me.txtTurnRatio.Name = "txtTurnRatio"
        Me.txtTurnRatio.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTurnRatio.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTurnRatio.PT_CtrlBlinkTime = 300
        Me.txtTurnRatio.PT_CtrlEnableBlink = False
        Me.txtTurnRatio.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTurnRatio.PT_CtrlHasFocus = False
        Me.txtTurnRatio.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTurnRatio.PT_Multiplier = 1.0R
        Me.txtTurnRatio.PT_ShowBackground = True
        Me.txtTurnRatio.PT_ShowBtnCopy = False
        Me.txtTurnRatio.PT_SourceValue = 0.1R
        Me.txtTurnRatio.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTurnRatio.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTurnRatio.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTurnRatio.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTurnRatio.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTurnRatio.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTurnRatio.PT_TxtFormatPrecision = 3
        Me.txtTurnRatio.PT_TxtIncStepsBig = 1.0R
        Me.txtTurnRatio.PT_TxtIncStepsLittle = 0.1R
        Me.txtTurnRatio.PT_TxtMaxValue = 1000.0R
        Me.txtTurnRatio.PT_TxtMinValue = 0.1R
        Me.txtTurnRatio.PT_TxtPrecision = 3
        Me.txtTurnRatio.PT_TxtReadOnly = False
        Me.txtTurnRatio.PT_TxtUnitsText = ""
        Me.txtTurnRatio.PT_TxtValue = 0.1R
        Me.txtTurnRatio.Size = New System.Drawing.Size(162, 30)
        Me.txtTurnRatio.TabIndex = 10
        '
        'chkTurnRatio
        '
        Me.chkTurnRatio.AutoSize = True
        Me.chkTurnRatio.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTurnRatio.Location = New System.Drawing.Point(12, 32)
        Me.chkTurnRatio.Name = "chkTurnRatio"
        Me.chkTurnRatio.Size = New System.Drawing.Size(83, 18)
        Me.chkTurnRatio.TabIndex = 0
        Me.chkTurnRatio.Text = "Turn Ratio"
        Me.chkTurnRatio.UseVisualStyleBackColor = True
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
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = False
        Me.UcFlash1.Location = New System.Drawing.Point(591, 25)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(100, 80)
        Me.UcFlash1.TabIndex = 73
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
        'ucPTVectorGroup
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
        Me.Controls.Add(Me.cmbRatioType)
        Me.Controls.Add(Me.lblHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucPTVectorGroup"
        Me.Size = New System.Drawing.Size(693, 666)
        Me.pnlMain.ResumeLayout(False)
        Me.grpSTCS.ResumeLayout(False)
        Me.grpSTCS.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLVTest1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLV_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctHV_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents cmbRatioType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtTurnRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents chkTurnRatio As System.Windows.Forms.CheckBox
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestVoltage As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblPhaseDisplacement As System.Windows.Forms.Label
    Friend WithEvents lblConnection As System.Windows.Forms.Label
    Friend WithEvents grpSTCS As System.Windows.Forms.GroupBox
    Friend WithEvents chkSTCS As System.Windows.Forms.CheckBox
    Friend WithEvents txtPhaseDisplacement As System.Windows.Forms.TextBox
    Friend WithEvents txtConnection As System.Windows.Forms.TextBox
    Friend WithEvents chkLV_N As System.Windows.Forms.CheckBox
    Friend WithEvents chkHV_N As System.Windows.Forms.CheckBox
    Friend WithEvents txtFi2 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtFi1 As Ext_Controls.Ext_Textbox
    Friend WithEvents lblFi2 As System.Windows.Forms.Label
    Friend WithEvents lblFi1 As System.Windows.Forms.Label
    Friend WithEvents txtVrt2 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtVrs1_ As Ext_Controls.Ext_Textbox
    Friend WithEvents lblVrt2 As System.Windows.Forms.Label
    Friend WithEvents lblVrs1_ As System.Windows.Forms.Label
    Friend WithEvents txtVRS2 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtVRS1 As Ext_Controls.Ext_Textbox
    Friend WithEvents lblVRS2 As System.Windows.Forms.Label
    Friend WithEvents lblVRS1 As System.Windows.Forms.Label
    Friend WithEvents lblExecuted2 As System.Windows.Forms.Label
    Friend WithEvents lblExecuted1 As System.Windows.Forms.Label
    Friend WithEvents pctLVTest1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents pctLV_N As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents pctHV_N As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLV_N As System.Windows.Forms.Label
    Friend WithEvents lblLV_T As System.Windows.Forms.Label
    Friend WithEvents lblLV_S As System.Windows.Forms.Label
    Friend WithEvents lblLV_R As System.Windows.Forms.Label
    Friend WithEvents lblHV_N As System.Windows.Forms.Label
    Friend WithEvents lblHV_T As System.Windows.Forms.Label
    Friend WithEvents lblHV_S As System.Windows.Forms.Label
    Friend WithEvents lblHV_R As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents radioTest2 As System.Windows.Forms.RadioButton
    Friend WithEvents radioTest1 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
