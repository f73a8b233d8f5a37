Partial Class ucPTRatioTap
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTRatioTap))
        Me.imgBothDirections = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlPTRatioTap = New System.Windows.Forms.Panel()
        Me.gboSTCS = New System.Windows.Forms.GroupBox()
        Me.chkSTCS = New System.Windows.Forms.CheckBox()
        Me.PnlTapChanger = New System.Windows.Forms.Panel()
        Me.lblBothDirections = New System.Windows.Forms.Label()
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
        Me.PnlVectorGroup = New System.Windows.Forms.Panel()
        Me.lblVectorGroup = New System.Windows.Forms.Label()
        Me.cmbGroupTer = New DPFormLibraryNS.FlatComboBox()
        Me.cmbPrim = New DPFormLibraryNS.FlatComboBox()
        Me.cmbGroupSec = New DPFormLibraryNS.FlatComboBox()
        Me.cmbSec = New DPFormLibraryNS.FlatComboBox()
        Me.cmbTer = New DPFormLibraryNS.FlatComboBox()
        Me.gboNominals = New System.Windows.Forms.GroupBox()
        Me.lblPhases = New System.Windows.Forms.Label()
        Me.lblRatings = New System.Windows.Forms.Label()
        Me.txtNomRatio = New Ext_Controls.Ext_Textbox()
        Me.txtVTertiaryNom = New Ext_Controls.Ext_Textbox()
        Me.txtVSecondaryNom = New Ext_Controls.Ext_Textbox()
        Me.txtVPrimaryNom = New Ext_Controls.Ext_Textbox()
        Me.lblTapNr = New System.Windows.Forms.Label()
        Me.lblLineSep1 = New System.Windows.Forms.Label()
        Me.cmbTapTertiary = New DPFormLibraryNS.FlatComboBox()
        Me.cmbTapSecondary = New DPFormLibraryNS.FlatComboBox()
        Me.cmbPTOnePhase = New DPFormLibraryNS.FlatComboBox()
        Me.cmbPTPhases = New DPFormLibraryNS.FlatComboBox()
        Me.lblNomRatio = New System.Windows.Forms.Label()
        Me.cmbTapPrimary = New DPFormLibraryNS.FlatComboBox()
        Me.lblTapPrimary = New System.Windows.Forms.Label()
        Me.lblTapSecondary = New System.Windows.Forms.Label()
        Me.lblTapTertiary = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestFreq = New Ext_Controls.Ext_Textbox()
        Me.txtTestV = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestV = New System.Windows.Forms.Label()
        Me.lblTestFreq = New System.Windows.Forms.Label()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.griMeasures = New System.Windows.Forms.DataGridView()
        Me.colExecution = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colPhase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVPrimNom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVPrim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIPrim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFiIPrim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVSec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFiVSec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRatio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colErr100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvaluated = New System.Windows.Forms.DataGridViewImageColumn()
        Me.lblRatioType = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.cmbRatioType = New DPFormLibraryNS.FlatComboBox()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.UcFlash1 = New ucFlash()
        Me.pnlPTRatioTap.SuspendLayout
        Me.gboSTCS.SuspendLayout
        Me.PnlTapChanger.SuspendLayout
        Me.PnlVectorGroup.SuspendLayout
        Me.gboNominals.SuspendLayout
        Me.gboTestValues.SuspendLayout
        Me.gboResults.SuspendLayout
        CType(Me.griMeasures,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel2.SuspendLayout
        Me.SuspendLayout
        '
        'imgBothDirections
        '
        Me.imgBothDirections.ImageStream = CType(resources.GetObject("imgBothDirections.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.imgBothDirections.TransparentColor = System.Drawing.Color.Transparent
        Me.imgBothDirections.Images.SetKeyName(0,"tap updown.bmp")
        Me.imgBothDirections.Images.SetKeyName(1,"Tap Up.bmp")
        Me.imgBothDirections.Images.SetKeyName(2,"Tap Down.bmp")
        '
        'pnlPTRatioTap
        '
        Me.pnlPTRatioTap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.pnlPTRatioTap.AutoScroll = true
        Me.pnlPTRatioTap.Controls.Add(Me.gboSTCS)
        Me.pnlPTRatioTap.Controls.Add(Me.PnlVectorGroup)
        Me.pnlPTRatioTap.Controls.Add(Me.gboNominals)
        Me.pnlPTRatioTap.Controls.Add(Me.gboTestValues)
        Me.pnlPTRatioTap.Controls.Add(Me.gboResults)
        Me.pnlPTRatioTap.Controls.Add(Me.lblRatioType)
        Me.pnlPTRatioTap.Location = New System.Drawing.Point(3, 144)
        Me.pnlPTRatioTap.Name = "pnlPTRatioTap"
        Me.pnlPTRatioTap.Size = New System.Drawing.Size(723, 571)
        Me.pnlPTRatioTap.TabIndex = 0
        '
        'gboSTCS
        '
        Me.gboSTCS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gboSTCS.Controls.Add(Me.chkSTCS)
        Me.gboSTCS.Controls.Add(Me.PnlTapChanger)
        Me.gboSTCS.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.gboSTCS.Location = New System.Drawing.Point(242, 198)
        Me.gboSTCS.Name = "gboSTCS"
        Me.gboSTCS.Size = New System.Drawing.Size(475, 129)
        Me.gboSTCS.TabIndex = 27
        Me.gboSTCS.TabStop = false
        Me.gboSTCS.Text = " "
        '
        'chkSTCS
        '
        Me.chkSTCS.AutoSize = true
        Me.chkSTCS.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkSTCS.Location = New System.Drawing.Point(6, -2)
        Me.chkSTCS.Name = "chkSTCS"
        Me.chkSTCS.Size = New System.Drawing.Size(57, 18)
        Me.chkSTCS.TabIndex = 24
        Me.chkSTCS.Text = "STCS"
        Me.chkSTCS.UseVisualStyleBackColor = true
        '
        'PnlTapChanger
        '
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
        Me.PnlTapChanger.Location = New System.Drawing.Point(6, 12)
        Me.PnlTapChanger.Name = "PnlTapChanger"
        Me.PnlTapChanger.Size = New System.Drawing.Size(472, 116)
        Me.PnlTapChanger.TabIndex = 23
        '
        'lblBothDirections
        '
        Me.lblBothDirections.ImageIndex = 0
        Me.lblBothDirections.ImageList = Me.imgBothDirections
        Me.lblBothDirections.Location = New System.Drawing.Point(202, 40)
        Me.lblBothDirections.Name = "lblBothDirections"
        Me.lblBothDirections.Size = New System.Drawing.Size(26, 26)
        Me.lblBothDirections.TabIndex = 28
        Me.lblBothDirections.Visible = false
        '
        'lblSTCSActualTap
        '
        Me.lblSTCSActualTap.AutoSize = true
        Me.lblSTCSActualTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSTCSActualTap.Location = New System.Drawing.Point(253, 4)
        Me.lblSTCSActualTap.Name = "lblSTCSActualTap"
        Me.lblSTCSActualTap.Size = New System.Drawing.Size(47, 14)
        Me.lblSTCSActualTap.TabIndex = 26
        Me.lblSTCSActualTap.Text = "current"
        Me.lblSTCSActualTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSTCSActualTap
        '
        Me.cmbSTCSActualTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSActualTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbSTCSActualTap.FormattingEnabled = true
        Me.cmbSTCSActualTap.Location = New System.Drawing.Point(322, 4)
        Me.cmbSTCSActualTap.Name = "cmbSTCSActualTap"
        Me.cmbSTCSActualTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSActualTap.TabIndex = 2
        '
        'txtSTCSPulse
        '
        Me.txtSTCSPulse.BackColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSTCSPulse.Location = New System.Drawing.Point(97, 40)
        Me.txtSTCSPulse.Name = "txtSTCSPulse"
        Me.txtSTCSPulse.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtSTCSPulse.PT_CtrlBlinkTime = 300
        Me.txtSTCSPulse.PT_CtrlEnableBlink = false
        Me.txtSTCSPulse.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSTCSPulse.PT_CtrlHasFocus = false
        Me.txtSTCSPulse.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtSTCSPulse.PT_Multiplier = 1.0R
        Me.txtSTCSPulse.PT_ShowBackground = true
        Me.txtSTCSPulse.PT_ShowBtnCopy = false
        Me.txtSTCSPulse.PT_SourceValue = 0R
        Me.txtSTCSPulse.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSTCSPulse.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtSTCSPulse.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtSTCSPulse.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtSTCSPulse.PT_TxtFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSTCSPulse.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSTCSPulse.PT_TxtFormatPrecision = 1
        Me.txtSTCSPulse.PT_TxtIncStepsBig = 1.0R
        Me.txtSTCSPulse.PT_TxtIncStepsLittle = 0.1R
        Me.txtSTCSPulse.PT_TxtMaxValue = 999999R
        Me.txtSTCSPulse.PT_TxtMinValue = 0R
        Me.txtSTCSPulse.PT_TxtPrecision = 1
        Me.txtSTCSPulse.PT_TxtReadOnly = false
        Me.txtSTCSPulse.PT_TxtUnitsText = "s"
        Me.txtSTCSPulse.PT_TxtValue = 0R
        Me.txtSTCSPulse.Size = New System.Drawing.Size(100, 26)
        Me.txtSTCSPulse.TabIndex = 1
        '
        'lblSTCSPulse
        '
        Me.lblSTCSPulse.AutoSize = true
        Me.lblSTCSPulse.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSTCSPulse.Location = New System.Drawing.Point(4, 48)
        Me.lblSTCSPulse.Name = "lblSTCSPulse"
        Me.lblSTCSPulse.Size = New System.Drawing.Size(63, 14)
        Me.lblSTCSPulse.TabIndex = 23
        Me.lblSTCSPulse.Text = "Pulse time"
        '
        'lblSTCSStopTap
        '
        Me.lblSTCSStopTap.AutoSize = true
        Me.lblSTCSStopTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSTCSStopTap.Location = New System.Drawing.Point(253, 62)
        Me.lblSTCSStopTap.Name = "lblSTCSStopTap"
        Me.lblSTCSStopTap.Size = New System.Drawing.Size(19, 14)
        Me.lblSTCSStopTap.TabIndex = 22
        Me.lblSTCSStopTap.Text = "to"
        Me.lblSTCSStopTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSTCSPhase
        '
        Me.cmbSTCSPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSPhase.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbSTCSPhase.FormattingEnabled = true
        Me.cmbSTCSPhase.Location = New System.Drawing.Point(322, 91)
        Me.cmbSTCSPhase.Name = "cmbSTCSPhase"
        Me.cmbSTCSPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSPhase.TabIndex = 6
        '
        'lblSTCSStartTap
        '
        Me.lblSTCSStartTap.AutoSize = true
        Me.lblSTCSStartTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSTCSStartTap.Location = New System.Drawing.Point(253, 34)
        Me.lblSTCSStartTap.Name = "lblSTCSStartTap"
        Me.lblSTCSStartTap.Size = New System.Drawing.Size(32, 14)
        Me.lblSTCSStartTap.TabIndex = 21
        Me.lblSTCSStartTap.Text = "from"
        Me.lblSTCSStartTap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSTCSAutoPhase
        '
        Me.lblSTCSAutoPhase.AutoSize = true
        Me.lblSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSTCSAutoPhase.Location = New System.Drawing.Point(4, 90)
        Me.lblSTCSAutoPhase.Name = "lblSTCSAutoPhase"
        Me.lblSTCSAutoPhase.Size = New System.Drawing.Size(70, 14)
        Me.lblSTCSAutoPhase.TabIndex = 14
        Me.lblSTCSAutoPhase.Text = "Auto-phase"
        '
        'lblSTCSAutoTap
        '
        Me.lblSTCSAutoTap.AutoSize = true
        Me.lblSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblSTCSAutoTap.Location = New System.Drawing.Point(3, 14)
        Me.lblSTCSAutoTap.Name = "lblSTCSAutoTap"
        Me.lblSTCSAutoTap.Size = New System.Drawing.Size(56, 14)
        Me.lblSTCSAutoTap.TabIndex = 16
        Me.lblSTCSAutoTap.Text = "Auto-tap"
        '
        'cmbSTCSStartTap
        '
        Me.cmbSTCSStartTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSStartTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbSTCSStartTap.FormattingEnabled = true
        Me.cmbSTCSStartTap.Location = New System.Drawing.Point(322, 33)
        Me.cmbSTCSStartTap.Name = "cmbSTCSStartTap"
        Me.cmbSTCSStartTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSStartTap.TabIndex = 3
        '
        'cmbSTCSAutoPhase
        '
        Me.cmbSTCSAutoPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoPhase.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbSTCSAutoPhase.FormattingEnabled = true
        Me.cmbSTCSAutoPhase.Location = New System.Drawing.Point(97, 91)
        Me.cmbSTCSAutoPhase.Name = "cmbSTCSAutoPhase"
        Me.cmbSTCSAutoPhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoPhase.TabIndex = 5
        '
        'cmbSTCSStopTap
        '
        Me.cmbSTCSStopTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSStopTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbSTCSStopTap.FormattingEnabled = true
        Me.cmbSTCSStopTap.Location = New System.Drawing.Point(322, 62)
        Me.cmbSTCSStopTap.Name = "cmbSTCSStopTap"
        Me.cmbSTCSStopTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSStopTap.TabIndex = 4
        '
        'cmbSTCSAutoTap
        '
        Me.cmbSTCSAutoTap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSTCSAutoTap.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbSTCSAutoTap.FormattingEnabled = true
        Me.cmbSTCSAutoTap.Location = New System.Drawing.Point(96, 11)
        Me.cmbSTCSAutoTap.Name = "cmbSTCSAutoTap"
        Me.cmbSTCSAutoTap.Size = New System.Drawing.Size(100, 22)
        Me.cmbSTCSAutoTap.TabIndex = 0
        '
        'PnlVectorGroup
        '
        Me.PnlVectorGroup.Controls.Add(Me.lblVectorGroup)
        Me.PnlVectorGroup.Controls.Add(Me.cmbGroupTer)
        Me.PnlVectorGroup.Controls.Add(Me.cmbPrim)
        Me.PnlVectorGroup.Controls.Add(Me.cmbGroupSec)
        Me.PnlVectorGroup.Controls.Add(Me.cmbSec)
        Me.PnlVectorGroup.Controls.Add(Me.cmbTer)
        Me.PnlVectorGroup.Enabled = false
        Me.PnlVectorGroup.Location = New System.Drawing.Point(345, 18)
        Me.PnlVectorGroup.Name = "PnlVectorGroup"
        Me.PnlVectorGroup.Size = New System.Drawing.Size(230, 150)
        Me.PnlVectorGroup.TabIndex = 26
        '
        'lblVectorGroup
        '
        Me.lblVectorGroup.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblVectorGroup.ForeColor = System.Drawing.Color.White
        Me.lblVectorGroup.Location = New System.Drawing.Point(10, 0)
        Me.lblVectorGroup.Name = "lblVectorGroup"
        Me.lblVectorGroup.Size = New System.Drawing.Size(210, 26)
        Me.lblVectorGroup.TabIndex = 0
        Me.lblVectorGroup.Text = "Vector Group"
        Me.lblVectorGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbGroupTer
        '
        Me.cmbGroupTer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupTer.FormattingEnabled = true
        Me.cmbGroupTer.Location = New System.Drawing.Point(120, 114)
        Me.cmbGroupTer.Name = "cmbGroupTer"
        Me.cmbGroupTer.Size = New System.Drawing.Size(100, 22)
        Me.cmbGroupTer.TabIndex = 5
        '
        'cmbPrim
        '
        Me.cmbPrim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrim.FormattingEnabled = true
        Me.cmbPrim.Location = New System.Drawing.Point(10, 46)
        Me.cmbPrim.Name = "cmbPrim"
        Me.cmbPrim.Size = New System.Drawing.Size(100, 22)
        Me.cmbPrim.TabIndex = 1
        '
        'cmbGroupSec
        '
        Me.cmbGroupSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupSec.FormattingEnabled = true
        Me.cmbGroupSec.Location = New System.Drawing.Point(120, 80)
        Me.cmbGroupSec.Name = "cmbGroupSec"
        Me.cmbGroupSec.Size = New System.Drawing.Size(100, 22)
        Me.cmbGroupSec.TabIndex = 3
        '
        'cmbSec
        '
        Me.cmbSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSec.FormattingEnabled = true
        Me.cmbSec.Location = New System.Drawing.Point(10, 80)
        Me.cmbSec.Name = "cmbSec"
        Me.cmbSec.Size = New System.Drawing.Size(100, 22)
        Me.cmbSec.TabIndex = 2
        '
        'cmbTer
        '
        Me.cmbTer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTer.FormattingEnabled = true
        Me.cmbTer.Location = New System.Drawing.Point(10, 114)
        Me.cmbTer.Name = "cmbTer"
        Me.cmbTer.Size = New System.Drawing.Size(100, 22)
        Me.cmbTer.TabIndex = 4
        '
        'gboNominals
        '
        Me.gboNominals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gboNominals.BackColor = System.Drawing.Color.FromArgb(CType(CType(80,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(233,Byte),Integer))
        Me.gboNominals.Controls.Add(Me.lblPhases)
        Me.gboNominals.Controls.Add(Me.lblRatings)
        Me.gboNominals.Controls.Add(Me.txtNomRatio)
        Me.gboNominals.Controls.Add(Me.txtVTertiaryNom)
        Me.gboNominals.Controls.Add(Me.txtVSecondaryNom)
        Me.gboNominals.Controls.Add(Me.txtVPrimaryNom)
        Me.gboNominals.Controls.Add(Me.lblTapNr)
        Me.gboNominals.Controls.Add(Me.lblLineSep1)
        Me.gboNominals.Controls.Add(Me.cmbTapTertiary)
        Me.gboNominals.Controls.Add(Me.cmbTapSecondary)
        Me.gboNominals.Controls.Add(Me.cmbPTOnePhase)
        Me.gboNominals.Controls.Add(Me.cmbPTPhases)
        Me.gboNominals.Controls.Add(Me.lblNomRatio)
        Me.gboNominals.Controls.Add(Me.cmbTapPrimary)
        Me.gboNominals.Controls.Add(Me.lblTapPrimary)
        Me.gboNominals.Controls.Add(Me.lblTapSecondary)
        Me.gboNominals.Controls.Add(Me.lblTapTertiary)
        Me.gboNominals.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.gboNominals.Location = New System.Drawing.Point(0, 0)
        Me.gboNominals.Name = "gboNominals"
        Me.gboNominals.Size = New System.Drawing.Size(723, 198)
        Me.gboNominals.TabIndex = 2
        Me.gboNominals.TabStop = false
        Me.gboNominals.Text = " Nominal values "
        '
        'lblPhases
        '
        Me.lblPhases.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblPhases.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblPhases.ForeColor = System.Drawing.Color.White
        Me.lblPhases.Location = New System.Drawing.Point(580, 18)
        Me.lblPhases.Name = "lblPhases"
        Me.lblPhases.Size = New System.Drawing.Size(100, 26)
        Me.lblPhases.TabIndex = 9
        Me.lblPhases.Text = "Phases"
        Me.lblPhases.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRatings
        '
        Me.lblRatings.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblRatings.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblRatings.ForeColor = System.Drawing.Color.White
        Me.lblRatings.Location = New System.Drawing.Point(225, 18)
        Me.lblRatings.Name = "lblRatings"
        Me.lblRatings.Size = New System.Drawing.Size(100, 26)
        Me.lblRatings.TabIndex = 4
        Me.lblRatings.Text = "Ratings"
        Me.lblRatings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNomRatio
        '
        Me.txtNomRatio.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomRatio.Enabled = false
        Me.txtNomRatio.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNomRatio.Location = New System.Drawing.Point(225, 162)
        Me.txtNomRatio.Name = "txtNomRatio"
        Me.txtNomRatio.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomRatio.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomRatio.PT_CtrlBlinkTime = 300
        Me.txtNomRatio.PT_CtrlEnableBlink = false
        Me.txtNomRatio.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomRatio.PT_CtrlHasFocus = false
        Me.txtNomRatio.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomRatio.PT_Multiplier = 1.0R
        Me.txtNomRatio.PT_ShowBackground = true
        Me.txtNomRatio.PT_ShowBtnCopy = false
        Me.txtNomRatio.PT_SourceValue = 0R
        Me.txtNomRatio.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomRatio.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomRatio.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomRatio.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomRatio.PT_TxtFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNomRatio.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomRatio.PT_TxtFormatPrecision = 3
        Me.txtNomRatio.PT_TxtIncStepsBig = 1.0R
        Me.txtNomRatio.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomRatio.PT_TxtMaxValue = 999999R
        Me.txtNomRatio.PT_TxtMinValue = 0R
        Me.txtNomRatio.PT_TxtPrecision = 3
        Me.txtNomRatio.PT_TxtReadOnly = false
        Me.txtNomRatio.PT_TxtUnitsText = ""
        Me.txtNomRatio.PT_TxtValue = 1.0R
        Me.txtNomRatio.Size = New System.Drawing.Size(100, 28)
        Me.txtNomRatio.TabIndex = 8
        '
        'txtVTertiaryNom
        '
        Me.txtVTertiaryNom.BackColor = System.Drawing.SystemColors.Control
        Me.txtVTertiaryNom.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVTertiaryNom.Location = New System.Drawing.Point(225, 128)
        Me.txtVTertiaryNom.Name = "txtVTertiaryNom"
        Me.txtVTertiaryNom.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVTertiaryNom.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVTertiaryNom.PT_CtrlBlinkTime = 300
        Me.txtVTertiaryNom.PT_CtrlEnableBlink = false
        Me.txtVTertiaryNom.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVTertiaryNom.PT_CtrlHasFocus = false
        Me.txtVTertiaryNom.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVTertiaryNom.PT_Multiplier = 1.0R
        Me.txtVTertiaryNom.PT_ShowBackground = true
        Me.txtVTertiaryNom.PT_ShowBtnCopy = false
        Me.txtVTertiaryNom.PT_SourceValue = 0R
        Me.txtVTertiaryNom.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVTertiaryNom.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVTertiaryNom.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVTertiaryNom.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVTertiaryNom.PT_TxtFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVTertiaryNom.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVTertiaryNom.PT_TxtFormatPrecision = 3
        Me.txtVTertiaryNom.PT_TxtIncStepsBig = 1.0R
        Me.txtVTertiaryNom.PT_TxtIncStepsLittle = 0.1R
        Me.txtVTertiaryNom.PT_TxtMaxValue = 999999R
        Me.txtVTertiaryNom.PT_TxtMinValue = 0R
        Me.txtVTertiaryNom.PT_TxtPrecision = 3
        Me.txtVTertiaryNom.PT_TxtReadOnly = false
        Me.txtVTertiaryNom.PT_TxtUnitsText = "V"
        Me.txtVTertiaryNom.PT_TxtValue = 1.0R
        Me.txtVTertiaryNom.Size = New System.Drawing.Size(100, 26)
        Me.txtVTertiaryNom.TabIndex = 7
        '
        'txtVSecondaryNom
        '
        Me.txtVSecondaryNom.BackColor = System.Drawing.SystemColors.Control
        Me.txtVSecondaryNom.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVSecondaryNom.Location = New System.Drawing.Point(225, 94)
        Me.txtVSecondaryNom.Name = "txtVSecondaryNom"
        Me.txtVSecondaryNom.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVSecondaryNom.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVSecondaryNom.PT_CtrlBlinkTime = 300
        Me.txtVSecondaryNom.PT_CtrlEnableBlink = false
        Me.txtVSecondaryNom.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVSecondaryNom.PT_CtrlHasFocus = false
        Me.txtVSecondaryNom.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVSecondaryNom.PT_Multiplier = 1.0R
        Me.txtVSecondaryNom.PT_ShowBackground = true
        Me.txtVSecondaryNom.PT_ShowBtnCopy = false
        Me.txtVSecondaryNom.PT_SourceValue = 0R
        Me.txtVSecondaryNom.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVSecondaryNom.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVSecondaryNom.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVSecondaryNom.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVSecondaryNom.PT_TxtFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVSecondaryNom.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVSecondaryNom.PT_TxtFormatPrecision = 3
        Me.txtVSecondaryNom.PT_TxtIncStepsBig = 1.0R
        Me.txtVSecondaryNom.PT_TxtIncStepsLittle = 0.1R
        Me.txtVSecondaryNom.PT_TxtMaxValue = 999999R
        Me.txtVSecondaryNom.PT_TxtMinValue = 0R
        Me.txtVSecondaryNom.PT_TxtPrecision = 3
        Me.txtVSecondaryNom.PT_TxtReadOnly = false
        Me.txtVSecondaryNom.PT_TxtUnitsText = "V"
        Me.txtVSecondaryNom.PT_TxtValue = 1.0R
        Me.txtVSecondaryNom.Size = New System.Drawing.Size(100, 26)
        Me.txtVSecondaryNom.TabIndex = 6
        '
        'txtVPrimaryNom
        '
        Me.txtVPrimaryNom.BackColor = System.Drawing.SystemColors.Control
        Me.txtVPrimaryNom.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVPrimaryNom.Location = New System.Drawing.Point(225, 60)
        Me.txtVPrimaryNom.Name = "txtVPrimaryNom"
        Me.txtVPrimaryNom.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVPrimaryNom.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVPrimaryNom.PT_CtrlBlinkTime = 300
        Me.txtVPrimaryNom.PT_CtrlEnableBlink = false
        Me.txtVPrimaryNom.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVPrimaryNom.PT_CtrlHasFocus = false
        Me.txtVPrimaryNom.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVPrimaryNom.PT_Multiplier = 1.0R
        Me.txtVPrimaryNom.PT_ShowBackground = true
        Me.txtVPrimaryNom.PT_ShowBtnCopy = false
        Me.txtVPrimaryNom.PT_SourceValue = 0R
        Me.txtVPrimaryNom.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVPrimaryNom.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVPrimaryNom.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVPrimaryNom.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVPrimaryNom.PT_TxtFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtVPrimaryNom.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVPrimaryNom.PT_TxtFormatPrecision = 3
        Me.txtVPrimaryNom.PT_TxtIncStepsBig = 1.0R
        Me.txtVPrimaryNom.PT_TxtIncStepsLittle = 0.1R
        Me.txtVPrimaryNom.PT_TxtMaxValue = 999999R
        Me.txtVPrimaryNom.PT_TxtMinValue = 0R
        Me.txtVPrimaryNom.PT_TxtPrecision = 3
        Me.txtVPrimaryNom.PT_TxtReadOnly = false
        Me.txtVPrimaryNom.PT_TxtUnitsText = "V"
        Me.txtVPrimaryNom.PT_TxtValue = 1.0R
        Me.txtVPrimaryNom.Size = New System.Drawing.Size(100, 26)
        Me.txtVPrimaryNom.TabIndex = 5
        '
        'lblTapNr
        '
        Me.lblTapNr.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblTapNr.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTapNr.ForeColor = System.Drawing.Color.White
        Me.lblTapNr.Location = New System.Drawing.Point(100, 18)
        Me.lblTapNr.Name = "lblTapNr"
        Me.lblTapNr.Size = New System.Drawing.Size(100, 26)
        Me.lblTapNr.TabIndex = 0
        Me.lblTapNr.Text = "Tap #"
        Me.lblTapNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLineSep1
        '
        Me.lblLineSep1.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblLineSep1.ForeColor = System.Drawing.Color.White
        Me.lblLineSep1.Location = New System.Drawing.Point(210, 18)
        Me.lblLineSep1.Name = "lblLineSep1"
        Me.lblLineSep1.Size = New System.Drawing.Size(5, 105)
        Me.lblLineSep1.TabIndex = 15
        Me.lblLineSep1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbTapTertiary
        '
        Me.cmbTapTertiary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTapTertiary.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbTapTertiary.FormattingEnabled = true
        Me.cmbTapTertiary.Location = New System.Drawing.Point(100, 128)
        Me.cmbTapTertiary.Name = "cmbTapTertiary"
        Me.cmbTapTertiary.Size = New System.Drawing.Size(100, 22)
        Me.cmbTapTertiary.TabIndex = 3
        Me.cmbTapTertiary.Visible = false
        '
        'cmbTapSecondary
        '
        Me.cmbTapSecondary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTapSecondary.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbTapSecondary.FormattingEnabled = true
        Me.cmbTapSecondary.Location = New System.Drawing.Point(100, 94)
        Me.cmbTapSecondary.Name = "cmbTapSecondary"
        Me.cmbTapSecondary.Size = New System.Drawing.Size(100, 22)
        Me.cmbTapSecondary.TabIndex = 2
        '
        'cmbPTOnePhase
        '
        Me.cmbPTOnePhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTOnePhase.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbPTOnePhase.FormattingEnabled = true
        Me.cmbPTOnePhase.Location = New System.Drawing.Point(580, 94)
        Me.cmbPTOnePhase.Name = "cmbPTOnePhase"
        Me.cmbPTOnePhase.Size = New System.Drawing.Size(100, 22)
        Me.cmbPTOnePhase.TabIndex = 11
        '
        'cmbPTPhases
        '
        Me.cmbPTPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTPhases.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbPTPhases.FormattingEnabled = true
        Me.cmbPTPhases.Location = New System.Drawing.Point(580, 60)
        Me.cmbPTPhases.Name = "cmbPTPhases"
        Me.cmbPTPhases.Size = New System.Drawing.Size(100, 22)
        Me.cmbPTPhases.TabIndex = 10
        '
        'lblNomRatio
        '
        Me.lblNomRatio.AutoSize = true
        Me.lblNomRatio.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblNomRatio.Location = New System.Drawing.Point(139, 168)
        Me.lblNomRatio.Name = "lblNomRatio"
        Me.lblNomRatio.Size = New System.Drawing.Size(61, 14)
        Me.lblNomRatio.TabIndex = 7
        Me.lblNomRatio.Text = "Turn ratio"
        Me.lblNomRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTapPrimary
        '
        Me.cmbTapPrimary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTapPrimary.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbTapPrimary.FormattingEnabled = true
        Me.cmbTapPrimary.Location = New System.Drawing.Point(100, 60)
        Me.cmbTapPrimary.Name = "cmbTapPrimary"
        Me.cmbTapPrimary.Size = New System.Drawing.Size(100, 22)
        Me.cmbTapPrimary.TabIndex = 1
        '
        'lblTapPrimary
        '
        Me.lblTapPrimary.AutoSize = true
        Me.lblTapPrimary.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTapPrimary.Location = New System.Drawing.Point(10, 60)
        Me.lblTapPrimary.Name = "lblTapPrimary"
        Me.lblTapPrimary.Size = New System.Drawing.Size(23, 14)
        Me.lblTapPrimary.TabIndex = 6
        Me.lblTapPrimary.Text = "HV"
        '
        'lblTapSecondary
        '
        Me.lblTapSecondary.AutoSize = true
        Me.lblTapSecondary.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTapSecondary.Location = New System.Drawing.Point(10, 94)
        Me.lblTapSecondary.Name = "lblTapSecondary"
        Me.lblTapSecondary.Size = New System.Drawing.Size(21, 14)
        Me.lblTapSecondary.TabIndex = 4
        Me.lblTapSecondary.Text = "LV"
        '
        'lblTapTertiary
        '
        Me.lblTapTertiary.AutoSize = true
        Me.lblTapTertiary.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTapTertiary.Location = New System.Drawing.Point(10, 128)
        Me.lblTapTertiary.Name = "lblTapTertiary"
        Me.lblTapTertiary.Size = New System.Drawing.Size(15, 14)
        Me.lblTapTertiary.TabIndex = 0
        Me.lblTapTertiary.Text = "T"
        '
        'gboTestValues
        '
        Me.gboTestValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(95,Byte),Integer), CType(CType(95,Byte),Integer))
        Me.gboTestValues.Controls.Add(Me.txtTestFreq)
        Me.gboTestValues.Controls.Add(Me.txtTestV)
        Me.gboTestValues.Controls.Add(Me.cmbTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestRange)
        Me.gboTestValues.Controls.Add(Me.lblTestV)
        Me.gboTestValues.Controls.Add(Me.lblTestFreq)
        Me.gboTestValues.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.gboTestValues.Location = New System.Drawing.Point(0, 198)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(242, 129)
        Me.gboTestValues.TabIndex = 3
        Me.gboTestValues.TabStop = false
        Me.gboTestValues.Text = " Test values "
        '
        'txtTestFreq
        '
        Me.txtTestFreq.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestFreq.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTestFreq.Location = New System.Drawing.Point(130, 94)
        Me.txtTestFreq.Name = "txtTestFreq"
        Me.txtTestFreq.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestFreq.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestFreq.PT_CtrlBlinkTime = 300
        Me.txtTestFreq.PT_CtrlEnableBlink = false
        Me.txtTestFreq.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestFreq.PT_CtrlHasFocus = false
        Me.txtTestFreq.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestFreq.PT_Multiplier = 1.0R
        Me.txtTestFreq.PT_ShowBackground = true
        Me.txtTestFreq.PT_ShowBtnCopy = false
        Me.txtTestFreq.PT_SourceValue = 15R
        Me.txtTestFreq.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestFreq.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestFreq.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestFreq.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestFreq.PT_TxtFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTestFreq.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestFreq.PT_TxtFormatPrecision = 1
        Me.txtTestFreq.PT_TxtIncStepsBig = 1.0R
        Me.txtTestFreq.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestFreq.PT_TxtMaxValue = 500R
        Me.txtTestFreq.PT_TxtMinValue = 15R
        Me.txtTestFreq.PT_TxtPrecision = 1
        Me.txtTestFreq.PT_TxtReadOnly = false
        Me.txtTestFreq.PT_TxtUnitsText = "Hz"
        Me.txtTestFreq.PT_TxtValue = 50R
        Me.txtTestFreq.Size = New System.Drawing.Size(100, 26)
        Me.txtTestFreq.TabIndex = 2
        '
        'txtTestV
        '
        Me.txtTestV.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestV.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTestV.Location = New System.Drawing.Point(130, 60)
        Me.txtTestV.Name = "txtTestV"
        Me.txtTestV.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTestV.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTestV.PT_CtrlBlinkTime = 300
        Me.txtTestV.PT_CtrlEnableBlink = false
        Me.txtTestV.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestV.PT_CtrlHasFocus = false
        Me.txtTestV.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTestV.PT_Multiplier = 1.0R
        Me.txtTestV.PT_ShowBackground = true
        Me.txtTestV.PT_ShowBtnCopy = false
        Me.txtTestV.PT_SourceValue = 0R
        Me.txtTestV.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTestV.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTestV.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTestV.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTestV.PT_TxtFont = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTestV.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestV.PT_TxtFormatPrecision = 1
        Me.txtTestV.PT_TxtIncStepsBig = 1.0R
        Me.txtTestV.PT_TxtIncStepsLittle = 0.1R
        Me.txtTestV.PT_TxtMaxValue = 999999R
        Me.txtTestV.PT_TxtMinValue = 0R
        Me.txtTestV.PT_TxtPrecision = 1
        Me.txtTestV.PT_TxtReadOnly = false
        Me.txtTestV.PT_TxtUnitsText = "V"
        Me.txtTestV.PT_TxtValue = 200R
        Me.txtTestV.Size = New System.Drawing.Size(100, 26)
        Me.txtTestV.TabIndex = 1
        '
        'cmbTestRange
        '
        Me.cmbTestRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTestRange.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmbTestRange.FormattingEnabled = true
        Me.cmbTestRange.Location = New System.Drawing.Point(130, 23)
        Me.cmbTestRange.Name = "cmbTestRange"
        Me.cmbTestRange.Size = New System.Drawing.Size(100, 22)
        Me.cmbTestRange.TabIndex = 0
        Me.cmbTestRange.Visible = false
        '
        'lblTestRange
        '
        Me.lblTestRange.AutoSize = true
        Me.lblTestRange.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTestRange.Location = New System.Drawing.Point(10, 26)
        Me.lblTestRange.Name = "lblTestRange"
        Me.lblTestRange.Size = New System.Drawing.Size(85, 14)
        Me.lblTestRange.TabIndex = 4
        Me.lblTestRange.Text = "Output Range"
        Me.lblTestRange.Visible = false
        '
        'lblTestV
        '
        Me.lblTestV.AutoSize = true
        Me.lblTestV.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTestV.Location = New System.Drawing.Point(10, 64)
        Me.lblTestV.Name = "lblTestV"
        Me.lblTestV.Size = New System.Drawing.Size(78, 14)
        Me.lblTestV.TabIndex = 0
        Me.lblTestV.Text = "Test Voltage"
        '
        'lblTestFreq
        '
        Me.lblTestFreq.AutoSize = true
        Me.lblTestFreq.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTestFreq.Location = New System.Drawing.Point(10, 94)
        Me.lblTestFreq.Name = "lblTestFreq"
        Me.lblTestFreq.Size = New System.Drawing.Size(93, 14)
        Me.lblTestFreq.TabIndex = 2
        Me.lblTestFreq.Text = "Test Frequency"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168,Byte),Integer), CType(CType(211,Byte),Integer), CType(CType(36,Byte),Integer))
        Me.gboResults.Controls.Add(Me.griMeasures)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 326)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(723, 247)
        Me.gboResults.TabIndex = 5
        Me.gboResults.TabStop = false
        Me.gboResults.Text = " Results "
        '
        'griMeasures
        '
        Me.griMeasures.AllowUserToAddRows = false
        Me.griMeasures.AllowUserToDeleteRows = false
        Me.griMeasures.AllowUserToResizeColumns = false
        Me.griMeasures.AllowUserToResizeRows = false
        Me.griMeasures.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griMeasures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griMeasures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griMeasures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colExecution, Me.colPhase, Me.colVPrimNom, Me.colVPrim, Me.colIPrim, Me.colFiIPrim, Me.colVSec, Me.colFiVSec, Me.colRatio, Me.colErr100, Me.colEvaluated})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.griMeasures.DefaultCellStyle = DataGridViewCellStyle10
        Me.griMeasures.Location = New System.Drawing.Point(3, 21)
        Me.griMeasures.Name = "griMeasures"
        Me.griMeasures.ReadOnly = true
        Me.griMeasures.RowHeadersVisible = false
        Me.griMeasures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griMeasures.Size = New System.Drawing.Size(714, 219)
        Me.griMeasures.TabIndex = 1
        '
        'colExecution
        '
        Me.colExecution.DataPropertyName = "colExecution"
        Me.colExecution.HeaderText = ""
        Me.colExecution.Name = "colExecution"
        Me.colExecution.ReadOnly = true
        Me.colExecution.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colExecution.Width = 25
        '
        'colPhase
        '
        Me.colPhase.DataPropertyName = "colPhase"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colPhase.DefaultCellStyle = DataGridViewCellStyle11
        Me.colPhase.HeaderText = ""
        Me.colPhase.Name = "colPhase"
        Me.colPhase.ReadOnly = true
        Me.colPhase.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPhase.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPhase.Width = 25
        '
        'colVPrimNom
        '
        Me.colVPrimNom.DataPropertyName = "colVPrimNom"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVPrimNom.DefaultCellStyle = DataGridViewCellStyle2
        Me.colVPrimNom.HeaderText = "Vn HV [V]"
        Me.colVPrimNom.Name = "colVPrimNom"
        Me.colVPrimNom.ReadOnly = true
        Me.colVPrimNom.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colVPrimNom.Width = 90
        '
        'colVPrim
        '
        Me.colVPrim.DataPropertyName = "colVPrim"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVPrim.DefaultCellStyle = DataGridViewCellStyle3
        Me.colVPrim.HeaderText = "V HV [V]"
        Me.colVPrim.Name = "colVPrim"
        Me.colVPrim.ReadOnly = true
        Me.colVPrim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colVPrim.Width = 90
        '
        'colIPrim
        '
        Me.colIPrim.DataPropertyName = "colIPrim"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colIPrim.DefaultCellStyle = DataGridViewCellStyle4
        Me.colIPrim.HeaderText = "I HV [A]"
        Me.colIPrim.Name = "colIPrim"
        Me.colIPrim.ReadOnly = true
        Me.colIPrim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colIPrim.Width = 90
        '
        'colFiIPrim
        '
        Me.colFiIPrim.DataPropertyName = "colFiIPrim"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colFiIPrim.DefaultCellStyle = DataGridViewCellStyle5
        Me.colFiIPrim.HeaderText = "φI HV [°]"
        Me.colFiIPrim.Name = "colFiIPrim"
        Me.colFiIPrim.ReadOnly = true
        Me.colFiIPrim.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colFiIPrim.Width = 90
        '
        'colVSec
        '
        Me.colVSec.DataPropertyName = "colVSec"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colVSec.DefaultCellStyle = DataGridViewCellStyle6
        Me.colVSec.HeaderText = "V LV [V]"
        Me.colVSec.Name = "colVSec"
        Me.colVSec.ReadOnly = true
        Me.colVSec.Width = 90
        '
        'colFiVSec
        '
        Me.colFiVSec.DataPropertyName = "colFiVSec"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colFiVSec.DefaultCellStyle = DataGridViewCellStyle7
        Me.colFiVSec.HeaderText = "φV LV [°]"
        Me.colFiVSec.Name = "colFiVSec"
        Me.colFiVSec.ReadOnly = true
        Me.colFiVSec.Width = 90
        '
        'colRatio
        '
        Me.colRatio.DataPropertyName = "colRatio"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRatio.DefaultCellStyle = DataGridViewCellStyle8
        Me.colRatio.HeaderText = "Ratio"
        Me.colRatio.Name = "colRatio"
        Me.colRatio.ReadOnly = true
        Me.colRatio.Width = 90
        '
        'colErr100
        '
        Me.colErr100.DataPropertyName = "colErr100"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colErr100.DefaultCellStyle = DataGridViewCellStyle9
        Me.colErr100.HeaderText = "Err %"
        Me.colErr100.Name = "colErr100"
        Me.colErr100.ReadOnly = true
        Me.colErr100.Width = 90
        '
        'colEvaluated
        '
        Me.colEvaluated.DataPropertyName = "colEvaluated"
        Me.colEvaluated.HeaderText = ""
        Me.colEvaluated.Name = "colEvaluated"
        Me.colEvaluated.ReadOnly = true
        Me.colEvaluated.Width = 25
        '
        'lblRatioType
        '
        Me.lblRatioType.AutoSize = true
        Me.lblRatioType.Location = New System.Drawing.Point(-214, -78)
        Me.lblRatioType.Name = "lblRatioType"
        Me.lblRatioType.Size = New System.Drawing.Size(63, 14)
        Me.lblRatioType.TabIndex = 23
        Me.lblRatioType.Text = "Ratio type"
        '
        'imgExecuted
        '
        Me.imgExecuted.ImageStream = CType(resources.GetObject("imgExecuted.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.imgExecuted.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecuted.Images.SetKeyName(0, "CheckBoxOff.png")
        Me.imgExecuted.Images.SetKeyName(1, "CheckBoxDisabled.png")
        Me.imgExecuted.Images.SetKeyName(2, "CheckBoxOn.png")
        Me.imgExecuted.Images.SetKeyName(3, "CheckBoxUndetermined.png")
        '
        'imgEvaluated
        '
        Me.imgEvaluated.ImageStream = CType(resources.GetObject("imgEvaluated.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.imgEvaluated.TransparentColor = System.Drawing.Color.Transparent
        Me.imgEvaluated.Images.SetKeyName(0, "Thumb_GREY.bmp")
        Me.imgEvaluated.Images.SetKeyName(1, "Thumb_GREEN.bmp")
        Me.imgEvaluated.Images.SetKeyName(2, "Thumb_YELLOW.bmp")
        Me.imgEvaluated.Images.SetKeyName(3, "Thumb_RED.bmp")
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Green
        Me.lblHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(726, 24)
        Me.lblHeader.TabIndex = 58
        Me.lblHeader.Text = "PTs - Ratio per Tap"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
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
        Me.Panel2.Size = New System.Drawing.Size(741, 75)
        Me.Panel2.TabIndex = 59
        '
        'btnKeepValues
        '
        Me.btnKeepValues.Image = CType(resources.GetObject("btnKeepValues.Image"),System.Drawing.Image)
        Me.btnKeepValues.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnKeepValues.Location = New System.Drawing.Point(344, 0)
        Me.btnKeepValues.Name = "btnKeepValues"
        Me.btnKeepValues.Size = New System.Drawing.Size(80, 75)
        Me.btnKeepValues.TabIndex = 49
        Me.btnKeepValues.Text = "Keep Values"
        Me.btnKeepValues.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnKeepValues.UseVisualStyleBackColor = true
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"),System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(517, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 75)
        Me.btnClear.TabIndex = 48
        Me.btnClear.Text = "Clear result"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = true
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Image = CType(resources.GetObject("btnEvaluate.Image"),System.Drawing.Image)
        Me.btnEvaluate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEvaluate.Location = New System.Drawing.Point(430, 0)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(80, 75)
        Me.btnEvaluate.TabIndex = 47
        Me.btnEvaluate.Text = "Evaluate"
        Me.btnEvaluate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEvaluate.UseVisualStyleBackColor = true
        '
        'btnStop
        '
        Me.btnStop.Image = CType(resources.GetObject("btnStop.Image"),System.Drawing.Image)
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStop.Location = New System.Drawing.Point(258, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(80, 75)
        Me.btnStop.TabIndex = 4
        Me.btnStop.Text = "Stop"
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStop.UseVisualStyleBackColor = true
        '
        'btnStart
        '
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"),System.Drawing.Image)
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStart.Location = New System.Drawing.Point(172, 0)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(80, 75)
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "Start"
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStart.UseVisualStyleBackColor = true
        '
        'btnRemoveTap
        '
        Me.btnRemoveTap.Image = CType(resources.GetObject("btnRemoveTap.Image"),System.Drawing.Image)
        Me.btnRemoveTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRemoveTap.Location = New System.Drawing.Point(86, 0)
        Me.btnRemoveTap.Name = "btnRemoveTap"
        Me.btnRemoveTap.Size = New System.Drawing.Size(80, 75)
        Me.btnRemoveTap.TabIndex = 2
        Me.btnRemoveTap.Text = "Remove tap from test plan"
        Me.btnRemoveTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemoveTap.UseVisualStyleBackColor = true
        '
        'btnAddTap
        '
        Me.btnAddTap.Image = CType(resources.GetObject("btnAddTap.Image"),System.Drawing.Image)
        Me.btnAddTap.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddTap.Location = New System.Drawing.Point(0, 0)
        Me.btnAddTap.Name = "btnAddTap"
        Me.btnAddTap.Size = New System.Drawing.Size(80, 75)
        Me.btnAddTap.TabIndex = 1
        Me.btnAddTap.Text = "Add tap to test plan"
        Me.btnAddTap.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddTap.UseVisualStyleBackColor = true
        '
        'cmbRatioType
        '
        Me.cmbRatioType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRatioType.FormattingEnabled = true
        Me.cmbRatioType.Location = New System.Drawing.Point(86, 111)
        Me.cmbRatioType.Name = "cmbRatioType"
        Me.cmbRatioType.Size = New System.Drawing.Size(140, 22)
        Me.cmbRatioType.TabIndex = 60
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnExportExcel.Location = New System.Drawing.Point(392, 107)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(167, 28)
        Me.btnExportExcel.TabIndex = 64
        Me.btnExportExcel.Text = "Export Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = true
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 105)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 65
        Me.btnHelp.UseVisualStyleBackColor = true
        '
        'UcFlash1
        '
        Me.UcFlash1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.UcFlash1.IsFlashOn = false
        Me.UcFlash1.Location = New System.Drawing.Point(655, -4)
        Me.UcFlash1.Name = "UcFlash1"
        Me.UcFlash1.Size = New System.Drawing.Size(86, 74)
        Me.UcFlash1.TabIndex = 46
        '
        'ucPTRatioTap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnExportExcel)
        Me.Controls.Add(Me.cmbRatioType)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.pnlPTRatioTap)
        Me.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Name = "ucPTRatioTap"
        Me.Size = New System.Drawing.Size(726, 718)
        Me.pnlPTRatioTap.ResumeLayout(false)
        Me.pnlPTRatioTap.PerformLayout
        Me.gboSTCS.ResumeLayout(false)
        Me.gboSTCS.PerformLayout
        Me.PnlTapChanger.ResumeLayout(false)
        Me.PnlTapChanger.PerformLayout
        Me.PnlVectorGroup.ResumeLayout(false)
        Me.gboNominals.ResumeLayout(false)
        Me.gboNominals.PerformLayout
        Me.gboTestValues.ResumeLayout(false)
        Me.gboTestValues.PerformLayout
        Me.gboResults.ResumeLayout(false)
        CType(Me.griMeasures,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel2.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
End Class
