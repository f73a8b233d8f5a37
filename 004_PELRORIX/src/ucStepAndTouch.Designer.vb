<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucStepAndTouch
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucStepAndTouch))
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.imgGeneration = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.rdbGenManSinusoid = New System.Windows.Forms.RadioButton()
        Me.rdbGenAuto = New System.Windows.Forms.RadioButton()
        Me.rdbGenManual = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtFaultCurrent = New System.Windows.Forms.TextBox()
        Me.cmbStandard = New DPFormLibraryNS.FlatComboBox()
        Me.lblStandard = New System.Windows.Forms.Label()
        Me.txtFaultClearingTime = New Ext_Controls.Ext_Textbox()
        Me.lblFaultClearingTime = New System.Windows.Forms.Label()
        Me.lblFaultCurrent = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtFreq = New System.Windows.Forms.TextBox()
        Me.txtTestFrequency = New Ext_Controls.Ext_Textbox()
        Me.lblTestFrequency = New System.Windows.Forms.Label()
        Me.txtTestCurrent = New Ext_Controls.Ext_Textbox()
        Me.txtMaxVoltage = New Ext_Controls.Ext_Textbox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestCurrent = New System.Windows.Forms.Label()
        Me.lblMaxVoltage = New System.Windows.Forms.Label()
        Me.gboTestPoints = New System.Windows.Forms.GroupBox()
        Me.cmbResistance = New DPFormLibraryNS.FlatComboBox()
        Me.GridContainer = New DPFormLibraryNS.TabControlEx()
        Me.tbpgStep = New System.Windows.Forms.TabPage()
        Me.griStep = New System.Windows.Forms.DataGridView()
        Me.colNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExecution = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colManual = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVpos1k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVneg1k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVpos0k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVperIg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVperkA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVpos2k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVneg2k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVzero2k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVperIg2k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVperkA2k = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVposOpen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVnegOpen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVzeroOpen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVperIgOpen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVperkAOpen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIpos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIneg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tbpgTouch = New System.Windows.Forms.TabPage()
        Me.griTouch = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colRange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colITest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFreq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboNominal.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.gboTestPoints.SuspendLayout()
        Me.GridContainer.SuspendLayout()
        Me.tbpgStep.SuspendLayout()
        CType(Me.griStep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgTouch.SuspendLayout()
        CType(Me.griTouch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lblHeader.Size = New System.Drawing.Size(681, 26)
        Me.lblHeader.TabIndex = 56
        Me.lblHeader.Text = "Ground Grid - Step and Touch"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgGeneration
        '
        Me.imgGeneration.ImageStream = CType(resources.GetObject("imgGeneration.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgGeneration.TransparentColor = System.Drawing.Color.Transparent
        Me.imgGeneration.Images.SetKeyName(0, "ManualDigital.png")
        Me.imgGeneration.Images.SetKeyName(1, "meter_on_gray.bmp")
        Me.imgGeneration.Images.SetKeyName(2, "ManualSinusoid.png")
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnHelp)
        Me.Panel1.Controls.Add(Me.lblHeader)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(681, 649)
        Me.Panel1.TabIndex = 61
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 25)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 61
        Me.btnHelp.UseVisualStyleBackColor = True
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
        'imgExecuted
        '
        Me.imgExecuted.ImageStream = CType(resources.GetObject("imgExecuted.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecuted.Images.SetKeyName(0, "CheckBoxOff.png")
        Me.imgExecuted.Images.SetKeyName(1, "CheckBoxDisabled.png")
        Me.imgExecuted.Images.SetKeyName(2, "CheckBoxOn.png")
        Me.imgExecuted.Images.SetKeyName(3, "CheckBoxUndetermined.png")
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.gboTestPoints)
        Me.Panel2.Controls.Add(Me.gboTestValues)
        Me.Panel2.Controls.Add(Me.gboNominal)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(0, 57)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(680, 589)
        Me.Panel2.TabIndex = 62
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.rdbGenManSinusoid)
        Me.GroupBox1.Controls.Add(Me.rdbGenAuto)
        Me.GroupBox1.Controls.Add(Me.rdbGenManual)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 131)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(345, 77)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(81, 28)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(44, 28)
        Me.PictureBox5.TabIndex = 7
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(208, 28)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(42, 28)
        Me.PictureBox4.TabIndex = 6
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.meter_off_gray
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(166, 28)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(49, 28)
        Me.PictureBox3.TabIndex = 5
        Me.PictureBox3.TabStop = False
        '
        'rdbGenManSinusoid
        '
        Me.rdbGenManSinusoid.AutoSize = True
        Me.rdbGenManSinusoid.BackColor = System.Drawing.Color.Transparent
        Me.rdbGenManSinusoid.Location = New System.Drawing.Point(146, 36)
        Me.rdbGenManSinusoid.Name = "rdbGenManSinusoid"
        Me.rdbGenManSinusoid.Size = New System.Drawing.Size(14, 13)
        Me.rdbGenManSinusoid.TabIndex = 4
        Me.rdbGenManSinusoid.TabStop = True
        Me.rdbGenManSinusoid.Tag = "GenMode"
        Me.rdbGenManSinusoid.UseVisualStyleBackColor = False
        '
        'rdbGenAuto
        '
        Me.rdbGenAuto.AutoSize = True
        Me.rdbGenAuto.BackColor = System.Drawing.Color.Transparent
        Me.rdbGenAuto.Location = New System.Drawing.Point(273, 36)
        Me.rdbGenAuto.Name = "rdbGenAuto"
        Me.rdbGenAuto.Size = New System.Drawing.Size(14, 13)
        Me.rdbGenAuto.TabIndex = 3
        Me.rdbGenAuto.TabStop = True
        Me.rdbGenAuto.Tag = "GenMode"
        Me.rdbGenAuto.UseVisualStyleBackColor = False
        '
        'rdbGenManual
        '
        Me.rdbGenManual.AutoSize = True
        Me.rdbGenManual.BackColor = System.Drawing.Color.Transparent
        Me.rdbGenManual.Location = New System.Drawing.Point(16, 36)
        Me.rdbGenManual.Name = "rdbGenManual"
        Me.rdbGenManual.Size = New System.Drawing.Size(14, 13)
        Me.rdbGenManual.TabIndex = 2
        Me.rdbGenManual.TabStop = True
        Me.rdbGenManual.Tag = "GenMode"
        Me.rdbGenManual.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.meter_on_gray
        Me.PictureBox2.Location = New System.Drawing.Point(295, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(42, 28)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.meter_off_gray
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(40, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(49, 28)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtFaultCurrent)
        Me.gboNominal.Controls.Add(Me.cmbStandard)
        Me.gboNominal.Controls.Add(Me.lblStandard)
        Me.gboNominal.Controls.Add(Me.txtFaultClearingTime)
        Me.gboNominal.Controls.Add(Me.lblFaultClearingTime)
        Me.gboNominal.Controls.Add(Me.lblFaultCurrent)
        Me.gboNominal.Enabled = False
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(2, 2)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(345, 129)
        Me.gboNominal.TabIndex = 62
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtFaultCurrent
        '
        Me.txtFaultCurrent.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtFaultCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaultCurrent.Location = New System.Drawing.Point(186, 30)
        Me.txtFaultCurrent.Multiline = True
        Me.txtFaultCurrent.Name = "txtFaultCurrent"
        Me.txtFaultCurrent.Size = New System.Drawing.Size(151, 26)
        Me.txtFaultCurrent.TabIndex = 30
        Me.txtFaultCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbStandard
        '
        Me.cmbStandard.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmbStandard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStandard.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStandard.FormattingEnabled = True
        Me.cmbStandard.Location = New System.Drawing.Point(186, 103)
        Me.cmbStandard.Name = "cmbStandard"
        Me.cmbStandard.Size = New System.Drawing.Size(151, 22)
        Me.cmbStandard.TabIndex = 29
        '
        'lblStandard
        '
        Me.lblStandard.AutoSize = True
        Me.lblStandard.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStandard.Location = New System.Drawing.Point(12, 103)
        Me.lblStandard.Name = "lblStandard"
        Me.lblStandard.Size = New System.Drawing.Size(56, 14)
        Me.lblStandard.TabIndex = 28
        Me.lblStandard.Text = "Standard"
        '
        'txtFaultClearingTime
        '
        Me.txtFaultClearingTime.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtFaultClearingTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtFaultClearingTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaultClearingTime.Location = New System.Drawing.Point(186, 62)
        Me.txtFaultClearingTime.Name = "txtFaultClearingTime"
        Me.txtFaultClearingTime.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtFaultClearingTime.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtFaultClearingTime.PT_CtrlBlinkTime = 300
        Me.txtFaultClearingTime.PT_CtrlEnableBlink = False
        Me.txtFaultClearingTime.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFaultClearingTime.PT_CtrlHasFocus = False
        Me.txtFaultClearingTime.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtFaultClearingTime.PT_Multiplier = 1.0R
        Me.txtFaultClearingTime.PT_ShowBackground = True
        Me.txtFaultClearingTime.PT_ShowBtnCopy = False
        Me.txtFaultClearingTime.PT_SourceValue = 0.0001R
        Me.txtFaultClearingTime.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFaultClearingTime.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtFaultClearingTime.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtFaultClearingTime.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtFaultClearingTime.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaultClearingTime.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFaultClearingTime.PT_TxtFormatPrecision = 2
        Me.txtFaultClearingTime.PT_TxtIncStepsBig = 1.0R
        Me.txtFaultClearingTime.PT_TxtIncStepsLittle = 0.1R
        Me.txtFaultClearingTime.PT_TxtMaxValue = 10000.0R
        Me.txtFaultClearingTime.PT_TxtMinValue = 0.0001R
        Me.txtFaultClearingTime.PT_TxtPrecision = 3
        Me.txtFaultClearingTime.PT_TxtReadOnly = False
        Me.txtFaultClearingTime.PT_TxtUnitsText = "s"
        Me.txtFaultClearingTime.PT_TxtValue = 0.0R
        Me.txtFaultClearingTime.Size = New System.Drawing.Size(151, 26)
        Me.txtFaultClearingTime.TabIndex = 27
        '
        'lblFaultClearingTime
        '
        Me.lblFaultClearingTime.AutoSize = True
        Me.lblFaultClearingTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaultClearingTime.Location = New System.Drawing.Point(12, 70)
        Me.lblFaultClearingTime.Name = "lblFaultClearingTime"
        Me.lblFaultClearingTime.Size = New System.Drawing.Size(110, 14)
        Me.lblFaultClearingTime.TabIndex = 26
        Me.lblFaultClearingTime.Text = "Fault Clearing Time"
        '
        'lblFaultCurrent
        '
        Me.lblFaultCurrent.AutoSize = True
        Me.lblFaultCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaultCurrent.Location = New System.Drawing.Point(12, 33)
        Me.lblFaultCurrent.Name = "lblFaultCurrent"
        Me.lblFaultCurrent.Size = New System.Drawing.Size(78, 14)
        Me.lblFaultCurrent.TabIndex = 24
        Me.lblFaultCurrent.Text = "Fault Current"
        '
        'gboTestValues
        '
        Me.gboTestValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboTestValues.Controls.Add(Me.txtFreq)
        Me.gboTestValues.Controls.Add(Me.txtTestFrequency)
        Me.gboTestValues.Controls.Add(Me.lblTestFrequency)
        Me.gboTestValues.Controls.Add(Me.txtTestCurrent)
        Me.gboTestValues.Controls.Add(Me.txtMaxVoltage)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestCurrent)
        Me.gboTestValues.Controls.Add(Me.lblMaxVoltage)
        Me.gboTestValues.Enabled = False
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(347, 2)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(334, 206)
        Me.gboTestValues.TabIndex = 63
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'txtFreq
        '
        Me.txtFreq.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreq.Location = New System.Drawing.Point(389, 167)
        Me.txtFreq.Multiline = True
        Me.txtFreq.Name = "txtFreq"
        Me.txtFreq.Size = New System.Drawing.Size(162, 26)
        Me.txtFreq.TabIndex = 20
        Me.txtFreq.Visible = False
        '
        'txtTestFrequency
        '
        Me.txtTestFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestFrequency.Location = New System.Drawing.Point(165, 135)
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
        Me.txtTestFrequency.PT_TxtIncStepsBig = 0.0R
        Me.txtTestFrequency.PT_TxtIncStepsLittle = 0.0R
        Me.txtTestFrequency.PT_TxtMaxValue = 500.0R
        Me.txtTestFrequency.PT_TxtMinValue = 15.0R
        Me.txtTestFrequency.PT_TxtPrecision = 1
        Me.txtTestFrequency.PT_TxtReadOnly = False
        Me.txtTestFrequency.PT_TxtUnitsText = "Hz"
        Me.txtTestFrequency.PT_TxtValue = 130.0R
        Me.txtTestFrequency.Size = New System.Drawing.Size(162, 26)
        Me.txtTestFrequency.TabIndex = 19
        Me.txtTestFrequency.Visible = False
        '
        'lblTestFrequency
        '
        Me.lblTestFrequency.AutoSize = True
        Me.lblTestFrequency.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestFrequency.Location = New System.Drawing.Point(8, 170)
        Me.lblTestFrequency.Name = "lblTestFrequency"
        Me.lblTestFrequency.Size = New System.Drawing.Size(93, 14)
        Me.lblTestFrequency.TabIndex = 18
        Me.lblTestFrequency.Text = "Test Frequency"
        Me.lblTestFrequency.Visible = False
        '
        'txtTestCurrent
        '
        Me.txtTestCurrent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestCurrent.Location = New System.Drawing.Point(165, 99)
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
        Me.txtTestCurrent.PT_SourceValue = 0.1R
        Me.txtTestCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestCurrent.PT_TxtFormatPrecision = 1
        Me.txtTestCurrent.PT_TxtIncStepsBig = 0.0R
        Me.txtTestCurrent.PT_TxtIncStepsLittle = 0.0R
        Me.txtTestCurrent.PT_TxtMaxValue = 105.0R
        Me.txtTestCurrent.PT_TxtMinValue = 0.1R
        Me.txtTestCurrent.PT_TxtPrecision = 1
        Me.txtTestCurrent.PT_TxtReadOnly = False
        Me.txtTestCurrent.PT_TxtUnitsText = "A"
        Me.txtTestCurrent.PT_TxtValue = 105.0R
        Me.txtTestCurrent.Size = New System.Drawing.Size(162, 26)
        Me.txtTestCurrent.TabIndex = 17
        '
        'txtMaxVoltage
        '
        Me.txtMaxVoltage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMaxVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.txtMaxVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxVoltage.Location = New System.Drawing.Point(165, 62)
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
        Me.txtMaxVoltage.PT_SourceValue = 1.0R
        Me.txtMaxVoltage.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMaxVoltage.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMaxVoltage.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMaxVoltage.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMaxVoltage.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxVoltage.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxVoltage.PT_TxtFormatPrecision = 1
        Me.txtMaxVoltage.PT_TxtIncStepsBig = 1.0R
        Me.txtMaxVoltage.PT_TxtIncStepsLittle = 0.1R
        Me.txtMaxVoltage.PT_TxtMaxValue = 450.0R
        Me.txtMaxVoltage.PT_TxtMinValue = 1.0R
        Me.txtMaxVoltage.PT_TxtPrecision = 1
        Me.txtMaxVoltage.PT_TxtReadOnly = False
        Me.txtMaxVoltage.PT_TxtUnitsText = "V"
        Me.txtMaxVoltage.PT_TxtValue = 60.0R
        Me.txtMaxVoltage.Size = New System.Drawing.Size(162, 26)
        Me.txtMaxVoltage.TabIndex = 16
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = True
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(8, 33)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(82, 14)
        Me.lblTestRange.TabIndex = 13
        Me.lblTestRange.Text = "Output range"
        '
        'cmbTestRange
        '
        Me.cmbTestRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTestRange.FormattingEnabled = True
        Me.cmbTestRange.Location = New System.Drawing.Point(165, 30)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(161, 22)
        Me.cmbTestRange.TabIndex = 0
        '
        'lblTestCurrent
        '
        Me.lblTestCurrent.AutoSize = True
        Me.lblTestCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestCurrent.Location = New System.Drawing.Point(8, 102)
        Me.lblTestCurrent.Name = "lblTestCurrent"
        Me.lblTestCurrent.Size = New System.Drawing.Size(77, 14)
        Me.lblTestCurrent.TabIndex = 4
        Me.lblTestCurrent.Text = "Test Current"
        '
        'lblMaxVoltage
        '
        Me.lblMaxVoltage.AutoSize = True
        Me.lblMaxVoltage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxVoltage.Location = New System.Drawing.Point(7, 70)
        Me.lblMaxVoltage.Name = "lblMaxVoltage"
        Me.lblMaxVoltage.Size = New System.Drawing.Size(74, 14)
        Me.lblMaxVoltage.TabIndex = 0
        Me.lblMaxVoltage.Text = "Max Voltage"
        '
        'gboTestPoints
        '
        Me.gboTestPoints.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboTestPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboTestPoints.Controls.Add(Me.cmbResistance)
        Me.gboTestPoints.Controls.Add(Me.GridContainer)
        Me.gboTestPoints.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboTestPoints.Location = New System.Drawing.Point(2, 209)
        Me.gboTestPoints.Name = "gboTestPoints"
        Me.gboTestPoints.Size = New System.Drawing.Size(676, 383)
        Me.gboTestPoints.TabIndex = 64
        Me.gboTestPoints.TabStop = False
        Me.gboTestPoints.Text = " Test points "
        '
        'cmbResistance
        '
        Me.cmbResistance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbResistance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResistance.Enabled = False
        Me.cmbResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResistance.FormattingEnabled = True
        Me.cmbResistance.Location = New System.Drawing.Point(507, 9)
        Me.cmbResistance.Name = "cmbResistance"
        Me.cmbResistance.Size = New System.Drawing.Size(165, 22)
        Me.cmbResistance.TabIndex = 30
        Me.cmbResistance.Visible = False
        '
        'GridContainer
        '
        Me.GridContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation1.AnimateOnlyDifferences = False
        Animation1.BlindCoeff = CType(resources.GetObject("Animation2.BlindCoeff"), System.Drawing.PointF)
        Animation1.LeafCoeff = 0.0!
        Animation1.MaxTime = 1.0!
        Animation1.MinTime = 0.0!
        Animation1.MosaicCoeff = CType(resources.GetObject("Animation2.MosaicCoeff"), System.Drawing.PointF)
        Animation1.MosaicShift = CType(resources.GetObject("Animation2.MosaicShift"), System.Drawing.PointF)
        Animation1.MosaicSize = 0
        Animation1.Padding = New System.Windows.Forms.Padding(0)
        Animation1.RotateCoeff = 0.0!
        Animation1.RotateLimit = 0.0!
        Animation1.ScaleCoeff = CType(resources.GetObject("Animation2.ScaleCoeff"), System.Drawing.PointF)
        Animation1.SlideCoeff = CType(resources.GetObject("Animation2.SlideCoeff"), System.Drawing.PointF)
        Animation1.TimeCoeff = 1.0!
        Animation1.TransparencyCoeff = 0.0!
        Me.GridContainer.Animation = Animation1
        Me.GridContainer.Controls.Add(Me.tbpgStep)
        Me.GridContainer.Controls.Add(Me.tbpgTouch)
        Me.GridContainer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridContainer.Location = New System.Drawing.Point(3, 37)
        Me.GridContainer.Name = "GridContainer"
        Me.GridContainer.SelectedIndex = 0
        Me.GridContainer.Size = New System.Drawing.Size(669, 340)
        Me.GridContainer.TabIndex = 34
        '
        'tbpgStep
        '
        Me.tbpgStep.Controls.Add(Me.griStep)
        Me.tbpgStep.Location = New System.Drawing.Point(4, 23)
        Me.tbpgStep.Name = "tbpgStep"
        Me.tbpgStep.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgStep.Size = New System.Drawing.Size(661, 313)
        Me.tbpgStep.TabIndex = 0
        Me.tbpgStep.Text = "Step"
        Me.tbpgStep.UseVisualStyleBackColor = True
        '
        'griStep
        '
        Me.griStep.AllowUserToAddRows = False
        Me.griStep.AllowUserToDeleteRows = False
        Me.griStep.AllowUserToResizeColumns = False
        Me.griStep.AllowUserToResizeRows = False
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griStep.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.griStep.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griStep.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNumber, Me.colExecution, Me.colManual, Me.colDescription, Me.colX, Me.colY, Me.colVpos1k, Me.colVneg1k, Me.colVpos0k, Me.colVperIg, Me.colVperkA, Me.colVpos2k, Me.colVneg2k, Me.colVzero2k, Me.colVperIg2k, Me.colVperkA2k, Me.colVposOpen, Me.colVnegOpen, Me.colVzeroOpen, Me.colVperIgOpen, Me.colVperkAOpen, Me.colIpos, Me.colIneg, Me.colEvaluated})
        Me.griStep.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griStep.Location = New System.Drawing.Point(3, 3)
        Me.griStep.Margin = New System.Windows.Forms.Padding(0)
        Me.griStep.MultiSelect = False
        Me.griStep.Name = "griStep"
        Me.griStep.ReadOnly = True
        Me.griStep.RowHeadersVisible = False
        Me.griStep.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griStep.Size = New System.Drawing.Size(655, 307)
        Me.griStep.TabIndex = 0
        '
        'colNumber
        '
        Me.colNumber.DataPropertyName = "colNumber"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colNumber.DefaultCellStyle = DataGridViewCellStyle20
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
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.NullValue = Nothing
        Me.colExecution.DefaultCellStyle = DataGridViewCellStyle38
        Me.colExecution.HeaderText = "Exe"
        Me.colExecution.Name = "colExecution"
        Me.colExecution.ReadOnly = True
        Me.colExecution.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colExecution.Width = 40
        '
        'colManual
        '
        Me.colManual.DataPropertyName = "colManual"
        Me.colManual.HeaderText = ""
        Me.colManual.Name = "colManual"
        Me.colManual.ReadOnly = True
        Me.colManual.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colManual.Width = 60
        '
        'colDescription
        '
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescription.DataPropertyName = "colDescription"
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.MinimumWidth = 100
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colX
        '
        Me.colX.DataPropertyName = "colX"
        Me.colX.HeaderText = "X (m)"
        Me.colX.Name = "colX"
        Me.colX.ReadOnly = True
        '
        'colY
        '
        Me.colY.DataPropertyName = "colY"
        Me.colY.HeaderText = "Y (m)"
        Me.colY.Name = "colY"
        Me.colY.ReadOnly = True
        '
        'colVpos1k
        '
        Me.colVpos1k.DataPropertyName = "colVpos1k"
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Black
        Me.colVpos1k.DefaultCellStyle = DataGridViewCellStyle39
        Me.colVpos1k.HeaderText = "V+ (V) 1kΩ"
        Me.colVpos1k.Name = "colVpos1k"
        Me.colVpos1k.ReadOnly = True
        '
        'colVneg1k
        '
        Me.colVneg1k.DataPropertyName = "colVneg1k"
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.Color.Black
        Me.colVneg1k.DefaultCellStyle = DataGridViewCellStyle40
        Me.colVneg1k.HeaderText = "V- (V) 1kΩ"
        Me.colVneg1k.Name = "colVneg1k"
        Me.colVneg1k.ReadOnly = True
        '
        'colVpos0k
        '
        Me.colVpos0k.DataPropertyName = "colVpos0k"
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.Color.Black
        Me.colVpos0k.DefaultCellStyle = DataGridViewCellStyle47
        Me.colVpos0k.HeaderText = "V0 (V) 1kΩ"
        Me.colVpos0k.Name = "colVpos0k"
        Me.colVpos0k.ReadOnly = True
        '
        'colVperIg
        '
        Me.colVperIg.DataPropertyName = "colVperIg"
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.Color.Black
        Me.colVperIg.DefaultCellStyle = DataGridViewCellStyle48
        Me.colVperIg.HeaderText = "V/Ig 1kΩ"
        Me.colVperIg.Name = "colVperIg"
        Me.colVperIg.ReadOnly = True
        '
        'colVperkA
        '
        Me.colVperkA.DataPropertyName = "colVperkA"
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.Color.Black
        Me.colVperkA.DefaultCellStyle = DataGridViewCellStyle49
        Me.colVperkA.HeaderText = "V/kA 1kΩ"
        Me.colVperkA.Name = "colVperkA"
        Me.colVperkA.ReadOnly = True
        '
        'colVpos2k
        '
        Me.colVpos2k.DataPropertyName = "colVpos2k"
        DataGridViewCellStyle50.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.Color.Black
        Me.colVpos2k.DefaultCellStyle = DataGridViewCellStyle50
        Me.colVpos2k.HeaderText = "V+ (V) 2kΩ"
        Me.colVpos2k.Name = "colVpos2k"
        Me.colVpos2k.ReadOnly = True
        '
        'colVneg2k
        '
        Me.colVneg2k.DataPropertyName = "colVneg2k"
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.Color.Black
        Me.colVneg2k.DefaultCellStyle = DataGridViewCellStyle51
        Me.colVneg2k.HeaderText = "V- (V) 2kΩ"
        Me.colVneg2k.Name = "colVneg2k"
        Me.colVneg2k.ReadOnly = True
        '
        'colVzero2k
        '
        Me.colVzero2k.DataPropertyName = "colVzero2k"
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.Color.Black
        Me.colVzero2k.DefaultCellStyle = DataGridViewCellStyle52
        Me.colVzero2k.HeaderText = "V0 (V) 2kΩ"
        Me.colVzero2k.Name = "colVzero2k"
        Me.colVzero2k.ReadOnly = True
        '
        'colVperIg2k
        '
        Me.colVperIg2k.DataPropertyName = "colVperIg2k"
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.Color.Black
        Me.colVperIg2k.DefaultCellStyle = DataGridViewCellStyle53
        Me.colVperIg2k.HeaderText = "V/Ig 2kΩ"
        Me.colVperIg2k.Name = "colVperIg2k"
        Me.colVperIg2k.ReadOnly = True
        '
        'colVperkA2k
        '
        Me.colVperkA2k.DataPropertyName = "colVperkA2k"
        DataGridViewCellStyle54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.Color.Black
        Me.colVperkA2k.DefaultCellStyle = DataGridViewCellStyle54
        Me.colVperkA2k.HeaderText = "V/kA 2kΩ"
        Me.colVperkA2k.Name = "colVperkA2k"
        Me.colVperkA2k.ReadOnly = True
        '
        'colVposOpen
        '
        Me.colVposOpen.DataPropertyName = "colVposOpen"
        DataGridViewCellStyle55.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.Color.Black
        Me.colVposOpen.DefaultCellStyle = DataGridViewCellStyle55
        Me.colVposOpen.HeaderText = "V+ (V) open"
        Me.colVposOpen.Name = "colVposOpen"
        Me.colVposOpen.ReadOnly = True
        '
        'colVnegOpen
        '
        Me.colVnegOpen.DataPropertyName = "colVnegOpen"
        DataGridViewCellStyle56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.Color.Black
        Me.colVnegOpen.DefaultCellStyle = DataGridViewCellStyle56
        Me.colVnegOpen.HeaderText = "V- (V) open"
        Me.colVnegOpen.Name = "colVnegOpen"
        Me.colVnegOpen.ReadOnly = True
        '
        'colVzeroOpen
        '
        Me.colVzeroOpen.DataPropertyName = "colVzeroOpen"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.colVzeroOpen.DefaultCellStyle = DataGridViewCellStyle6
        Me.colVzeroOpen.HeaderText = "V0 (V) open"
        Me.colVzeroOpen.Name = "colVzeroOpen"
        Me.colVzeroOpen.ReadOnly = True
        '
        'colVperIgOpen
        '
        Me.colVperIgOpen.DataPropertyName = "colVperIgOpen"
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.colVperIgOpen.DefaultCellStyle = DataGridViewCellStyle7
        Me.colVperIgOpen.HeaderText = "V/Ig open"
        Me.colVperIgOpen.Name = "colVperIgOpen"
        Me.colVperIgOpen.ReadOnly = True
        '
        'colVperkAOpen
        '
        Me.colVperkAOpen.DataPropertyName = "colVperkAOpen"
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.colVperkAOpen.DefaultCellStyle = DataGridViewCellStyle8
        Me.colVperkAOpen.HeaderText = "V/kA open"
        Me.colVperkAOpen.Name = "colVperkAOpen"
        Me.colVperkAOpen.ReadOnly = True
        '
        'colIpos
        '
        Me.colIpos.DataPropertyName = "colIpos"
        Me.colIpos.HeaderText = "I+ (A)"
        Me.colIpos.Name = "colIpos"
        Me.colIpos.ReadOnly = True
        '
        'colIneg
        '
        Me.colIneg.DataPropertyName = "colIneg"
        Me.colIneg.HeaderText = "I- (A)"
        Me.colIneg.Name = "colIneg"
        Me.colIneg.ReadOnly = True
        '
        'colEvaluated
        '
        Me.colEvaluated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colEvaluated.DataPropertyName = "colEvaluated"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = Nothing
        Me.colEvaluated.DefaultCellStyle = DataGridViewCellStyle9
        Me.colEvaluated.HeaderText = "Eval"
        Me.colEvaluated.Name = "colEvaluated"
        Me.colEvaluated.ReadOnly = True
        Me.colEvaluated.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colEvaluated.Width = 34
        '
        'tbpgTouch
        '
        Me.tbpgTouch.Controls.Add(Me.griTouch)
        Me.tbpgTouch.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTouch.Name = "tbpgTouch"
        Me.tbpgTouch.Size = New System.Drawing.Size(889, 230)
        Me.tbpgTouch.TabIndex = 1
        Me.tbpgTouch.Text = "Touch"
        Me.tbpgTouch.UseVisualStyleBackColor = True
        '
        'griTouch
        '
        Me.griTouch.AllowUserToAddRows = False
        Me.griTouch.AllowUserToDeleteRows = False
        Me.griTouch.AllowUserToResizeColumns = False
        Me.griTouch.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTouch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.griTouch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTouch.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewImageColumn1, Me.DataGridViewImageColumn2, Me.colRange, Me.colVMax, Me.colITest, Me.colFreq, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewImageColumn3})
        Me.griTouch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griTouch.Location = New System.Drawing.Point(0, 0)
        Me.griTouch.MultiSelect = False
        Me.griTouch.Name = "griTouch"
        Me.griTouch.ReadOnly = True
        Me.griTouch.RowHeadersVisible = False
        Me.griTouch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTouch.Size = New System.Drawing.Size(889, 230)
        Me.griTouch.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "colNumber"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn1.HeaderText = "#"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.DataPropertyName = "colExecution"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = Nothing
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewImageColumn1.HeaderText = "Exe"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 40
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.DataPropertyName = "colManual"
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn2.Width = 60
        '
        'colRange
        '
        Me.colRange.DataPropertyName = "colRange"
        Me.colRange.HeaderText = "Range"
        Me.colRange.Name = "colRange"
        Me.colRange.ReadOnly = True
        Me.colRange.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colRange.Visible = False
        '
        'colVMax
        '
        Me.colVMax.DataPropertyName = "colVMax"
        Me.colVMax.HeaderText = "V max (V)"
        Me.colVMax.Name = "colVMax"
        Me.colVMax.ReadOnly = True
        Me.colVMax.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colVMax.Visible = False
        '
        'colITest
        '
        Me.colITest.DataPropertyName = "colITest"
        Me.colITest.HeaderText = "I test (A)"
        Me.colITest.Name = "colITest"
        Me.colITest.ReadOnly = True
        Me.colITest.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colITest.Visible = False
        '
        'colFreq
        '
        Me.colFreq.DataPropertyName = "colFreq"
        Me.colFreq.HeaderText = "f (Hz)"
        Me.colFreq.Name = "colFreq"
        Me.colFreq.ReadOnly = True
        Me.colFreq.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colFreq.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "colDescription"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 100
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "colX"
        Me.DataGridViewTextBoxColumn3.HeaderText = "X (m)"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "colY"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Y (m)"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "colVpos1k"
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn5.HeaderText = "V+ (V) 1kΩ"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "colVneg1k"
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn6.HeaderText = "V- (V) 1kΩ"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "colVpos0k"
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn7.HeaderText = "V0 (V) 1kΩ"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "colVperIg"
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn8.HeaderText = "V/Ig 1kΩ"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "colVperkA"
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn9.HeaderText = "V/kA 1kΩ"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "colVpos2k"
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn10.HeaderText = "V+ (V) 2kΩ"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "colVneg2k"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn11.HeaderText = "V- (V) 2kΩ"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "colVzero2k"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn12.HeaderText = "V0 (V) 2kΩ"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "colVperIg2k"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn13.HeaderText = "V/Ig 2kΩ"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "colVperkA2k"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn14.HeaderText = "V/kA 2kΩ"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "colVposOpen"
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn15.HeaderText = "V+ (V) open"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "colVnegOpen"
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn16.HeaderText = "V- (V) open"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "colVzeroOpen"
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn17.HeaderText = "V0 (V) open"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "colVperIgOpen"
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn18.HeaderText = "V/Ig open"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "colVperkAOpen"
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn19.HeaderText = "V/kA open"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "colIpos"
        Me.DataGridViewTextBoxColumn20.HeaderText = "I+ (A)"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "colIneg"
        Me.DataGridViewTextBoxColumn21.HeaderText = "I- (A)"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewImageColumn3.DataPropertyName = "colEvaluated"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle45.NullValue = Nothing
        Me.DataGridViewImageColumn3.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewImageColumn3.HeaderText = "Eval"
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn3.Width = 34
        '
        'ucStepAndTouch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucStepAndTouch"
        Me.Size = New System.Drawing.Size(681, 649)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.gboTestPoints.ResumeLayout(False)
        Me.GridContainer.ResumeLayout(False)
        Me.tbpgStep.ResumeLayout(False)
        CType(Me.griStep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgTouch.ResumeLayout(False)
        CType(Me.griTouch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents imgGeneration As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gboTestPoints As System.Windows.Forms.GroupBox
    Friend WithEvents cmbResistance As DPFormLibraryNS.FlatComboBox
    Friend WithEvents GridContainer As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgStep As System.Windows.Forms.TabPage
    Friend WithEvents griStep As System.Windows.Forms.DataGridView
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExecution As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colManual As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVpos1k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVneg1k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVpos0k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVperIg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVperkA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVpos2k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVneg2k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVzero2k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVperIg2k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVperkA2k As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVposOpen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVnegOpen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVzeroOpen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVperIgOpen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVperkAOpen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIpos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIneg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tbpgTouch As System.Windows.Forms.TabPage
    Friend WithEvents griTouch As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colRange As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVMax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colITest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents txtTestCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMaxVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestCurrent As System.Windows.Forms.Label
    Friend WithEvents lblMaxVoltage As System.Windows.Forms.Label
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtFaultCurrent As System.Windows.Forms.TextBox
    Friend WithEvents cmbStandard As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblStandard As System.Windows.Forms.Label
    Friend WithEvents txtFaultClearingTime As Ext_Controls.Ext_Textbox
    Friend WithEvents lblFaultClearingTime As System.Windows.Forms.Label
    Friend WithEvents lblFaultCurrent As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents rdbGenManSinusoid As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGenAuto As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGenManual As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
