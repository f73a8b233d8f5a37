Partial Class FrmResult
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmResult))
        Me.PnlTestplan = New System.Windows.Forms.Panel()
        Me.pnlTestButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.imgExecution = New System.Windows.Forms.ImageList(Me.components)
        Me.imgIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.imgPassFail = New System.Windows.Forms.ImageList(Me.components)
        Me.imgExpander = New System.Windows.Forms.ImageList(Me.components)
        Me.NavigationTests = New DPNavigationBar.NaviBar(Me.components)
        Me.NaviBandTests = New DPNavigationBar.NaviBand(Me.components)
        Me.NaviBandData = New DPNavigationBar.NaviBand(Me.components)
        Me.btnCBTanDelta = New System.Windows.Forms.Button()
        Me.btnManualMeasure = New System.Windows.Forms.Button()
        Me.btnCBResistance = New System.Windows.Forms.Button()
        Me.btnPTTanDelta = New System.Windows.Forms.Button()
        Me.btnPTWithStand = New System.Windows.Forms.Button()
        Me.btnPTWinding = New System.Windows.Forms.Button()
        Me.btnPTWindingAuto = New System.Windows.Forms.Button()
        Me.btnPTShort = New System.Windows.Forms.Button()
        Me.btnPTRatio = New System.Windows.Forms.Button()
        Me.btnPTNoLoadI = New System.Windows.Forms.Button()
        Me.btnPTVectorGroup = New System.Windows.Forms.Button()
        Me.btnPTDemagnetizer = New System.Windows.Forms.Button()
        Me.btnPTMagneticUnbalance = New System.Windows.Forms.Button()
        Me.btnTanDelta = New System.Windows.Forms.Button()
        Me.btnVTRRatio = New System.Windows.Forms.Button()
        Me.btnVTRationElec = New System.Windows.Forms.Button()
        Me.btnVTBurden = New System.Windows.Forms.Button()
        Me.btnVTWithstand = New System.Windows.Forms.Button()
        Me.btnVTPolarity = New System.Windows.Forms.Button()
        Me.btnRatioI = New System.Windows.Forms.Button()
        Me.btnRatioIEC9 = New System.Windows.Forms.Button()
        Me.btnVTRatioIEC9 = New System.Windows.Forms.Button()
        Me.btnBurden = New System.Windows.Forms.Button()
        Me.btnExcitation = New System.Windows.Forms.Button()
        Me.btnWinding = New System.Windows.Forms.Button()
        Me.btnWithstand = New System.Windows.Forms.Button()
        Me.btnPolarity = New System.Windows.Forms.Button()
        Me.btnRatioV = New System.Windows.Forms.Button()
        Me.btnRogowski = New System.Windows.Forms.Button()
        Me.btnLowPower = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PnlTestType = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.griTestPlan = New System.Windows.Forms.DataGridView()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTaps = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTapsName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExecuted = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colPassFail = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ctxMenuStripTestPlan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemDeleteStep = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.animator = New DPFormLibraryNS.StoyBoardForm(Me.components)
        Me.btnTanDeltaVT = New System.Windows.Forms.Button()
        Me.btnGGEarthResistance = New System.Windows.Forms.Button()
        Me.btnGGSoilResistivity = New System.Windows.Forms.Button()
        Me.btnGGStepAndTouch = New System.Windows.Forms.Button()
        Me.btnGGResistance = New System.Windows.Forms.Button()
        Me.PnlTestplan.SuspendLayout()
        CType(Me.NavigationTests, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationTests.SuspendLayout()
        Me.NaviBandTests.SuspendLayout()
        Me.NaviBandData.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.griTestPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuStripTestPlan.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTestplan
        '
        Me.PnlTestplan.BackColor = System.Drawing.Color.Azure
        Me.PnlTestplan.Controls.Add(Me.pnlTestButtons)
        Me.animator.SetDecoration(Me.PnlTestplan, DPFormLibraryNS.DecorationType.None)
        Me.PnlTestplan.Location = New System.Drawing.Point(247, 505)
        Me.PnlTestplan.Name = "PnlTestplan"
        Me.PnlTestplan.Size = New System.Drawing.Size(199, 209)
        Me.PnlTestplan.TabIndex = 0
        '
        'pnlTestButtons
        '
        Me.pnlTestButtons.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlTestButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.animator.SetDecoration(Me.pnlTestButtons, DPFormLibraryNS.DecorationType.None)
        Me.pnlTestButtons.Location = New System.Drawing.Point(200, 44)
        Me.pnlTestButtons.Name = "pnlTestButtons"
        Me.pnlTestButtons.Size = New System.Drawing.Size(57, 135)
        Me.pnlTestButtons.TabIndex = 3
        Me.pnlTestButtons.Visible = False
        '
        'imgExecution
        '
        Me.imgExecution.ImageStream = CType(resources.GetObject("imgExecution.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExecution.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExecution.Images.SetKeyName(0, "CheckBoxOn.png")
        Me.imgExecution.Images.SetKeyName(1, "CheckBoxOff.png")
        Me.imgExecution.Images.SetKeyName(2, "CheckBoxUndetermined.png")
        '
        'imgIcons
        '
        Me.imgIcons.ImageStream = CType(resources.GetObject("imgIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgIcons.Images.SetKeyName(0, "CT.ico")
        Me.imgIcons.Images.SetKeyName(1, "VT.ico")
        Me.imgIcons.Images.SetKeyName(2, "PT.ico")
        Me.imgIcons.Images.SetKeyName(3, "RES.ico")
        Me.imgIcons.Images.SetKeyName(4, "MANUAL.ICO")
        Me.imgIcons.Images.SetKeyName(5, "MICROOHM.ico")
        Me.imgIcons.Images.SetKeyName(6, "SOILRES.ico")
        Me.imgIcons.Images.SetKeyName(7, "RELE.ico")
        Me.imgIcons.Images.SetKeyName(8, "FEEDER.ico")
        '
        'imgPassFail
        '
        Me.imgPassFail.ImageStream = CType(resources.GetObject("imgPassFail.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPassFail.TransparentColor = System.Drawing.Color.Transparent
        Me.imgPassFail.Images.SetKeyName(0, "RadioBoxDisabled.png")
        Me.imgPassFail.Images.SetKeyName(1, "RadioBoxOnGreen.png")
        Me.imgPassFail.Images.SetKeyName(2, "RadioBoxOnYellow.png")
        Me.imgPassFail.Images.SetKeyName(3, "RadioBoxOnRed.png")
        '
        'imgExpander
        '
        Me.imgExpander.ImageStream = CType(resources.GetObject("imgExpander.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgExpander.TransparentColor = System.Drawing.Color.Transparent
        Me.imgExpander.Images.SetKeyName(0, "Expand 24x24.png")
        Me.imgExpander.Images.SetKeyName(1, "Collapse 24x24.png")
        '
        'NavigationTests
        '
        Me.NavigationTests.ActiveBand = Me.NaviBandTests
        Me.NavigationTests.BackColor = System.Drawing.Color.White
        Me.NavigationTests.ButtonHeight = 35
        Me.NavigationTests.Controls.Add(Me.NaviBandTests)
        Me.NavigationTests.Controls.Add(Me.NaviBandData)
        Me.animator.SetDecoration(Me.NavigationTests, DPFormLibraryNS.DecorationType.None)
        Me.NavigationTests.Dock = System.Windows.Forms.DockStyle.Left
        Me.NavigationTests.HeaderHeight = 35
        Me.NavigationTests.LayoutStyle = DPNavigationBar.NaviLayoutStyle.OneColumn
        Me.NavigationTests.Location = New System.Drawing.Point(0, 0)
        Me.NavigationTests.MinimizedButtonWidth = 30
        Me.NavigationTests.Name = "NavigationTests"
        Me.NavigationTests.ShowMinimizeButton = False
        Me.NavigationTests.ShowMoreOptionsButton = False
        Me.NavigationTests.Size = New System.Drawing.Size(196, 711)
        Me.NavigationTests.TabIndex = 13
        Me.NavigationTests.Text = "naviBar1"
        Me.NavigationTests.VisibleLargeButtons = 2
        '
        'NaviBandTests
        '
        Me.animator.SetDecoration(Me.NaviBandTests.ClientArea, DPFormLibraryNS.DecorationType.None)
        Me.NaviBandTests.ClientArea.Location = New System.Drawing.Point(0, 3)
        Me.NaviBandTests.ClientArea.Name = "ClientArea"
        Me.NaviBandTests.ClientArea.Size = New System.Drawing.Size(194, 566)
        Me.NaviBandTests.ClientArea.TabIndex = 0
        Me.animator.SetDecoration(Me.NaviBandTests, DPFormLibraryNS.DecorationType.None)
        Me.NaviBandTests.LargeImage = My.Resources.Resources.btnTstripData_Image
        Me.NaviBandTests.LayoutStyle = DPNavigationBar.NaviLayoutStyle.OneColumn
        Me.NaviBandTests.Location = New System.Drawing.Point(1, 35)
        Me.NaviBandTests.Name = "NaviBandTests"
        Me.NaviBandTests.Size = New System.Drawing.Size(194, 566)
        Me.NaviBandTests.SmallImage = My.Resources.Resources.btnTstripData_Image
        Me.NaviBandTests.TabIndex = 21
        Me.NaviBandTests.Text = "Tests"
        '
        'NaviBandData
        '
        Me.animator.SetDecoration(Me.NaviBandData.ClientArea, DPFormLibraryNS.DecorationType.None)
        Me.NaviBandData.ClientArea.Location = New System.Drawing.Point(0, 0)
        Me.NaviBandData.ClientArea.Name = "ClientArea"
        Me.NaviBandData.ClientArea.Size = New System.Drawing.Size(194, 566)
        Me.NaviBandData.ClientArea.TabIndex = 0
        Me.animator.SetDecoration(Me.NaviBandData, DPFormLibraryNS.DecorationType.None)
        Me.NaviBandData.LargeImage = My.Resources.Resources.btnTstripHeader_Image
        Me.NaviBandData.LayoutStyle = DPNavigationBar.NaviLayoutStyle.OneColumn
        Me.NaviBandData.Location = New System.Drawing.Point(1, 35)
        Me.NaviBandData.Name = "NaviBandData"
        Me.NaviBandData.Size = New System.Drawing.Size(194, 566)
        Me.NaviBandData.SmallImage = My.Resources.Resources.btnTstripHeader_Image
        Me.NaviBandData.TabIndex = 15
        Me.NaviBandData.Text = "Header"
        '
        'btnCBTanDelta
        '
        Me.btnCBTanDelta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnCBTanDelta, DPFormLibraryNS.DecorationType.None)
        Me.btnCBTanDelta.Image = CType(resources.GetObject("btnCBTanDelta.Image"), System.Drawing.Image)
        Me.btnCBTanDelta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCBTanDelta.Location = New System.Drawing.Point(12, 94)
        Me.btnCBTanDelta.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnCBTanDelta.Name = "btnCBTanDelta"
        Me.btnCBTanDelta.Size = New System.Drawing.Size(170, 35)
        Me.btnCBTanDelta.TabIndex = 7
        Me.btnCBTanDelta.Text = "Tangent δ"
        Me.btnCBTanDelta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCBTanDelta.UseVisualStyleBackColor = True
        '
        'btnManualMeasure
        '
        Me.btnManualMeasure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnManualMeasure, DPFormLibraryNS.DecorationType.None)
        Me.btnManualMeasure.Image = CType(resources.GetObject("btnManualMeasure.Image"), System.Drawing.Image)
        Me.btnManualMeasure.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnManualMeasure.Location = New System.Drawing.Point(12, 10)
        Me.btnManualMeasure.Name = "btnManualMeasure"
        Me.btnManualMeasure.Size = New System.Drawing.Size(170, 35)
        Me.btnManualMeasure.TabIndex = 0
        Me.btnManualMeasure.Text = "Manual Measure"
        Me.btnManualMeasure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnManualMeasure.UseVisualStyleBackColor = False
        '
        'btnCBResistance
        '
        Me.btnCBResistance.BackColor = System.Drawing.SystemColors.Control
        Me.btnCBResistance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnCBResistance, DPFormLibraryNS.DecorationType.None)
        Me.btnCBResistance.Image = CType(resources.GetObject("btnCBResistance.Image"), System.Drawing.Image)
        Me.btnCBResistance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCBResistance.Location = New System.Drawing.Point(12, 52)
        Me.btnCBResistance.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnCBResistance.Name = "btnCBResistance"
        Me.btnCBResistance.Size = New System.Drawing.Size(170, 35)
        Me.btnCBResistance.TabIndex = 1
        Me.btnCBResistance.Text = "Resistance μ Ω"
        Me.btnCBResistance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCBResistance.UseVisualStyleBackColor = False
        '
        'btnPTTanDelta
        '
        Me.btnPTTanDelta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTTanDelta, DPFormLibraryNS.DecorationType.None)
        Me.btnPTTanDelta.Image = CType(resources.GetObject("btnPTTanDelta.Image"), System.Drawing.Image)
        Me.btnPTTanDelta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTTanDelta.Location = New System.Drawing.Point(12, 304)
        Me.btnPTTanDelta.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTTanDelta.Name = "btnPTTanDelta"
        Me.btnPTTanDelta.Size = New System.Drawing.Size(170, 35)
        Me.btnPTTanDelta.TabIndex = 6
        Me.btnPTTanDelta.Text = "Tangent δ"
        Me.btnPTTanDelta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTTanDelta.UseVisualStyleBackColor = True
        '
        'btnPTWithStand
        '
        Me.btnPTWithStand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTWithStand, DPFormLibraryNS.DecorationType.None)
        Me.btnPTWithStand.Image = CType(resources.GetObject("btnPTWithStand.Image"), System.Drawing.Image)
        Me.btnPTWithStand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTWithStand.Location = New System.Drawing.Point(12, 178)
        Me.btnPTWithStand.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTWithStand.Name = "btnPTWithStand"
        Me.btnPTWithStand.Size = New System.Drawing.Size(170, 35)
        Me.btnPTWithStand.TabIndex = 7
        Me.btnPTWithStand.Text = "Voltage Withstand"
        Me.btnPTWithStand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTWithStand.UseVisualStyleBackColor = True
        '
        'btnPTWinding
        '
        Me.btnPTWinding.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTWinding, DPFormLibraryNS.DecorationType.None)
        Me.btnPTWinding.Image = CType(resources.GetObject("btnPTWinding.Image"), System.Drawing.Image)
        Me.btnPTWinding.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTWinding.Location = New System.Drawing.Point(12, 94)
        Me.btnPTWinding.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTWinding.Name = "btnPTWinding"
        Me.btnPTWinding.Size = New System.Drawing.Size(170, 35)
        Me.btnPTWinding.TabIndex = 5
        Me.btnPTWinding.Text = "Winding Resistance"
        Me.btnPTWinding.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTWinding.UseVisualStyleBackColor = True
        '
        'btnPTWindingAuto
        '
        Me.btnPTWindingAuto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTWindingAuto, DPFormLibraryNS.DecorationType.None)
        Me.btnPTWindingAuto.Image = CType(resources.GetObject("btnPTWindingAuto.Image"), System.Drawing.Image)
        Me.btnPTWindingAuto.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTWindingAuto.Location = New System.Drawing.Point(12, 136)
        Me.btnPTWindingAuto.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTWindingAuto.Name = "btnPTWindingAuto"
        Me.btnPTWindingAuto.Size = New System.Drawing.Size(170, 35)
        Me.btnPTWindingAuto.TabIndex = 4
        Me.btnPTWindingAuto.Text = "Winding Resistance Auto"
        Me.btnPTWindingAuto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTWindingAuto.UseVisualStyleBackColor = True
        '
        'btnPTShort
        '
        Me.btnPTShort.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTShort, DPFormLibraryNS.DecorationType.None)
        Me.btnPTShort.Image = CType(resources.GetObject("btnPTShort.Image"), System.Drawing.Image)
        Me.btnPTShort.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTShort.Location = New System.Drawing.Point(12, 220)
        Me.btnPTShort.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTShort.Name = "btnPTShort"
        Me.btnPTShort.Size = New System.Drawing.Size(170, 35)
        Me.btnPTShort.TabIndex = 3
        Me.btnPTShort.Text = "Short Circuits Impedance"
        Me.btnPTShort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTShort.UseVisualStyleBackColor = True
        '
        'btnPTRatio
        '
        Me.btnPTRatio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTRatio, DPFormLibraryNS.DecorationType.None)
        Me.btnPTRatio.Image = CType(resources.GetObject("btnPTRatio.Image"), System.Drawing.Image)
        Me.btnPTRatio.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTRatio.Location = New System.Drawing.Point(12, 52)
        Me.btnPTRatio.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTRatio.Name = "btnPTRatio"
        Me.btnPTRatio.Size = New System.Drawing.Size(170, 35)
        Me.btnPTRatio.TabIndex = 2
        Me.btnPTRatio.Text = "Ratio"
        Me.btnPTRatio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTRatio.UseVisualStyleBackColor = True
        '
        'btnPTNoLoadI
        '
        Me.btnPTNoLoadI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTNoLoadI, DPFormLibraryNS.DecorationType.None)
        Me.btnPTNoLoadI.Image = CType(resources.GetObject("btnPTNoLoadI.Image"), System.Drawing.Image)
        Me.btnPTNoLoadI.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTNoLoadI.Location = New System.Drawing.Point(12, 262)
        Me.btnPTNoLoadI.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTNoLoadI.Name = "btnPTNoLoadI"
        Me.btnPTNoLoadI.Size = New System.Drawing.Size(170, 35)
        Me.btnPTNoLoadI.TabIndex = 1
        Me.btnPTNoLoadI.Text = "No Load Current"
        Me.btnPTNoLoadI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTNoLoadI.UseVisualStyleBackColor = True
        '
        'btnPTVectorGroup
        '
        Me.btnPTVectorGroup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTVectorGroup, DPFormLibraryNS.DecorationType.None)
        Me.btnPTVectorGroup.Image = CType(resources.GetObject("btnPTVectorGroup.Image"), System.Drawing.Image)
        Me.btnPTVectorGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTVectorGroup.Location = New System.Drawing.Point(12, 346)
        Me.btnPTVectorGroup.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTVectorGroup.Name = "btnPTVectorGroup"
        Me.btnPTVectorGroup.Size = New System.Drawing.Size(170, 35)
        Me.btnPTVectorGroup.TabIndex = 1
        Me.btnPTVectorGroup.Text = "Vector Group"
        Me.btnPTVectorGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTVectorGroup.UseVisualStyleBackColor = True
        '
        'btnPTDemagnetizer
        '
        Me.btnPTDemagnetizer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTDemagnetizer, DPFormLibraryNS.DecorationType.None)
        Me.btnPTDemagnetizer.Image = CType(resources.GetObject("btnPTDemagnetizer.Image"), System.Drawing.Image)
        Me.btnPTDemagnetizer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTDemagnetizer.Location = New System.Drawing.Point(12, 388)
        Me.btnPTDemagnetizer.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTDemagnetizer.Name = "btnPTDemagnetizer"
        Me.btnPTDemagnetizer.Size = New System.Drawing.Size(170, 35)
        Me.btnPTDemagnetizer.TabIndex = 1
        Me.btnPTDemagnetizer.Text = "Demagnetizer"
        Me.btnPTDemagnetizer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTDemagnetizer.UseVisualStyleBackColor = True
        '
        'btnPTMagneticUnbalance
        '
        Me.btnPTMagneticUnbalance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPTMagneticUnbalance, DPFormLibraryNS.DecorationType.None)
        Me.btnPTMagneticUnbalance.Image = CType(resources.GetObject("btnPTMagneticUnbalance.Image"), System.Drawing.Image)
        Me.btnPTMagneticUnbalance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPTMagneticUnbalance.Location = New System.Drawing.Point(12, 432)
        Me.btnPTMagneticUnbalance.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPTMagneticUnbalance.Name = "btnPTMagneticUnbalance"
        Me.btnPTMagneticUnbalance.Size = New System.Drawing.Size(170, 35)
        Me.btnPTMagneticUnbalance.TabIndex = 1
        Me.btnPTMagneticUnbalance.Text = "Magnetic Unbalance"
        Me.btnPTMagneticUnbalance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPTMagneticUnbalance.UseVisualStyleBackColor = True
        '
        'btnTanDelta
        '
        Me.btnTanDelta.BackColor = System.Drawing.SystemColors.Control
        Me.btnTanDelta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnTanDelta, DPFormLibraryNS.DecorationType.None)
        Me.btnTanDelta.Image = CType(resources.GetObject("btnTanDelta.Image"), System.Drawing.Image)
        Me.btnTanDelta.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTanDelta.Location = New System.Drawing.Point(12, 431)
        Me.btnTanDelta.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnTanDelta.Name = "btnTanDelta"
        Me.btnTanDelta.Size = New System.Drawing.Size(170, 35)
        Me.btnTanDelta.TabIndex = 9
        Me.btnTanDelta.Text = "Tangent δ"
        Me.btnTanDelta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTanDelta.UseVisualStyleBackColor = False
        '
        'btnVTRRatio
        '
        Me.btnVTRRatio.BackColor = System.Drawing.SystemColors.Control
        Me.btnVTRRatio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnVTRRatio, DPFormLibraryNS.DecorationType.None)
        Me.btnVTRRatio.Image = CType(resources.GetObject("btnVTRRatio.Image"), System.Drawing.Image)
        Me.btnVTRRatio.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVTRRatio.Location = New System.Drawing.Point(12, 52)
        Me.btnVTRRatio.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnVTRRatio.Name = "btnVTRRatio"
        Me.btnVTRRatio.Size = New System.Drawing.Size(170, 35)
        Me.btnVTRRatio.TabIndex = 1
        Me.btnVTRRatio.Text = "Ratio"
        Me.btnVTRRatio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVTRRatio.UseVisualStyleBackColor = False
        '
        'btnVTRationElec
        '
        Me.btnVTRationElec.BackColor = System.Drawing.SystemColors.Control
        Me.btnVTRationElec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnVTRationElec, DPFormLibraryNS.DecorationType.None)
        Me.btnVTRationElec.Image = CType(resources.GetObject("btnVTRationElec.Image"), System.Drawing.Image)
        Me.btnVTRationElec.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVTRationElec.Location = New System.Drawing.Point(12, 94)
        Me.btnVTRationElec.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnVTRationElec.Name = "btnVTRationElec"
        Me.btnVTRationElec.Size = New System.Drawing.Size(170, 35)
        Me.btnVTRationElec.TabIndex = 1
        Me.btnVTRationElec.Text = "Ratio Electronics"
        Me.btnVTRationElec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVTRationElec.UseVisualStyleBackColor = False
        '
        'btnVTBurden
        '
        Me.btnVTBurden.BackColor = System.Drawing.SystemColors.Control
        Me.btnVTBurden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnVTBurden, DPFormLibraryNS.DecorationType.None)
        Me.btnVTBurden.Image = CType(resources.GetObject("btnVTBurden.Image"), System.Drawing.Image)
        Me.btnVTBurden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVTBurden.Location = New System.Drawing.Point(12, 136)
        Me.btnVTBurden.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnVTBurden.Name = "btnVTBurden"
        Me.btnVTBurden.Size = New System.Drawing.Size(170, 35)
        Me.btnVTBurden.TabIndex = 1
        Me.btnVTBurden.Text = "Burden"
        Me.btnVTBurden.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVTBurden.UseVisualStyleBackColor = False
        '
        'btnVTWithstand
        '
        Me.btnVTWithstand.BackColor = System.Drawing.SystemColors.Control
        Me.btnVTWithstand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnVTWithstand, DPFormLibraryNS.DecorationType.None)
        Me.btnVTWithstand.Image = CType(resources.GetObject("btnVTWithstand.Image"), System.Drawing.Image)
        Me.btnVTWithstand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVTWithstand.Location = New System.Drawing.Point(12, 177)
        Me.btnVTWithstand.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnVTWithstand.Name = "btnVTWithstand"
        Me.btnVTWithstand.Size = New System.Drawing.Size(170, 35)
        Me.btnVTWithstand.TabIndex = 1
        Me.btnVTWithstand.Text = "Voltage Withstand"
        Me.btnVTWithstand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVTWithstand.UseVisualStyleBackColor = False
        '
        'btnVTPolarity
        '
        Me.btnVTPolarity.BackColor = System.Drawing.SystemColors.Control
        Me.btnVTPolarity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnVTPolarity, DPFormLibraryNS.DecorationType.None)
        Me.btnVTPolarity.Image = CType(resources.GetObject("btnVTPolarity.Image"), System.Drawing.Image)
        Me.btnVTPolarity.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVTPolarity.Location = New System.Drawing.Point(12, 220)
        Me.btnVTPolarity.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnVTPolarity.Name = "btnVTPolarity"
        Me.btnVTPolarity.Size = New System.Drawing.Size(170, 35)
        Me.btnVTPolarity.TabIndex = 1
        Me.btnVTPolarity.Text = "Polarity Check"
        Me.btnVTPolarity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVTPolarity.UseVisualStyleBackColor = False
        '
        'btnRatioI
        '
        Me.btnRatioI.BackColor = System.Drawing.SystemColors.Control
        Me.btnRatioI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnRatioI, DPFormLibraryNS.DecorationType.None)
        Me.btnRatioI.Image = CType(resources.GetObject("btnRatioI.Image"), System.Drawing.Image)
        Me.btnRatioI.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRatioI.Location = New System.Drawing.Point(12, 52)
        Me.btnRatioI.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnRatioI.Name = "btnRatioI"
        Me.btnRatioI.Size = New System.Drawing.Size(170, 35)
        Me.btnRatioI.TabIndex = 1
        Me.btnRatioI.Text = "Ratio Polarity and        Burden"
        Me.btnRatioI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRatioI.UseVisualStyleBackColor = False
        '
        'btnRatioIEC9
        '
        Me.btnRatioIEC9.BackColor = System.Drawing.SystemColors.Control
        Me.btnRatioIEC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnRatioIEC9, DPFormLibraryNS.DecorationType.None)
        Me.btnRatioIEC9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRatioIEC9.Location = New System.Drawing.Point(12, 52)
        Me.btnRatioIEC9.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnRatioIEC9.Name = "btnRatioIEC9"
        Me.btnRatioIEC9.Size = New System.Drawing.Size(170, 35)
        Me.btnRatioIEC9.TabIndex = 1
        Me.btnRatioIEC9.Text = "Ratio Polarity IEC61850-9-2LE"
        Me.btnRatioIEC9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRatioIEC9.UseVisualStyleBackColor = False
        '
        'btnVTRatioIEC9
        '
        Me.btnVTRatioIEC9.BackColor = System.Drawing.SystemColors.Control
        Me.btnVTRatioIEC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnVTRatioIEC9, DPFormLibraryNS.DecorationType.None)
        Me.btnVTRatioIEC9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVTRatioIEC9.Location = New System.Drawing.Point(12, 52)
        Me.btnVTRatioIEC9.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnVTRatioIEC9.Name = "btnVTRatioIEC9"
        Me.btnVTRatioIEC9.Size = New System.Drawing.Size(170, 35)
        Me.btnVTRatioIEC9.TabIndex = 1
        Me.btnVTRatioIEC9.Text = "Ratio Polarity IEC61850-9-2LE"
        Me.btnVTRatioIEC9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVTRatioIEC9.UseVisualStyleBackColor = False
        '
        'btnBurden
        '
        Me.btnBurden.BackColor = System.Drawing.SystemColors.Control
        Me.btnBurden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnBurden, DPFormLibraryNS.DecorationType.None)
        Me.btnBurden.Image = CType(resources.GetObject("btnBurden.Image"), System.Drawing.Image)
        Me.btnBurden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBurden.Location = New System.Drawing.Point(12, 94)
        Me.btnBurden.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnBurden.Name = "btnBurden"
        Me.btnBurden.Size = New System.Drawing.Size(170, 35)
        Me.btnBurden.TabIndex = 2
        Me.btnBurden.Text = "Burden Secondary Side"
        Me.btnBurden.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBurden.UseVisualStyleBackColor = False
        '
        'btnExcitation
        '
        Me.btnExcitation.BackColor = System.Drawing.SystemColors.Control
        Me.btnExcitation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnExcitation, DPFormLibraryNS.DecorationType.None)
        Me.btnExcitation.Image = CType(resources.GetObject("btnExcitation.Image"), System.Drawing.Image)
        Me.btnExcitation.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExcitation.Location = New System.Drawing.Point(12, 136)
        Me.btnExcitation.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnExcitation.Name = "btnExcitation"
        Me.btnExcitation.Size = New System.Drawing.Size(170, 35)
        Me.btnExcitation.TabIndex = 3
        Me.btnExcitation.Text = "Excitation Curve"
        Me.btnExcitation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcitation.UseVisualStyleBackColor = False
        '
        'btnWinding
        '
        Me.btnWinding.BackColor = System.Drawing.SystemColors.Control
        Me.btnWinding.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnWinding, DPFormLibraryNS.DecorationType.None)
        Me.btnWinding.Image = CType(resources.GetObject("btnWinding.Image"), System.Drawing.Image)
        Me.btnWinding.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnWinding.Location = New System.Drawing.Point(12, 178)
        Me.btnWinding.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnWinding.Name = "btnWinding"
        Me.btnWinding.Size = New System.Drawing.Size(170, 35)
        Me.btnWinding.TabIndex = 4
        Me.btnWinding.Text = "Winding or Burden Resistance"
        Me.btnWinding.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWinding.UseVisualStyleBackColor = False
        '
        'btnWithstand
        '
        Me.btnWithstand.BackColor = System.Drawing.SystemColors.Control
        Me.btnWithstand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnWithstand, DPFormLibraryNS.DecorationType.None)
        Me.btnWithstand.Image = CType(resources.GetObject("btnWithstand.Image"), System.Drawing.Image)
        Me.btnWithstand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnWithstand.Location = New System.Drawing.Point(12, 220)
        Me.btnWithstand.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnWithstand.Name = "btnWithstand"
        Me.btnWithstand.Size = New System.Drawing.Size(170, 35)
        Me.btnWithstand.TabIndex = 5
        Me.btnWithstand.Text = "Voltage Withstand"
        Me.btnWithstand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWithstand.UseVisualStyleBackColor = False
        '
        'btnPolarity
        '
        Me.btnPolarity.BackColor = System.Drawing.SystemColors.Control
        Me.btnPolarity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnPolarity, DPFormLibraryNS.DecorationType.None)
        Me.btnPolarity.Image = CType(resources.GetObject("btnPolarity.Image"), System.Drawing.Image)
        Me.btnPolarity.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPolarity.Location = New System.Drawing.Point(12, 262)
        Me.btnPolarity.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnPolarity.Name = "btnPolarity"
        Me.btnPolarity.Size = New System.Drawing.Size(170, 35)
        Me.btnPolarity.TabIndex = 6
        Me.btnPolarity.Text = "Polarity Check"
        Me.btnPolarity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPolarity.UseVisualStyleBackColor = False
        '
        'btnRatioV
        '
        Me.btnRatioV.BackColor = System.Drawing.SystemColors.Control
        Me.btnRatioV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnRatioV, DPFormLibraryNS.DecorationType.None)
        Me.btnRatioV.Image = CType(resources.GetObject("btnRatioV.Image"), System.Drawing.Image)
        Me.btnRatioV.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRatioV.Location = New System.Drawing.Point(12, 304)
        Me.btnRatioV.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnRatioV.Name = "btnRatioV"
        Me.btnRatioV.Size = New System.Drawing.Size(170, 35)
        Me.btnRatioV.TabIndex = 7
        Me.btnRatioV.Text = "Ratio Polarity Voltage        Mode"
        Me.btnRatioV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRatioV.UseVisualStyleBackColor = False
        '
        'btnRogowski
        '
        Me.btnRogowski.BackColor = System.Drawing.SystemColors.Control
        Me.btnRogowski.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnRogowski, DPFormLibraryNS.DecorationType.None)
        Me.btnRogowski.Image = CType(resources.GetObject("btnRogowski.Image"), System.Drawing.Image)
        Me.btnRogowski.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRogowski.Location = New System.Drawing.Point(12, 388)
        Me.btnRogowski.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnRogowski.Name = "btnRogowski"
        Me.btnRogowski.Size = New System.Drawing.Size(170, 35)
        Me.btnRogowski.TabIndex = 8
        Me.btnRogowski.Text = "Rogowski (Ratio)"
        Me.btnRogowski.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRogowski.UseVisualStyleBackColor = False
        '
        'btnLowPower
        '
        Me.btnLowPower.BackColor = System.Drawing.SystemColors.Control
        Me.btnLowPower.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnLowPower, DPFormLibraryNS.DecorationType.None)
        Me.btnLowPower.Image = CType(resources.GetObject("btnLowPower.Image"), System.Drawing.Image)
        Me.btnLowPower.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLowPower.Location = New System.Drawing.Point(12, 346)
        Me.btnLowPower.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnLowPower.Name = "btnLowPower"
        Me.btnLowPower.Size = New System.Drawing.Size(170, 35)
        Me.btnLowPower.TabIndex = 8
        Me.btnLowPower.Text = "Low Power (Ratio)"
        Me.btnLowPower.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLowPower.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.LightGray
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.animator.SetDecoration(Me.SplitContainer1, DPFormLibraryNS.DecorationType.None)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SplitContainer1.Location = New System.Drawing.Point(196, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PnlTestType)
        Me.animator.SetDecoration(Me.SplitContainer1.Panel1, DPFormLibraryNS.DecorationType.None)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblHeader)
        Me.animator.SetDecoration(Me.SplitContainer1.Panel2, DPFormLibraryNS.DecorationType.None)
        Me.SplitContainer1.Size = New System.Drawing.Size(1154, 711)
        Me.SplitContainer1.SplitterDistance = 735
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 16
        Me.SplitContainer1.TabStop = False
        '
        'PnlTestType
        '
        Me.PnlTestType.AutoScroll = True
        Me.PnlTestType.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PnlTestType.BackColor = System.Drawing.Color.White
        Me.animator.SetDecoration(Me.PnlTestType, DPFormLibraryNS.DecorationType.None)
        Me.PnlTestType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTestType.Location = New System.Drawing.Point(0, 0)
        Me.PnlTestType.Name = "PnlTestType"
        Me.PnlTestType.Size = New System.Drawing.Size(731, 707)
        Me.PnlTestType.TabIndex = 18
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.griTestPlan)
        Me.animator.SetDecoration(Me.Panel1, DPFormLibraryNS.DecorationType.None)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(410, 683)
        Me.Panel1.TabIndex = 53
        '
        'griTestPlan
        '
        Me.griTestPlan.AllowUserToAddRows = False
        Me.griTestPlan.AllowUserToDeleteRows = False
        Me.griTestPlan.AllowUserToResizeColumns = False
        Me.griTestPlan.AllowUserToResizeRows = False
        Me.griTestPlan.BackgroundColor = System.Drawing.Color.White
        Me.griTestPlan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.griTestPlan.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.griTestPlan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griTestPlan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colType, Me.colTaps, Me.colTapsName, Me.colExecuted, Me.colPassFail})
        Me.griTestPlan.ContextMenuStrip = Me.ctxMenuStripTestPlan
        Me.animator.SetDecoration(Me.griTestPlan, DPFormLibraryNS.DecorationType.None)
        Me.griTestPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griTestPlan.Location = New System.Drawing.Point(0, 0)
        Me.griTestPlan.Name = "griTestPlan"
        Me.griTestPlan.ReadOnly = True
        Me.griTestPlan.RowHeadersVisible = False
        Me.griTestPlan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.griTestPlan.Size = New System.Drawing.Size(410, 683)
        Me.griTestPlan.TabIndex = 53
        '
        'colId
        '
        Me.colId.HeaderText = "ID"
        Me.colId.Name = "colId"
        Me.colId.ReadOnly = True
        Me.colId.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colId.Visible = False
        '
        'colType
        '
        Me.colType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colType.DefaultCellStyle = DataGridViewCellStyle2
        Me.colType.FillWeight = 40.0!
        Me.colType.HeaderText = "Test type"
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colTaps
        '
        Me.colTaps.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTaps.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTaps.FillWeight = 20.0!
        Me.colTaps.HeaderText = "Tap #"
        Me.colTaps.Name = "colTaps"
        Me.colTaps.ReadOnly = True
        Me.colTaps.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTaps.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTaps.Visible = False
        '
        'colTapsName
        '
        Me.colTapsName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTapsName.FillWeight = 20.0!
        Me.colTapsName.HeaderText = "Tap"
        Me.colTapsName.Name = "colTapsName"
        Me.colTapsName.ReadOnly = True
        Me.colTapsName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colExecuted
        '
        Me.colExecuted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colExecuted.FillWeight = 20.0!
        Me.colExecuted.HeaderText = "Exe"
        Me.colExecuted.Name = "colExecuted"
        Me.colExecuted.ReadOnly = True
        Me.colExecuted.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colPassFail
        '
        Me.colPassFail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colPassFail.FillWeight = 20.0!
        Me.colPassFail.HeaderText = "Pass/Fail"
        Me.colPassFail.Name = "colPassFail"
        Me.colPassFail.ReadOnly = True
        Me.colPassFail.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ctxMenuStripTestPlan
        '
        Me.animator.SetDecoration(Me.ctxMenuStripTestPlan, DPFormLibraryNS.DecorationType.None)
        Me.ctxMenuStripTestPlan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDeleteStep, Me.ToolStripMenuItemClear})
        Me.ctxMenuStripTestPlan.Name = "ContextMenuStripTestPlan"
        Me.ctxMenuStripTestPlan.Size = New System.Drawing.Size(153, 48)
        '
        'ToolStripMenuItemDeleteStep
        '
        Me.ToolStripMenuItemDeleteStep.Name = "ToolStripMenuItemDeleteStep"
        Me.ToolStripMenuItemDeleteStep.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItemDeleteStep.Text = "Delete Step"
        '
        'ToolStripMenuItemClear
        '
        Me.ToolStripMenuItemClear.Name = "ToolStripMenuItemClear"
        Me.ToolStripMenuItemClear.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItemClear.Text = "Delete all steps"
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.MediumBlue
        Me.lblHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.animator.SetDecoration(Me.lblHeader, DPFormLibraryNS.DecorationType.None)
        Me.lblHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHeader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(0, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(410, 24)
        Me.lblHeader.TabIndex = 51
        Me.lblHeader.Text = "Test plan"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'animator
        '
        Me.animator.AnimationType = DPFormLibraryNS.AnimationType.Transparent
        Me.animator.Cursor = Nothing
        Animation1.AnimateOnlyDifferences = True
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
        Animation1.TimeCoeff = 0!
        Animation1.TransparencyCoeff = 1.0!
        Me.animator.DefaultAnimation = Animation1
        Me.animator.MaxAnimationTime = 250
        '
        'btnTanDeltaVT
        '
        Me.btnTanDeltaVT.BackColor = System.Drawing.SystemColors.Control
        Me.btnTanDeltaVT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnTanDeltaVT, DPFormLibraryNS.DecorationType.None)
        Me.btnTanDeltaVT.Image = CType(resources.GetObject("btnTanDeltaVT.Image"), System.Drawing.Image)
        Me.btnTanDeltaVT.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTanDeltaVT.Location = New System.Drawing.Point(12, 262)
        Me.btnTanDeltaVT.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnTanDeltaVT.Name = "btnTanDeltaVT"
        Me.btnTanDeltaVT.Size = New System.Drawing.Size(170, 35)
        Me.btnTanDeltaVT.TabIndex = 10
        Me.btnTanDeltaVT.Text = "Tangent δ"
        Me.btnTanDeltaVT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTanDeltaVT.UseVisualStyleBackColor = False
        '
        'btnGGEarthResistance
        '
        Me.btnGGEarthResistance.BackColor = System.Drawing.SystemColors.Control
        Me.btnGGEarthResistance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnGGEarthResistance, DPFormLibraryNS.DecorationType.None)
        Me.btnGGEarthResistance.Image = CType(resources.GetObject("btnGGEarthResistance.Image"), System.Drawing.Image)
        Me.btnGGEarthResistance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGGEarthResistance.Location = New System.Drawing.Point(12, 94)
        Me.btnGGEarthResistance.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnGGEarthResistance.Name = "btnGGEarthResistance"
        Me.btnGGEarthResistance.Size = New System.Drawing.Size(170, 35)
        Me.btnGGEarthResistance.TabIndex = 10
        Me.btnGGEarthResistance.Text = "Earth Resitance"
        Me.btnGGEarthResistance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGGEarthResistance.UseVisualStyleBackColor = False
        '
        'btnGGSoilResistivity
        '
        Me.btnGGSoilResistivity.BackColor = System.Drawing.SystemColors.Control
        Me.btnGGSoilResistivity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnGGSoilResistivity, DPFormLibraryNS.DecorationType.None)
        Me.btnGGSoilResistivity.Image = CType(resources.GetObject("btnGGSoilResistivity.Image"), System.Drawing.Image)
        Me.btnGGSoilResistivity.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGGSoilResistivity.Location = New System.Drawing.Point(12, 136)
        Me.btnGGSoilResistivity.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnGGSoilResistivity.Name = "btnGGSoilResistivity"
        Me.btnGGSoilResistivity.Size = New System.Drawing.Size(170, 35)
        Me.btnGGSoilResistivity.TabIndex = 10
        Me.btnGGSoilResistivity.Text = "Soil Resistivity"
        Me.btnGGSoilResistivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGGSoilResistivity.UseVisualStyleBackColor = False
        '
        'btnGGStepAndTouch
        '
        Me.btnGGStepAndTouch.BackColor = System.Drawing.SystemColors.Control
        Me.btnGGStepAndTouch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnGGStepAndTouch, DPFormLibraryNS.DecorationType.None)
        Me.btnGGStepAndTouch.Image = CType(resources.GetObject("btnGGStepAndTouch.Image"), System.Drawing.Image)
        Me.btnGGStepAndTouch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGGStepAndTouch.Location = New System.Drawing.Point(12, 178)
        Me.btnGGStepAndTouch.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnGGStepAndTouch.Name = "btnGGStepAndTouch"
        Me.btnGGStepAndTouch.Size = New System.Drawing.Size(170, 35)
        Me.btnGGStepAndTouch.TabIndex = 10
        Me.btnGGStepAndTouch.Text = "Step and Touch"
        Me.btnGGStepAndTouch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGGStepAndTouch.UseVisualStyleBackColor = False
        '
        'btnGGResistance
        '
        Me.btnGGResistance.BackColor = System.Drawing.SystemColors.Control
        Me.btnGGResistance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.animator.SetDecoration(Me.btnGGResistance, DPFormLibraryNS.DecorationType.None)
        Me.btnGGResistance.Image = CType(resources.GetObject("btnGGResistance.Image"), System.Drawing.Image)
        Me.btnGGResistance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGGResistance.Location = New System.Drawing.Point(12, 52)
        Me.btnGGResistance.Margin = New System.Windows.Forms.Padding(37, 3, 3, 3)
        Me.btnGGResistance.Name = "btnGGResistance"
        Me.btnGGResistance.Size = New System.Drawing.Size(170, 35)
        Me.btnGGResistance.TabIndex = 10
        Me.btnGGResistance.Text = "Resistance μ Ω"
        Me.btnGGResistance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGGResistance.UseVisualStyleBackColor = False
        '
        'FrmResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 711)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.NavigationTests)
        Me.Controls.Add(Me.PnlTestplan)
        Me.animator.SetDecoration(Me, DPFormLibraryNS.DecorationType.None)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmResult"
        Me.Text = " My result"
        Me.PnlTestplan.ResumeLayout(False)
        CType(Me.NavigationTests, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationTests.ResumeLayout(False)
        Me.NaviBandTests.ResumeLayout(False)
        Me.NaviBandData.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.griTestPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuStripTestPlan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
