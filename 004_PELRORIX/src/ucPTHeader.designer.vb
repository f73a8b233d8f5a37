Partial Class ucPTHeader
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tcPTHeader = New DPFormLibraryNS.TabControlEx()
        Me.tbpgDescription = New System.Windows.Forms.TabPage()
        Me.tbpgNominals = New System.Windows.Forms.TabPage()
        Me.tbpgTolerances = New System.Windows.Forms.TabPage()
        Me.lblSubstation = New System.Windows.Forms.Label()
        Me.txtSubstation = New System.Windows.Forms.TextBox()
        Me.lblFeeder = New System.Windows.Forms.Label()
        Me.txtFeeder = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.txtOperator = New System.Windows.Forms.TextBox()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.txtManufacturer = New System.Windows.Forms.TextBox()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.tcNominals = New DPFormLibraryNS.TabControlEx()
        Me.tbpgWindings = New System.Windows.Forms.TabPage()
        Me.tbpgBushings = New System.Windows.Forms.TabPage()
        Me.tbpgOLTC = New System.Windows.Forms.TabPage()
        Me.tbpgDETC = New System.Windows.Forms.TabPage()
        Me.tbpgOIL = New System.Windows.Forms.TabPage()
        Me.gboPhases = New System.Windows.Forms.GroupBox()
        Me.lblPhases = New System.Windows.Forms.Label()
        Me.cmbPTPhases = New DPFormLibraryNS.FlatComboBox()
        Me.cmbPTWindings = New DPFormLibraryNS.FlatComboBox()
        Me.cmbPTOnePhase = New DPFormLibraryNS.FlatComboBox()
        Me.gboRatings = New System.Windows.Forms.GroupBox()
        Me.lblNominalPower = New System.Windows.Forms.Label()
        Me.txtNominalPower = New Ext_Controls.Ext_Textbox()
        Me.lblPTConfVectorGroup = New System.Windows.Forms.Label()
        Me.lblPrimaryVoltage = New System.Windows.Forms.Label()
        Me.txtPrimaryVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbGroupPrimary = New DPFormLibraryNS.FlatComboBox()
        Me.lblSecondaryVoltage = New System.Windows.Forms.Label()
        Me.txtSecondaryVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbGroupSecondary = New DPFormLibraryNS.FlatComboBox()
        Me.cmbGroupNumberSecondary = New DPFormLibraryNS.FlatComboBox()
        Me.lblTertiaryVoltage = New System.Windows.Forms.Label()
        Me.txtTertiaryVoltage = New Ext_Controls.Ext_Textbox()
        Me.cmbGroupTertiary = New DPFormLibraryNS.FlatComboBox()
        Me.cmbGroupNumberTertiary = New DPFormLibraryNS.FlatComboBox()
        Me.PnlPTConfiguration = New System.Windows.Forms.Panel()
        Me.lblPTConfZeroSeq = New System.Windows.Forms.Label()
        Me.txtZeroSeqPrim = New Ext_Controls.Ext_Textbox()
        Me.txtZeroSeqSec = New Ext_Controls.Ext_Textbox()
        Me.txtZeroSeqTer = New Ext_Controls.Ext_Textbox()
        Me.gboTanDelta = New System.Windows.Forms.GroupBox()
        Me.lblTDCn = New System.Windows.Forms.Label()
        Me.lblTDTdn = New System.Windows.Forms.Label()
        Me.lblCnHvLv = New System.Windows.Forms.Label()
        Me.txtCnHvLv = New Ext_Controls.Ext_Textbox()
        Me.txtTDnHvLv = New Ext_Controls.Ext_Textbox()
        Me.lblCnLvT = New System.Windows.Forms.Label()
        Me.txtCnLvT = New Ext_Controls.Ext_Textbox()
        Me.txtTDnLvT = New Ext_Controls.Ext_Textbox()
        Me.lblCnHvT = New System.Windows.Forms.Label()
        Me.txtCnHvT = New Ext_Controls.Ext_Textbox()
        Me.txtTDnHvT = New Ext_Controls.Ext_Textbox()
        Me.lblCnHvGnd = New System.Windows.Forms.Label()
        Me.txtCnHvGnd = New Ext_Controls.Ext_Textbox()
        Me.txtTDnHvGnd = New Ext_Controls.Ext_Textbox()
        Me.lblCnLvGnd = New System.Windows.Forms.Label()
        Me.txtCnLvGnd = New Ext_Controls.Ext_Textbox()
        Me.txtTDnLvGnd = New Ext_Controls.Ext_Textbox()
        Me.lblCnTGnd = New System.Windows.Forms.Label()
        Me.txtCnTGnd = New Ext_Controls.Ext_Textbox()
        Me.txtTDnTGnd = New Ext_Controls.Ext_Textbox()
        Me.gboLeakageReact = New System.Windows.Forms.GroupBox()
        Me.lblLkReac3PhEq = New System.Windows.Forms.Label()
        Me.lblZpu3ph = New System.Windows.Forms.Label()
        Me.txtZpu3ph = New Ext_Controls.Ext_Textbox()
        Me.lblWLoss3ph = New System.Windows.Forms.Label()
        Me.txtWLoss3ph = New Ext_Controls.Ext_Textbox()
        Me.lblLkReacPerPhEq = New System.Windows.Forms.Label()
        Me.lblZpu1ph = New System.Windows.Forms.Label()
        Me.txtZpu1ph = New Ext_Controls.Ext_Textbox()
        Me.lblWLoss1ph = New System.Windows.Forms.Label()
        Me.txtWLoss1ph = New Ext_Controls.Ext_Textbox()
        Me.gboBushings = New System.Windows.Forms.GroupBox()
        Me.lblBushingsSN = New System.Windows.Forms.Label()
        Me.lblBushingsC1n = New System.Windows.Forms.Label()
        Me.lblBushingsTd1n = New System.Windows.Forms.Label()
        Me.lblBushingsC2n = New System.Windows.Forms.Label()
        Me.lblBushingsTd2n = New System.Windows.Forms.Label()
        Me.lblBush_0 = New System.Windows.Forms.Label()
        Me.txtBushSN_0 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_0 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_0 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_0 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_0 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_1 = New System.Windows.Forms.Label()
        Me.txtBushSN_1 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_1 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_1 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_1 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_1 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_2 = New System.Windows.Forms.Label()
        Me.txtBushSN_2 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_2 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_2 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_2 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_2 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_3 = New System.Windows.Forms.Label()
        Me.txtBushSN_3 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_3 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_3 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_3 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_3 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_4 = New System.Windows.Forms.Label()
        Me.txtBushSN_4 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_4 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_4 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_4 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_4 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_5 = New System.Windows.Forms.Label()
        Me.txtBushSN_5 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_5 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_5 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_5 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_5 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_6 = New System.Windows.Forms.Label()
        Me.txtBushSN_6 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_6 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_6 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_6 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_6 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_7 = New System.Windows.Forms.Label()
        Me.txtBushSN_7 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_7 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_7 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_7 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_7 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_8 = New System.Windows.Forms.Label()
        Me.txtBushSN_8 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_8 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_8 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_8 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_8 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_9 = New System.Windows.Forms.Label()
        Me.txtBushSN_9 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_9 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_9 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_9 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_9 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_10 = New System.Windows.Forms.Label()
        Me.txtBushSN_10 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_10 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_10 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_10 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_10 = New Ext_Controls.Ext_Textbox()
        Me.lblBush_11 = New System.Windows.Forms.Label()
        Me.txtBushSN_11 = New System.Windows.Forms.TextBox()
        Me.txtBushC1n_11 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd1n_11 = New Ext_Controls.Ext_Textbox()
        Me.txtBushC2n_11 = New Ext_Controls.Ext_Textbox()
        Me.txtBushTd2n_11 = New Ext_Controls.Ext_Textbox()
        Me.gboOLTC = New System.Windows.Forms.GroupBox()
        Me.chkOLTCPresent = New System.Windows.Forms.CheckBox()
        Me.pnlOLTC = New System.Windows.Forms.Panel()
        Me.lblOLTCSN = New System.Windows.Forms.Label()
        Me.txtOLTCSN = New System.Windows.Forms.TextBox()
        Me.lblOLTCManufacturer = New System.Windows.Forms.Label()
        Me.txtOLTCManufacturer = New System.Windows.Forms.TextBox()
        Me.lblOLTCModel = New System.Windows.Forms.Label()
        Me.txtOLTCModel = New System.Windows.Forms.TextBox()
        Me.lblOLTCSwitchTime = New System.Windows.Forms.Label()
        Me.txtOLTCSwitchTime = New Ext_Controls.Ext_Textbox()
        Me.pnlOptOLTC = New System.Windows.Forms.Panel()
        Me.rdOptOLTCHV = New System.Windows.Forms.RadioButton()
        Me.rdOptOLTCLV = New System.Windows.Forms.RadioButton()
        Me.ctxMenuTapsOLTC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTapsAppendOLTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTapsDeleteOLTC = New System.Windows.Forms.ToolStripMenuItem()
        Me.griOLTCTaps = New System.Windows.Forms.DataGridView()
        Me.colOLTCNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOLTCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOLTCVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOLTCRWindPresent = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colOLTCRWind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gboDETC = New System.Windows.Forms.GroupBox()
        Me.chkDETCPresent = New System.Windows.Forms.CheckBox()
        Me.pnlDETC = New System.Windows.Forms.Panel()
        Me.lblDETCSN = New System.Windows.Forms.Label()
        Me.txtDETCSN = New System.Windows.Forms.TextBox()
        Me.lblDETCManufacturer = New System.Windows.Forms.Label()
        Me.txtDETCManufacturer = New System.Windows.Forms.TextBox()
        Me.lblDETCModel = New System.Windows.Forms.Label()
        Me.txtDETCModel = New System.Windows.Forms.TextBox()
        Me.lblDETCSwitchTime = New System.Windows.Forms.Label()
        Me.txtDETCSwitchTime = New Ext_Controls.Ext_Textbox()
        Me.pnlOptDETC = New System.Windows.Forms.Panel()
        Me.rdOptDETCHV = New System.Windows.Forms.RadioButton()
        Me.rdOptDETCLV = New System.Windows.Forms.RadioButton()
        Me.ctxMenuTapsDETC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuTapsAppendDETC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTapsDeleteDETC = New System.Windows.Forms.ToolStripMenuItem()
        Me.griDETCTaps = New System.Windows.Forms.DataGridView()
        Me.colDETCNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDETCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDETCVoltage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDETCRWindPresent = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDETCRWind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gboOil = New System.Windows.Forms.GroupBox()
        Me.lblOilType = New System.Windows.Forms.Label()
        Me.txtOilType = New System.Windows.Forms.TextBox()
        Me.lblOilBDV = New System.Windows.Forms.Label()
        Me.txtOilBDV = New System.Windows.Forms.TextBox()
        Me.lblOilCn = New System.Windows.Forms.Label()
        Me.txtOilCn = New Ext_Controls.Ext_Textbox()
        Me.lblOilTdn = New System.Windows.Forms.Label()
        Me.txtOilTdn = New Ext_Controls.Ext_Textbox()
        Me.chkTolAllTolerances = New System.Windows.Forms.CheckBox()
        Me.PnlAllTolerances = New System.Windows.Forms.Panel()
        Me.chkTolRatio = New System.Windows.Forms.CheckBox()
        Me.lblTolRatio = New System.Windows.Forms.Label()
        Me.txtTolRatio = New Ext_Controls.Ext_Textbox()
        Me.chkTolResistance = New System.Windows.Forms.CheckBox()
        Me.lblTolResistance = New System.Windows.Forms.Label()
        Me.txtTolResistance = New Ext_Controls.Ext_Textbox()
        Me.PnlTolerancesTd = New System.Windows.Forms.Panel()
        Me.chkTolCapacitance = New System.Windows.Forms.CheckBox()
        Me.lblTolCapacitance = New System.Windows.Forms.Label()
        Me.txtTolCapacitance = New Ext_Controls.Ext_Textbox()
        Me.chkTolDF = New System.Windows.Forms.CheckBox()
        Me.lblTolDF = New System.Windows.Forms.Label()
        Me.txtTolDF = New Ext_Controls.Ext_Textbox()
        Me.tcPTHeader.SuspendLayout()
        Me.tbpgDescription.SuspendLayout()
        Me.tbpgNominals.SuspendLayout()
        Me.tbpgTolerances.SuspendLayout()
        Me.tcNominals.SuspendLayout()
        Me.tbpgWindings.SuspendLayout()
        Me.tbpgBushings.SuspendLayout()
        Me.tbpgOLTC.SuspendLayout()
        Me.tbpgDETC.SuspendLayout()
        Me.tbpgOIL.SuspendLayout()
        Me.gboPhases.SuspendLayout()
        Me.gboRatings.SuspendLayout()
        Me.PnlPTConfiguration.SuspendLayout()
        Me.gboTanDelta.SuspendLayout()
        Me.gboLeakageReact.SuspendLayout()
        Me.gboBushings.SuspendLayout()
        Me.gboOLTC.SuspendLayout()
        Me.pnlOLTC.SuspendLayout()
        Me.pnlOptOLTC.SuspendLayout()
        Me.gboDETC.SuspendLayout()
        Me.pnlDETC.SuspendLayout()
        Me.pnlOptDETC.SuspendLayout()
        Me.gboOil.SuspendLayout()
        Me.PnlAllTolerances.SuspendLayout()
        Me.PnlTolerancesTd.SuspendLayout()
        Me.ctxMenuTapsOLTC.SuspendLayout()
        CType(Me.griOLTCTaps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenuTapsDETC.SuspendLayout()
        CType(Me.griDETCTaps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'tcPTHeader
        Me.tcPTHeader.Controls.Add(Me.tbpgDescription)
        Me.tcPTHeader.Controls.Add(Me.tbpgNominals)
        Me.tcPTHeader.Controls.Add(Me.tbpgTolerances)
        Me.tcPTHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcPTHeader.Location = New System.Drawing.Point(9, 9)
        Me.tcPTHeader.Name = "tcPTHeader"
        Me.tcPTHeader.Size = New System.Drawing.Size(851, 551)
        Me.tcPTHeader.SelectedIndex = 0
        'tbpgDescription
        Me.tbpgDescription.Controls.Add(Me.lblSubstation)
        Me.tbpgDescription.Controls.Add(Me.txtSubstation)
        Me.tbpgDescription.Controls.Add(Me.lblFeeder)
        Me.tbpgDescription.Controls.Add(Me.txtFeeder)
        Me.tbpgDescription.Controls.Add(Me.lblLocation)
        Me.tbpgDescription.Controls.Add(Me.txtLocation)
        Me.tbpgDescription.Controls.Add(Me.lblOperator)
        Me.tbpgDescription.Controls.Add(Me.txtOperator)
        Me.tbpgDescription.Controls.Add(Me.lblManufacturer)
        Me.tbpgDescription.Controls.Add(Me.txtManufacturer)
        Me.tbpgDescription.Controls.Add(Me.lblModel)
        Me.tbpgDescription.Controls.Add(Me.txtModel)
        Me.tbpgDescription.Controls.Add(Me.lblSerialNumber)
        Me.tbpgDescription.Controls.Add(Me.txtSerialNumber)
        Me.tbpgDescription.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgDescription.Location = New System.Drawing.Point(4, 23)
        Me.tbpgDescription.Name = "tbpgDescription"
        Me.tbpgDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgDescription.Text = "Description"
        'tbpgNominals
        Me.tbpgNominals.Controls.Add(Me.tcNominals)
        Me.tbpgNominals.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgNominals.Location = New System.Drawing.Point(4, 23)
        Me.tbpgNominals.Name = "tbpgNominals"
        Me.tbpgNominals.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgNominals.Text = "Nominals"
        'tbpgTolerances
        Me.tbpgTolerances.Controls.Add(Me.chkTolAllTolerances)
        Me.tbpgTolerances.Controls.Add(Me.PnlAllTolerances)
        Me.tbpgTolerances.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgTolerances.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTolerances.Name = "tbpgTolerances"
        Me.tbpgTolerances.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTolerances.Text = "Tolerances"
        'lblSubstation
        Me.lblSubstation.AutoSize = True
        Me.lblSubstation.Location = New System.Drawing.Point(20, 30)
        Me.lblSubstation.Name = "lblSubstation"
        Me.lblSubstation.Text = "Substation"
        'txtSubstation
        Me.txtSubstation.Location = New System.Drawing.Point(130, 27)
        Me.txtSubstation.Name = "txtSubstation"
        Me.txtSubstation.Size = New System.Drawing.Size(200, 22)
        'lblFeeder
        Me.lblFeeder.AutoSize = True
        Me.lblFeeder.Location = New System.Drawing.Point(20, 64)
        Me.lblFeeder.Name = "lblFeeder"
        Me.lblFeeder.Text = "Feeder"
        'txtFeeder
        Me.txtFeeder.Location = New System.Drawing.Point(130, 61)
        Me.txtFeeder.Name = "txtFeeder"
        Me.txtFeeder.Size = New System.Drawing.Size(200, 22)
        'lblLocation
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(20, 98)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Text = "Location"
        'txtLocation
        Me.txtLocation.Location = New System.Drawing.Point(130, 95)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(200, 22)
        'lblOperator
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Location = New System.Drawing.Point(20, 132)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Text = "Operator"
        'txtOperator
        Me.txtOperator.Location = New System.Drawing.Point(130, 129)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(200, 22)
        'lblManufacturer
        Me.lblManufacturer.AutoSize = True
        Me.lblManufacturer.Location = New System.Drawing.Point(370, 30)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Text = "Manufacturer"
        'txtManufacturer
        Me.txtManufacturer.Location = New System.Drawing.Point(480, 27)
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.Size = New System.Drawing.Size(200, 22)
        'lblModel
        Me.lblModel.AutoSize = True
        Me.lblModel.Location = New System.Drawing.Point(370, 64)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Text = "Model"
        'txtModel
        Me.txtModel.Location = New System.Drawing.Point(480, 61)
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(200, 22)
        'lblSerialNumber
        Me.lblSerialNumber.AutoSize = True
        Me.lblSerialNumber.Location = New System.Drawing.Point(370, 98)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Text = "Serial number"
        'txtSerialNumber
        Me.txtSerialNumber.Location = New System.Drawing.Point(480, 95)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(200, 22)
        'tcNominals
        Me.tcNominals.Controls.Add(Me.tbpgWindings)
        Me.tcNominals.Controls.Add(Me.tbpgBushings)
        Me.tcNominals.Controls.Add(Me.tbpgOLTC)
        Me.tcNominals.Controls.Add(Me.tbpgDETC)
        Me.tcNominals.Controls.Add(Me.tbpgOIL)
        Me.tcNominals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcNominals.Location = New System.Drawing.Point(3, 3)
        Me.tcNominals.Name = "tcNominals"
        Me.tcNominals.Size = New System.Drawing.Size(837, 518)
        Me.tcNominals.SelectedIndex = 0
        'tbpgWindings
        Me.tbpgWindings.Controls.Add(Me.gboPhases)
        Me.tbpgWindings.Controls.Add(Me.gboRatings)
        Me.tbpgWindings.Controls.Add(Me.gboTanDelta)
        Me.tbpgWindings.Controls.Add(Me.gboLeakageReact)
        Me.tbpgWindings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgWindings.Location = New System.Drawing.Point(4, 23)
        Me.tbpgWindings.Name = "tbpgWindings"
        Me.tbpgWindings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgWindings.Text = "Windings"
        Me.tbpgWindings.AutoScroll = True
        'tbpgBushings
        Me.tbpgBushings.Controls.Add(Me.gboBushings)
        Me.tbpgBushings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgBushings.Location = New System.Drawing.Point(4, 23)
        Me.tbpgBushings.Name = "tbpgBushings"
        Me.tbpgBushings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgBushings.Text = "Bushings"
        'tbpgOLTC
        Me.tbpgOLTC.Controls.Add(Me.gboOLTC)
        Me.tbpgOLTC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgOLTC.Location = New System.Drawing.Point(4, 23)
        Me.tbpgOLTC.Name = "tbpgOLTC"
        Me.tbpgOLTC.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgOLTC.Text = "OLTC"
        'tbpgDETC
        Me.tbpgDETC.Controls.Add(Me.gboDETC)
        Me.tbpgDETC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgDETC.Location = New System.Drawing.Point(4, 23)
        Me.tbpgDETC.Name = "tbpgDETC"
        Me.tbpgDETC.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgDETC.Text = "DETC"
        'tbpgOIL
        Me.tbpgOIL.Controls.Add(Me.gboOil)
        Me.tbpgOIL.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbpgOIL.Location = New System.Drawing.Point(4, 23)
        Me.tbpgOIL.Name = "tbpgOIL"
        Me.tbpgOIL.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgOIL.Text = "Oil"
        'gboPhases
        Me.gboPhases.Controls.Add(Me.lblPhases)
        Me.gboPhases.Controls.Add(Me.cmbPTPhases)
        Me.gboPhases.Controls.Add(Me.cmbPTWindings)
        Me.gboPhases.Controls.Add(Me.cmbPTOnePhase)
        Me.gboPhases.Location = New System.Drawing.Point(6, 6)
        Me.gboPhases.Name = "gboPhases"
        Me.gboPhases.Size = New System.Drawing.Size(720, 50)
        Me.gboPhases.TabStop = False
        Me.gboPhases.Text = "Configuration"
        'lblPhases
        Me.lblPhases.AutoSize = True
        Me.lblPhases.Location = New System.Drawing.Point(10, 24)
        Me.lblPhases.Name = "lblPhases"
        Me.lblPhases.Text = "Phases"
        'cmbPTPhases
        Me.cmbPTPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTPhases.FormattingEnabled = True
        Me.cmbPTPhases.Location = New System.Drawing.Point(130, 18)
        Me.cmbPTPhases.Name = "cmbPTPhases"
        Me.cmbPTPhases.Size = New System.Drawing.Size(120, 22)
        'cmbPTWindings
        Me.cmbPTWindings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTWindings.FormattingEnabled = True
        Me.cmbPTWindings.Location = New System.Drawing.Point(260, 18)
        Me.cmbPTWindings.Name = "cmbPTWindings"
        Me.cmbPTWindings.Size = New System.Drawing.Size(180, 22)
        'cmbPTOnePhase
        Me.cmbPTOnePhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPTOnePhase.FormattingEnabled = True
        Me.cmbPTOnePhase.Location = New System.Drawing.Point(450, 18)
        Me.cmbPTOnePhase.Name = "cmbPTOnePhase"
        Me.cmbPTOnePhase.Size = New System.Drawing.Size(100, 22)
        'gboRatings
        Me.gboRatings.Controls.Add(Me.lblNominalPower)
        Me.gboRatings.Controls.Add(Me.txtNominalPower)
        Me.gboRatings.Controls.Add(Me.lblPTConfVectorGroup)
        Me.gboRatings.Controls.Add(Me.lblPrimaryVoltage)
        Me.gboRatings.Controls.Add(Me.txtPrimaryVoltage)
        Me.gboRatings.Controls.Add(Me.cmbGroupPrimary)
        Me.gboRatings.Controls.Add(Me.lblSecondaryVoltage)
        Me.gboRatings.Controls.Add(Me.txtSecondaryVoltage)
        Me.gboRatings.Controls.Add(Me.cmbGroupSecondary)
        Me.gboRatings.Controls.Add(Me.cmbGroupNumberSecondary)
        Me.gboRatings.Controls.Add(Me.lblTertiaryVoltage)
        Me.gboRatings.Controls.Add(Me.txtTertiaryVoltage)
        Me.gboRatings.Controls.Add(Me.cmbGroupTertiary)
        Me.gboRatings.Controls.Add(Me.cmbGroupNumberTertiary)
        Me.gboRatings.Controls.Add(Me.PnlPTConfiguration)
        Me.gboRatings.Location = New System.Drawing.Point(6, 58)
        Me.gboRatings.Name = "gboRatings"
        Me.gboRatings.Size = New System.Drawing.Size(720, 166)
        Me.gboRatings.TabStop = False
        Me.gboRatings.Text = "Ratings"
        'lblNominalPower
        Me.lblNominalPower.AutoSize = True
        Me.lblNominalPower.Location = New System.Drawing.Point(10, 28)
        Me.lblNominalPower.Name = "lblNominalPower"
        Me.lblNominalPower.Text = "Nominal power"
        'txtNominalPower
        Me.txtNominalPower.Location = New System.Drawing.Point(130, 22)
        Me.txtNominalPower.Name = "txtNominalPower"
        Me.txtNominalPower.Size = New System.Drawing.Size(110, 28)
        Me.txtNominalPower.PT_TxtUnitsText = "VA"
        'lblPTConfVectorGroup
        Me.lblPTConfVectorGroup.AutoSize = True
        Me.lblPTConfVectorGroup.Location = New System.Drawing.Point(260, 56)
        Me.lblPTConfVectorGroup.Name = "lblPTConfVectorGroup"
        Me.lblPTConfVectorGroup.Text = "Vector group"
        'lblPrimaryVoltage
        Me.lblPrimaryVoltage.AutoSize = True
        Me.lblPrimaryVoltage.Location = New System.Drawing.Point(10, 78)
        Me.lblPrimaryVoltage.Name = "lblPrimaryVoltage"
        Me.lblPrimaryVoltage.Text = "Primary voltage"
        'txtPrimaryVoltage
        Me.txtPrimaryVoltage.Location = New System.Drawing.Point(130, 72)
        Me.txtPrimaryVoltage.Name = "txtPrimaryVoltage"
        Me.txtPrimaryVoltage.Size = New System.Drawing.Size(110, 28)
        Me.txtPrimaryVoltage.PT_TxtUnitsText = "V"
        'cmbGroupPrimary
        Me.cmbGroupPrimary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupPrimary.FormattingEnabled = True
        Me.cmbGroupPrimary.Location = New System.Drawing.Point(260, 75)
        Me.cmbGroupPrimary.Name = "cmbGroupPrimary"
        Me.cmbGroupPrimary.Size = New System.Drawing.Size(110, 22)
        'lblSecondaryVoltage
        Me.lblSecondaryVoltage.AutoSize = True
        Me.lblSecondaryVoltage.Location = New System.Drawing.Point(10, 108)
        Me.lblSecondaryVoltage.Name = "lblSecondaryVoltage"
        Me.lblSecondaryVoltage.Text = "Secondary voltage"
        'txtSecondaryVoltage
        Me.txtSecondaryVoltage.Location = New System.Drawing.Point(130, 102)
        Me.txtSecondaryVoltage.Name = "txtSecondaryVoltage"
        Me.txtSecondaryVoltage.Size = New System.Drawing.Size(110, 28)
        Me.txtSecondaryVoltage.PT_TxtUnitsText = "V"
        'cmbGroupSecondary
        Me.cmbGroupSecondary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupSecondary.FormattingEnabled = True
        Me.cmbGroupSecondary.Location = New System.Drawing.Point(260, 105)
        Me.cmbGroupSecondary.Name = "cmbGroupSecondary"
        Me.cmbGroupSecondary.Size = New System.Drawing.Size(110, 22)
        'cmbGroupNumberSecondary
        Me.cmbGroupNumberSecondary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupNumberSecondary.FormattingEnabled = True
        Me.cmbGroupNumberSecondary.Location = New System.Drawing.Point(380, 105)
        Me.cmbGroupNumberSecondary.Name = "cmbGroupNumberSecondary"
        Me.cmbGroupNumberSecondary.Size = New System.Drawing.Size(60, 22)
        'lblTertiaryVoltage
        Me.lblTertiaryVoltage.AutoSize = True
        Me.lblTertiaryVoltage.Location = New System.Drawing.Point(10, 138)
        Me.lblTertiaryVoltage.Name = "lblTertiaryVoltage"
        Me.lblTertiaryVoltage.Text = "Tertiary voltage"
        'txtTertiaryVoltage
        Me.txtTertiaryVoltage.Location = New System.Drawing.Point(130, 132)
        Me.txtTertiaryVoltage.Name = "txtTertiaryVoltage"
        Me.txtTertiaryVoltage.Size = New System.Drawing.Size(110, 28)
        Me.txtTertiaryVoltage.PT_TxtUnitsText = "V"
        'cmbGroupTertiary
        Me.cmbGroupTertiary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupTertiary.FormattingEnabled = True
        Me.cmbGroupTertiary.Location = New System.Drawing.Point(260, 135)
        Me.cmbGroupTertiary.Name = "cmbGroupTertiary"
        Me.cmbGroupTertiary.Size = New System.Drawing.Size(110, 22)
        'cmbGroupNumberTertiary
        Me.cmbGroupNumberTertiary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupNumberTertiary.FormattingEnabled = True
        Me.cmbGroupNumberTertiary.Location = New System.Drawing.Point(380, 135)
        Me.cmbGroupNumberTertiary.Name = "cmbGroupNumberTertiary"
        Me.cmbGroupNumberTertiary.Size = New System.Drawing.Size(60, 22)
        'PnlPTConfiguration
        Me.PnlPTConfiguration.Controls.Add(Me.lblPTConfZeroSeq)
        Me.PnlPTConfiguration.Controls.Add(Me.txtZeroSeqPrim)
        Me.PnlPTConfiguration.Controls.Add(Me.txtZeroSeqSec)
        Me.PnlPTConfiguration.Controls.Add(Me.txtZeroSeqTer)
        Me.PnlPTConfiguration.Location = New System.Drawing.Point(460, 52)
        Me.PnlPTConfiguration.Name = "PnlPTConfiguration"
        Me.PnlPTConfiguration.Size = New System.Drawing.Size(250, 110)
        'lblPTConfZeroSeq
        Me.lblPTConfZeroSeq.AutoSize = True
        Me.lblPTConfZeroSeq.Location = New System.Drawing.Point(4, 4)
        Me.lblPTConfZeroSeq.Name = "lblPTConfZeroSeq"
        Me.lblPTConfZeroSeq.Text = "Zero sequence impedance"
        'txtZeroSeqPrim
        Me.txtZeroSeqPrim.Location = New System.Drawing.Point(4, 20)
        Me.txtZeroSeqPrim.Name = "txtZeroSeqPrim"
        Me.txtZeroSeqPrim.Size = New System.Drawing.Size(110, 28)
        Me.txtZeroSeqPrim.PT_TxtUnitsText = "%"
        'txtZeroSeqSec
        Me.txtZeroSeqSec.Location = New System.Drawing.Point(4, 50)
        Me.txtZeroSeqSec.Name = "txtZeroSeqSec"
        Me.txtZeroSeqSec.Size = New System.Drawing.Size(110, 28)
        Me.txtZeroSeqSec.PT_TxtUnitsText = "%"
        'txtZeroSeqTer
        Me.txtZeroSeqTer.Location = New System.Drawing.Point(4, 80)
        Me.txtZeroSeqTer.Name = "txtZeroSeqTer"
        Me.txtZeroSeqTer.Size = New System.Drawing.Size(110, 28)
        Me.txtZeroSeqTer.PT_TxtUnitsText = "%"
        'gboTanDelta
        Me.gboTanDelta.Controls.Add(Me.lblTDCn)
        Me.gboTanDelta.Controls.Add(Me.lblTDTdn)
        Me.gboTanDelta.Controls.Add(Me.lblCnHvLv)
        Me.gboTanDelta.Controls.Add(Me.txtCnHvLv)
        Me.gboTanDelta.Controls.Add(Me.txtTDnHvLv)
        Me.gboTanDelta.Controls.Add(Me.lblCnLvT)
        Me.gboTanDelta.Controls.Add(Me.txtCnLvT)
        Me.gboTanDelta.Controls.Add(Me.txtTDnLvT)
        Me.gboTanDelta.Controls.Add(Me.lblCnHvT)
        Me.gboTanDelta.Controls.Add(Me.txtCnHvT)
        Me.gboTanDelta.Controls.Add(Me.txtTDnHvT)
        Me.gboTanDelta.Controls.Add(Me.lblCnHvGnd)
        Me.gboTanDelta.Controls.Add(Me.txtCnHvGnd)
        Me.gboTanDelta.Controls.Add(Me.txtTDnHvGnd)
        Me.gboTanDelta.Controls.Add(Me.lblCnLvGnd)
        Me.gboTanDelta.Controls.Add(Me.txtCnLvGnd)
        Me.gboTanDelta.Controls.Add(Me.txtTDnLvGnd)
        Me.gboTanDelta.Controls.Add(Me.lblCnTGnd)
        Me.gboTanDelta.Controls.Add(Me.txtCnTGnd)
        Me.gboTanDelta.Controls.Add(Me.txtTDnTGnd)
        Me.gboTanDelta.Location = New System.Drawing.Point(6, 228)
        Me.gboTanDelta.Name = "gboTanDelta"
        Me.gboTanDelta.Size = New System.Drawing.Size(380, 220)
        Me.gboTanDelta.TabStop = False
        Me.gboTanDelta.Text = "Tan delta"
        'lblTDCn
        Me.lblTDCn.AutoSize = True
        Me.lblTDCn.Location = New System.Drawing.Point(110, 18)
        Me.lblTDCn.Name = "lblTDCn"
        Me.lblTDCn.Text = "Cn"
        'lblTDTdn
        Me.lblTDTdn.AutoSize = True
        Me.lblTDTdn.Location = New System.Drawing.Point(240, 18)
        Me.lblTDTdn.Name = "lblTDTdn"
        Me.lblTDTdn.Text = ""
        'lblCnHvLv
        Me.lblCnHvLv.AutoSize = True
        Me.lblCnHvLv.Location = New System.Drawing.Point(10, 42)
        Me.lblCnHvLv.Name = "lblCnHvLv"
        Me.lblCnHvLv.Text = "HV - LV"
        'txtCnHvLv
        Me.txtCnHvLv.Location = New System.Drawing.Point(110, 36)
        Me.txtCnHvLv.Name = "txtCnHvLv"
        Me.txtCnHvLv.Size = New System.Drawing.Size(110, 28)
        Me.txtCnHvLv.PT_TxtUnitsText = "F"
        'txtTDnHvLv
        Me.txtTDnHvLv.Location = New System.Drawing.Point(240, 36)
        Me.txtTDnHvLv.Name = "txtTDnHvLv"
        Me.txtTDnHvLv.Size = New System.Drawing.Size(110, 28)
        'lblCnLvT
        Me.lblCnLvT.AutoSize = True
        Me.lblCnLvT.Location = New System.Drawing.Point(10, 72)
        Me.lblCnLvT.Name = "lblCnLvT"
        Me.lblCnLvT.Text = "LV - T"
        'txtCnLvT
        Me.txtCnLvT.Location = New System.Drawing.Point(110, 66)
        Me.txtCnLvT.Name = "txtCnLvT"
        Me.txtCnLvT.Size = New System.Drawing.Size(110, 28)
        Me.txtCnLvT.PT_TxtUnitsText = "F"
        'txtTDnLvT
        Me.txtTDnLvT.Location = New System.Drawing.Point(240, 66)
        Me.txtTDnLvT.Name = "txtTDnLvT"
        Me.txtTDnLvT.Size = New System.Drawing.Size(110, 28)
        'lblCnHvT
        Me.lblCnHvT.AutoSize = True
        Me.lblCnHvT.Location = New System.Drawing.Point(10, 102)
        Me.lblCnHvT.Name = "lblCnHvT"
        Me.lblCnHvT.Text = "HV - T"
        'txtCnHvT
        Me.txtCnHvT.Location = New System.Drawing.Point(110, 96)
        Me.txtCnHvT.Name = "txtCnHvT"
        Me.txtCnHvT.Size = New System.Drawing.Size(110, 28)
        Me.txtCnHvT.PT_TxtUnitsText = "F"
        'txtTDnHvT
        Me.txtTDnHvT.Location = New System.Drawing.Point(240, 96)
        Me.txtTDnHvT.Name = "txtTDnHvT"
        Me.txtTDnHvT.Size = New System.Drawing.Size(110, 28)
        'lblCnHvGnd
        Me.lblCnHvGnd.AutoSize = True
        Me.lblCnHvGnd.Location = New System.Drawing.Point(10, 132)
        Me.lblCnHvGnd.Name = "lblCnHvGnd"
        Me.lblCnHvGnd.Text = "HV - GND"
        'txtCnHvGnd
        Me.txtCnHvGnd.Location = New System.Drawing.Point(110, 126)
        Me.txtCnHvGnd.Name = "txtCnHvGnd"
        Me.txtCnHvGnd.Size = New System.Drawing.Size(110, 28)
        Me.txtCnHvGnd.PT_TxtUnitsText = "F"
        'txtTDnHvGnd
        Me.txtTDnHvGnd.Location = New System.Drawing.Point(240, 126)
        Me.txtTDnHvGnd.Name = "txtTDnHvGnd"
        Me.txtTDnHvGnd.Size = New System.Drawing.Size(110, 28)
        'lblCnLvGnd
        Me.lblCnLvGnd.AutoSize = True
        Me.lblCnLvGnd.Location = New System.Drawing.Point(10, 162)
        Me.lblCnLvGnd.Name = "lblCnLvGnd"
        Me.lblCnLvGnd.Text = "LV - GND"
        'txtCnLvGnd
        Me.txtCnLvGnd.Location = New System.Drawing.Point(110, 156)
        Me.txtCnLvGnd.Name = "txtCnLvGnd"
        Me.txtCnLvGnd.Size = New System.Drawing.Size(110, 28)
        Me.txtCnLvGnd.PT_TxtUnitsText = "F"
        'txtTDnLvGnd
        Me.txtTDnLvGnd.Location = New System.Drawing.Point(240, 156)
        Me.txtTDnLvGnd.Name = "txtTDnLvGnd"
        Me.txtTDnLvGnd.Size = New System.Drawing.Size(110, 28)
        'lblCnTGnd
        Me.lblCnTGnd.AutoSize = True
        Me.lblCnTGnd.Location = New System.Drawing.Point(10, 192)
        Me.lblCnTGnd.Name = "lblCnTGnd"
        Me.lblCnTGnd.Text = "T - GND"
        'txtCnTGnd
        Me.txtCnTGnd.Location = New System.Drawing.Point(110, 186)
        Me.txtCnTGnd.Name = "txtCnTGnd"
        Me.txtCnTGnd.Size = New System.Drawing.Size(110, 28)
        Me.txtCnTGnd.PT_TxtUnitsText = "F"
        'txtTDnTGnd
        Me.txtTDnTGnd.Location = New System.Drawing.Point(240, 186)
        Me.txtTDnTGnd.Name = "txtTDnTGnd"
        Me.txtTDnTGnd.Size = New System.Drawing.Size(110, 28)
        'gboLeakageReact
        Me.gboLeakageReact.Controls.Add(Me.lblLkReac3PhEq)
        Me.gboLeakageReact.Controls.Add(Me.lblZpu3ph)
        Me.gboLeakageReact.Controls.Add(Me.txtZpu3ph)
        Me.gboLeakageReact.Controls.Add(Me.lblWLoss3ph)
        Me.gboLeakageReact.Controls.Add(Me.txtWLoss3ph)
        Me.gboLeakageReact.Controls.Add(Me.lblLkReacPerPhEq)
        Me.gboLeakageReact.Controls.Add(Me.lblZpu1ph)
        Me.gboLeakageReact.Controls.Add(Me.txtZpu1ph)
        Me.gboLeakageReact.Controls.Add(Me.lblWLoss1ph)
        Me.gboLeakageReact.Controls.Add(Me.txtWLoss1ph)
        Me.gboLeakageReact.Location = New System.Drawing.Point(392, 228)
        Me.gboLeakageReact.Name = "gboLeakageReact"
        Me.gboLeakageReact.Size = New System.Drawing.Size(334, 140)
        Me.gboLeakageReact.TabStop = False
        Me.gboLeakageReact.Text = "Short-circuit impedance"
        'lblLkReac3PhEq
        Me.lblLkReac3PhEq.AutoSize = True
        Me.lblLkReac3PhEq.Location = New System.Drawing.Point(10, 22)
        Me.lblLkReac3PhEq.Name = "lblLkReac3PhEq"
        Me.lblLkReac3PhEq.Text = "Three-phase equivalent"
        'lblZpu3ph
        Me.lblZpu3ph.AutoSize = True
        Me.lblZpu3ph.Location = New System.Drawing.Point(10, 48)
        Me.lblZpu3ph.Name = "lblZpu3ph"
        Me.lblZpu3ph.Text = "Zpu"
        'txtZpu3ph
        Me.txtZpu3ph.Location = New System.Drawing.Point(50, 42)
        Me.txtZpu3ph.Name = "txtZpu3ph"
        Me.txtZpu3ph.Size = New System.Drawing.Size(100, 28)
        Me.txtZpu3ph.PT_TxtUnitsText = "%"
        'lblWLoss3ph
        Me.lblWLoss3ph.AutoSize = True
        Me.lblWLoss3ph.Location = New System.Drawing.Point(160, 48)
        Me.lblWLoss3ph.Name = "lblWLoss3ph"
        Me.lblWLoss3ph.Text = "Losses"
        'txtWLoss3ph
        Me.txtWLoss3ph.Location = New System.Drawing.Point(220, 42)
        Me.txtWLoss3ph.Name = "txtWLoss3ph"
        Me.txtWLoss3ph.Size = New System.Drawing.Size(100, 28)
        Me.txtWLoss3ph.PT_TxtUnitsText = "W"
        'lblLkReacPerPhEq
        Me.lblLkReacPerPhEq.AutoSize = True
        Me.lblLkReacPerPhEq.Location = New System.Drawing.Point(10, 76)
        Me.lblLkReacPerPhEq.Name = "lblLkReacPerPhEq"
        Me.lblLkReacPerPhEq.Text = "Per phase"
        'lblZpu1ph
        Me.lblZpu1ph.AutoSize = True
        Me.lblZpu1ph.Location = New System.Drawing.Point(10, 102)
        Me.lblZpu1ph.Name = "lblZpu1ph"
        Me.lblZpu1ph.Text = "Zpu"
        'txtZpu1ph
        Me.txtZpu1ph.Location = New System.Drawing.Point(50, 96)
        Me.txtZpu1ph.Name = "txtZpu1ph"
        Me.txtZpu1ph.Size = New System.Drawing.Size(100, 28)
        Me.txtZpu1ph.PT_TxtUnitsText = "%"
        'lblWLoss1ph
        Me.lblWLoss1ph.AutoSize = True
        Me.lblWLoss1ph.Location = New System.Drawing.Point(160, 102)
        Me.lblWLoss1ph.Name = "lblWLoss1ph"
        Me.lblWLoss1ph.Text = "Losses"
        'txtWLoss1ph
        Me.txtWLoss1ph.Location = New System.Drawing.Point(220, 96)
        Me.txtWLoss1ph.Name = "txtWLoss1ph"
        Me.txtWLoss1ph.Size = New System.Drawing.Size(100, 28)
        Me.txtWLoss1ph.PT_TxtUnitsText = "W"
        'gboBushings
        Me.gboBushings.Controls.Add(Me.lblBushingsSN)
        Me.gboBushings.Controls.Add(Me.lblBushingsC1n)
        Me.gboBushings.Controls.Add(Me.lblBushingsTd1n)
        Me.gboBushings.Controls.Add(Me.lblBushingsC2n)
        Me.gboBushings.Controls.Add(Me.lblBushingsTd2n)
        Me.gboBushings.Controls.Add(Me.lblBush_0)
        Me.gboBushings.Controls.Add(Me.txtBushSN_0)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_0)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_0)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_0)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_0)
        Me.gboBushings.Controls.Add(Me.lblBush_1)
        Me.gboBushings.Controls.Add(Me.txtBushSN_1)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_1)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_1)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_1)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_1)
        Me.gboBushings.Controls.Add(Me.lblBush_2)
        Me.gboBushings.Controls.Add(Me.txtBushSN_2)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_2)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_2)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_2)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_2)
        Me.gboBushings.Controls.Add(Me.lblBush_3)
        Me.gboBushings.Controls.Add(Me.txtBushSN_3)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_3)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_3)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_3)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_3)
        Me.gboBushings.Controls.Add(Me.lblBush_4)
        Me.gboBushings.Controls.Add(Me.txtBushSN_4)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_4)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_4)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_4)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_4)
        Me.gboBushings.Controls.Add(Me.lblBush_5)
        Me.gboBushings.Controls.Add(Me.txtBushSN_5)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_5)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_5)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_5)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_5)
        Me.gboBushings.Controls.Add(Me.lblBush_6)
        Me.gboBushings.Controls.Add(Me.txtBushSN_6)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_6)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_6)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_6)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_6)
        Me.gboBushings.Controls.Add(Me.lblBush_7)
        Me.gboBushings.Controls.Add(Me.txtBushSN_7)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_7)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_7)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_7)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_7)
        Me.gboBushings.Controls.Add(Me.lblBush_8)
        Me.gboBushings.Controls.Add(Me.txtBushSN_8)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_8)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_8)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_8)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_8)
        Me.gboBushings.Controls.Add(Me.lblBush_9)
        Me.gboBushings.Controls.Add(Me.txtBushSN_9)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_9)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_9)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_9)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_9)
        Me.gboBushings.Controls.Add(Me.lblBush_10)
        Me.gboBushings.Controls.Add(Me.txtBushSN_10)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_10)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_10)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_10)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_10)
        Me.gboBushings.Controls.Add(Me.lblBush_11)
        Me.gboBushings.Controls.Add(Me.txtBushSN_11)
        Me.gboBushings.Controls.Add(Me.txtBushC1n_11)
        Me.gboBushings.Controls.Add(Me.txtBushTd1n_11)
        Me.gboBushings.Controls.Add(Me.txtBushC2n_11)
        Me.gboBushings.Controls.Add(Me.txtBushTd2n_11)
        Me.gboBushings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboBushings.Location = New System.Drawing.Point(3, 3)
        Me.gboBushings.Name = "gboBushings"
        Me.gboBushings.Size = New System.Drawing.Size(823, 486)
        Me.gboBushings.TabStop = False
        Me.gboBushings.Text = "Bushings"
        'lblBushingsSN
        Me.lblBushingsSN.AutoSize = True
        Me.lblBushingsSN.Location = New System.Drawing.Point(50, 20)
        Me.lblBushingsSN.Name = "lblBushingsSN"
        Me.lblBushingsSN.Text = "Serial number"
        'lblBushingsC1n
        Me.lblBushingsC1n.AutoSize = True
        Me.lblBushingsC1n.Location = New System.Drawing.Point(190, 20)
        Me.lblBushingsC1n.Name = "lblBushingsC1n"
        Me.lblBushingsC1n.Text = "C1n"
        'lblBushingsTd1n
        Me.lblBushingsTd1n.AutoSize = True
        Me.lblBushingsTd1n.Location = New System.Drawing.Point(310, 20)
        Me.lblBushingsTd1n.Name = "lblBushingsTd1n"
        Me.lblBushingsTd1n.Text = ""
        'lblBushingsC2n
        Me.lblBushingsC2n.AutoSize = True
        Me.lblBushingsC2n.Location = New System.Drawing.Point(430, 20)
        Me.lblBushingsC2n.Name = "lblBushingsC2n"
        Me.lblBushingsC2n.Text = "C2n"
        'lblBushingsTd2n
        Me.lblBushingsTd2n.AutoSize = True
        Me.lblBushingsTd2n.Location = New System.Drawing.Point(550, 20)
        Me.lblBushingsTd2n.Name = "lblBushingsTd2n"
        Me.lblBushingsTd2n.Text = ""
        'lblBush_0
        Me.lblBush_0.AutoSize = True
        Me.lblBush_0.Location = New System.Drawing.Point(10, 44)
        Me.lblBush_0.Name = "lblBush_0"
        Me.lblBush_0.Text = ""
        'txtBushSN_0
        Me.txtBushSN_0.Location = New System.Drawing.Point(50, 41)
        Me.txtBushSN_0.Name = "txtBushSN_0"
        Me.txtBushSN_0.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_0
        Me.txtBushC1n_0.Location = New System.Drawing.Point(190, 38)
        Me.txtBushC1n_0.Name = "txtBushC1n_0"
        Me.txtBushC1n_0.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_0.PT_TxtUnitsText = "F"
        'txtBushTd1n_0
        Me.txtBushTd1n_0.Location = New System.Drawing.Point(310, 38)
        Me.txtBushTd1n_0.Name = "txtBushTd1n_0"
        Me.txtBushTd1n_0.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_0
        Me.txtBushC2n_0.Location = New System.Drawing.Point(430, 38)
        Me.txtBushC2n_0.Name = "txtBushC2n_0"
        Me.txtBushC2n_0.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_0.PT_TxtUnitsText = "F"
        'txtBushTd2n_0
        Me.txtBushTd2n_0.Location = New System.Drawing.Point(550, 38)
        Me.txtBushTd2n_0.Name = "txtBushTd2n_0"
        Me.txtBushTd2n_0.Size = New System.Drawing.Size(110, 28)
        'lblBush_1
        Me.lblBush_1.AutoSize = True
        Me.lblBush_1.Location = New System.Drawing.Point(10, 75)
        Me.lblBush_1.Name = "lblBush_1"
        Me.lblBush_1.Text = ""
        'txtBushSN_1
        Me.txtBushSN_1.Location = New System.Drawing.Point(50, 72)
        Me.txtBushSN_1.Name = "txtBushSN_1"
        Me.txtBushSN_1.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_1
        Me.txtBushC1n_1.Location = New System.Drawing.Point(190, 69)
        Me.txtBushC1n_1.Name = "txtBushC1n_1"
        Me.txtBushC1n_1.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_1.PT_TxtUnitsText = "F"
        'txtBushTd1n_1
        Me.txtBushTd1n_1.Location = New System.Drawing.Point(310, 69)
        Me.txtBushTd1n_1.Name = "txtBushTd1n_1"
        Me.txtBushTd1n_1.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_1
        Me.txtBushC2n_1.Location = New System.Drawing.Point(430, 69)
        Me.txtBushC2n_1.Name = "txtBushC2n_1"
        Me.txtBushC2n_1.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_1.PT_TxtUnitsText = "F"
        'txtBushTd2n_1
        Me.txtBushTd2n_1.Location = New System.Drawing.Point(550, 69)
        Me.txtBushTd2n_1.Name = "txtBushTd2n_1"
        Me.txtBushTd2n_1.Size = New System.Drawing.Size(110, 28)
        'lblBush_2
        Me.lblBush_2.AutoSize = True
        Me.lblBush_2.Location = New System.Drawing.Point(10, 106)
        Me.lblBush_2.Name = "lblBush_2"
        Me.lblBush_2.Text = ""
        'txtBushSN_2
        Me.txtBushSN_2.Location = New System.Drawing.Point(50, 103)
        Me.txtBushSN_2.Name = "txtBushSN_2"
        Me.txtBushSN_2.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_2
        Me.txtBushC1n_2.Location = New System.Drawing.Point(190, 100)
        Me.txtBushC1n_2.Name = "txtBushC1n_2"
        Me.txtBushC1n_2.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_2.PT_TxtUnitsText = "F"
        'txtBushTd1n_2
        Me.txtBushTd1n_2.Location = New System.Drawing.Point(310, 100)
        Me.txtBushTd1n_2.Name = "txtBushTd1n_2"
        Me.txtBushTd1n_2.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_2
        Me.txtBushC2n_2.Location = New System.Drawing.Point(430, 100)
        Me.txtBushC2n_2.Name = "txtBushC2n_2"
        Me.txtBushC2n_2.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_2.PT_TxtUnitsText = "F"
        'txtBushTd2n_2
        Me.txtBushTd2n_2.Location = New System.Drawing.Point(550, 100)
        Me.txtBushTd2n_2.Name = "txtBushTd2n_2"
        Me.txtBushTd2n_2.Size = New System.Drawing.Size(110, 28)
        'lblBush_3
        Me.lblBush_3.AutoSize = True
        Me.lblBush_3.Location = New System.Drawing.Point(10, 137)
        Me.lblBush_3.Name = "lblBush_3"
        Me.lblBush_3.Text = ""
        'txtBushSN_3
        Me.txtBushSN_3.Location = New System.Drawing.Point(50, 134)
        Me.txtBushSN_3.Name = "txtBushSN_3"
        Me.txtBushSN_3.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_3
        Me.txtBushC1n_3.Location = New System.Drawing.Point(190, 131)
        Me.txtBushC1n_3.Name = "txtBushC1n_3"
        Me.txtBushC1n_3.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_3.PT_TxtUnitsText = "F"
        'txtBushTd1n_3
        Me.txtBushTd1n_3.Location = New System.Drawing.Point(310, 131)
        Me.txtBushTd1n_3.Name = "txtBushTd1n_3"
        Me.txtBushTd1n_3.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_3
        Me.txtBushC2n_3.Location = New System.Drawing.Point(430, 131)
        Me.txtBushC2n_3.Name = "txtBushC2n_3"
        Me.txtBushC2n_3.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_3.PT_TxtUnitsText = "F"
        'txtBushTd2n_3
        Me.txtBushTd2n_3.Location = New System.Drawing.Point(550, 131)
        Me.txtBushTd2n_3.Name = "txtBushTd2n_3"
        Me.txtBushTd2n_3.Size = New System.Drawing.Size(110, 28)
        'lblBush_4
        Me.lblBush_4.AutoSize = True
        Me.lblBush_4.Location = New System.Drawing.Point(10, 168)
        Me.lblBush_4.Name = "lblBush_4"
        Me.lblBush_4.Text = ""
        'txtBushSN_4
        Me.txtBushSN_4.Location = New System.Drawing.Point(50, 165)
        Me.txtBushSN_4.Name = "txtBushSN_4"
        Me.txtBushSN_4.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_4
        Me.txtBushC1n_4.Location = New System.Drawing.Point(190, 162)
        Me.txtBushC1n_4.Name = "txtBushC1n_4"
        Me.txtBushC1n_4.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_4.PT_TxtUnitsText = "F"
        'txtBushTd1n_4
        Me.txtBushTd1n_4.Location = New System.Drawing.Point(310, 162)
        Me.txtBushTd1n_4.Name = "txtBushTd1n_4"
        Me.txtBushTd1n_4.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_4
        Me.txtBushC2n_4.Location = New System.Drawing.Point(430, 162)
        Me.txtBushC2n_4.Name = "txtBushC2n_4"
        Me.txtBushC2n_4.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_4.PT_TxtUnitsText = "F"
        'txtBushTd2n_4
        Me.txtBushTd2n_4.Location = New System.Drawing.Point(550, 162)
        Me.txtBushTd2n_4.Name = "txtBushTd2n_4"
        Me.txtBushTd2n_4.Size = New System.Drawing.Size(110, 28)
        'lblBush_5
        Me.lblBush_5.AutoSize = True
        Me.lblBush_5.Location = New System.Drawing.Point(10, 199)
        Me.lblBush_5.Name = "lblBush_5"
        Me.lblBush_5.Text = ""
        'txtBushSN_5
        Me.txtBushSN_5.Location = New System.Drawing.Point(50, 196)
        Me.txtBushSN_5.Name = "txtBushSN_5"
        Me.txtBushSN_5.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_5
        Me.txtBushC1n_5.Location = New System.Drawing.Point(190, 193)
        Me.txtBushC1n_5.Name = "txtBushC1n_5"
        Me.txtBushC1n_5.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_5.PT_TxtUnitsText = "F"
        'txtBushTd1n_5
        Me.txtBushTd1n_5.Location = New System.Drawing.Point(310, 193)
        Me.txtBushTd1n_5.Name = "txtBushTd1n_5"
        Me.txtBushTd1n_5.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_5
        Me.txtBushC2n_5.Location = New System.Drawing.Point(430, 193)
        Me.txtBushC2n_5.Name = "txtBushC2n_5"
        Me.txtBushC2n_5.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_5.PT_TxtUnitsText = "F"
        'txtBushTd2n_5
        Me.txtBushTd2n_5.Location = New System.Drawing.Point(550, 193)
        Me.txtBushTd2n_5.Name = "txtBushTd2n_5"
        Me.txtBushTd2n_5.Size = New System.Drawing.Size(110, 28)
        'lblBush_6
        Me.lblBush_6.AutoSize = True
        Me.lblBush_6.Location = New System.Drawing.Point(10, 230)
        Me.lblBush_6.Name = "lblBush_6"
        Me.lblBush_6.Text = ""
        'txtBushSN_6
        Me.txtBushSN_6.Location = New System.Drawing.Point(50, 227)
        Me.txtBushSN_6.Name = "txtBushSN_6"
        Me.txtBushSN_6.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_6
        Me.txtBushC1n_6.Location = New System.Drawing.Point(190, 224)
        Me.txtBushC1n_6.Name = "txtBushC1n_6"
        Me.txtBushC1n_6.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_6.PT_TxtUnitsText = "F"
        'txtBushTd1n_6
        Me.txtBushTd1n_6.Location = New System.Drawing.Point(310, 224)
        Me.txtBushTd1n_6.Name = "txtBushTd1n_6"
        Me.txtBushTd1n_6.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_6
        Me.txtBushC2n_6.Location = New System.Drawing.Point(430, 224)
        Me.txtBushC2n_6.Name = "txtBushC2n_6"
        Me.txtBushC2n_6.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_6.PT_TxtUnitsText = "F"
        'txtBushTd2n_6
        Me.txtBushTd2n_6.Location = New System.Drawing.Point(550, 224)
        Me.txtBushTd2n_6.Name = "txtBushTd2n_6"
        Me.txtBushTd2n_6.Size = New System.Drawing.Size(110, 28)
        'lblBush_7
        Me.lblBush_7.AutoSize = True
        Me.lblBush_7.Location = New System.Drawing.Point(10, 261)
        Me.lblBush_7.Name = "lblBush_7"
        Me.lblBush_7.Text = ""
        'txtBushSN_7
        Me.txtBushSN_7.Location = New System.Drawing.Point(50, 258)
        Me.txtBushSN_7.Name = "txtBushSN_7"
        Me.txtBushSN_7.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_7
        Me.txtBushC1n_7.Location = New System.Drawing.Point(190, 255)
        Me.txtBushC1n_7.Name = "txtBushC1n_7"
        Me.txtBushC1n_7.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_7.PT_TxtUnitsText = "F"
        'txtBushTd1n_7
        Me.txtBushTd1n_7.Location = New System.Drawing.Point(310, 255)
        Me.txtBushTd1n_7.Name = "txtBushTd1n_7"
        Me.txtBushTd1n_7.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_7
        Me.txtBushC2n_7.Location = New System.Drawing.Point(430, 255)
        Me.txtBushC2n_7.Name = "txtBushC2n_7"
        Me.txtBushC2n_7.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_7.PT_TxtUnitsText = "F"
        'txtBushTd2n_7
        Me.txtBushTd2n_7.Location = New System.Drawing.Point(550, 255)
        Me.txtBushTd2n_7.Name = "txtBushTd2n_7"
        Me.txtBushTd2n_7.Size = New System.Drawing.Size(110, 28)
        'lblBush_8
        Me.lblBush_8.AutoSize = True
        Me.lblBush_8.Location = New System.Drawing.Point(10, 292)
        Me.lblBush_8.Name = "lblBush_8"
        Me.lblBush_8.Text = ""
        'txtBushSN_8
        Me.txtBushSN_8.Location = New System.Drawing.Point(50, 289)
        Me.txtBushSN_8.Name = "txtBushSN_8"
        Me.txtBushSN_8.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_8
        Me.txtBushC1n_8.Location = New System.Drawing.Point(190, 286)
        Me.txtBushC1n_8.Name = "txtBushC1n_8"
        Me.txtBushC1n_8.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_8.PT_TxtUnitsText = "F"
        'txtBushTd1n_8
        Me.txtBushTd1n_8.Location = New System.Drawing.Point(310, 286)
        Me.txtBushTd1n_8.Name = "txtBushTd1n_8"
        Me.txtBushTd1n_8.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_8
        Me.txtBushC2n_8.Location = New System.Drawing.Point(430, 286)
        Me.txtBushC2n_8.Name = "txtBushC2n_8"
        Me.txtBushC2n_8.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_8.PT_TxtUnitsText = "F"
        'txtBushTd2n_8
        Me.txtBushTd2n_8.Location = New System.Drawing.Point(550, 286)
        Me.txtBushTd2n_8.Name = "txtBushTd2n_8"
        Me.txtBushTd2n_8.Size = New System.Drawing.Size(110, 28)
        'lblBush_9
        Me.lblBush_9.AutoSize = True
        Me.lblBush_9.Location = New System.Drawing.Point(10, 323)
        Me.lblBush_9.Name = "lblBush_9"
        Me.lblBush_9.Text = ""
        'txtBushSN_9
        Me.txtBushSN_9.Location = New System.Drawing.Point(50, 320)
        Me.txtBushSN_9.Name = "txtBushSN_9"
        Me.txtBushSN_9.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_9
        Me.txtBushC1n_9.Location = New System.Drawing.Point(190, 317)
        Me.txtBushC1n_9.Name = "txtBushC1n_9"
        Me.txtBushC1n_9.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_9.PT_TxtUnitsText = "F"
        'txtBushTd1n_9
        Me.txtBushTd1n_9.Location = New System.Drawing.Point(310, 317)
        Me.txtBushTd1n_9.Name = "txtBushTd1n_9"
        Me.txtBushTd1n_9.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_9
        Me.txtBushC2n_9.Location = New System.Drawing.Point(430, 317)
        Me.txtBushC2n_9.Name = "txtBushC2n_9"
        Me.txtBushC2n_9.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_9.PT_TxtUnitsText = "F"
        'txtBushTd2n_9
        Me.txtBushTd2n_9.Location = New System.Drawing.Point(550, 317)
        Me.txtBushTd2n_9.Name = "txtBushTd2n_9"
        Me.txtBushTd2n_9.Size = New System.Drawing.Size(110, 28)
        'lblBush_10
        Me.lblBush_10.AutoSize = True
        Me.lblBush_10.Location = New System.Drawing.Point(10, 354)
        Me.lblBush_10.Name = "lblBush_10"
        Me.lblBush_10.Text = ""
        'txtBushSN_10
        Me.txtBushSN_10.Location = New System.Drawing.Point(50, 351)
        Me.txtBushSN_10.Name = "txtBushSN_10"
        Me.txtBushSN_10.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_10
        Me.txtBushC1n_10.Location = New System.Drawing.Point(190, 348)
        Me.txtBushC1n_10.Name = "txtBushC1n_10"
        Me.txtBushC1n_10.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_10.PT_TxtUnitsText = "F"
        'txtBushTd1n_10
        Me.txtBushTd1n_10.Location = New System.Drawing.Point(310, 348)
        Me.txtBushTd1n_10.Name = "txtBushTd1n_10"
        Me.txtBushTd1n_10.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_10
        Me.txtBushC2n_10.Location = New System.Drawing.Point(430, 348)
        Me.txtBushC2n_10.Name = "txtBushC2n_10"
        Me.txtBushC2n_10.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_10.PT_TxtUnitsText = "F"
        'txtBushTd2n_10
        Me.txtBushTd2n_10.Location = New System.Drawing.Point(550, 348)
        Me.txtBushTd2n_10.Name = "txtBushTd2n_10"
        Me.txtBushTd2n_10.Size = New System.Drawing.Size(110, 28)
        'lblBush_11
        Me.lblBush_11.AutoSize = True
        Me.lblBush_11.Location = New System.Drawing.Point(10, 385)
        Me.lblBush_11.Name = "lblBush_11"
        Me.lblBush_11.Text = ""
        'txtBushSN_11
        Me.txtBushSN_11.Location = New System.Drawing.Point(50, 382)
        Me.txtBushSN_11.Name = "txtBushSN_11"
        Me.txtBushSN_11.Size = New System.Drawing.Size(130, 22)
        'txtBushC1n_11
        Me.txtBushC1n_11.Location = New System.Drawing.Point(190, 379)
        Me.txtBushC1n_11.Name = "txtBushC1n_11"
        Me.txtBushC1n_11.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC1n_11.PT_TxtUnitsText = "F"
        'txtBushTd1n_11
        Me.txtBushTd1n_11.Location = New System.Drawing.Point(310, 379)
        Me.txtBushTd1n_11.Name = "txtBushTd1n_11"
        Me.txtBushTd1n_11.Size = New System.Drawing.Size(110, 28)
        'txtBushC2n_11
        Me.txtBushC2n_11.Location = New System.Drawing.Point(430, 379)
        Me.txtBushC2n_11.Name = "txtBushC2n_11"
        Me.txtBushC2n_11.Size = New System.Drawing.Size(110, 28)
        Me.txtBushC2n_11.PT_TxtUnitsText = "F"
        'txtBushTd2n_11
        Me.txtBushTd2n_11.Location = New System.Drawing.Point(550, 379)
        Me.txtBushTd2n_11.Name = "txtBushTd2n_11"
        Me.txtBushTd2n_11.Size = New System.Drawing.Size(110, 28)
        'gboOLTC
        Me.gboOLTC.Controls.Add(Me.chkOLTCPresent)
        Me.gboOLTC.Controls.Add(Me.pnlOLTC)
        Me.gboOLTC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboOLTC.Location = New System.Drawing.Point(3, 3)
        Me.gboOLTC.Name = "gboOLTC"
        Me.gboOLTC.Size = New System.Drawing.Size(823, 486)
        Me.gboOLTC.TabStop = False
        Me.gboOLTC.Text = "On-load tap changer"
        'chkOLTCPresent
        Me.chkOLTCPresent.AutoSize = True
        Me.chkOLTCPresent.Location = New System.Drawing.Point(10, 22)
        Me.chkOLTCPresent.Name = "chkOLTCPresent"
        Me.chkOLTCPresent.Text = "OLTC present"
        Me.chkOLTCPresent.UseVisualStyleBackColor = True
        'pnlOLTC
        Me.pnlOLTC.Controls.Add(Me.lblOLTCSN)
        Me.pnlOLTC.Controls.Add(Me.txtOLTCSN)
        Me.pnlOLTC.Controls.Add(Me.lblOLTCManufacturer)
        Me.pnlOLTC.Controls.Add(Me.txtOLTCManufacturer)
        Me.pnlOLTC.Controls.Add(Me.lblOLTCModel)
        Me.pnlOLTC.Controls.Add(Me.txtOLTCModel)
        Me.pnlOLTC.Controls.Add(Me.lblOLTCSwitchTime)
        Me.pnlOLTC.Controls.Add(Me.txtOLTCSwitchTime)
        Me.pnlOLTC.Controls.Add(Me.pnlOptOLTC)
        Me.pnlOLTC.Controls.Add(Me.griOLTCTaps)
        Me.pnlOLTC.Location = New System.Drawing.Point(10, 46)
        Me.pnlOLTC.Name = "pnlOLTC"
        Me.pnlOLTC.Size = New System.Drawing.Size(720, 400)
        'lblOLTCSN
        Me.lblOLTCSN.AutoSize = True
        Me.lblOLTCSN.Location = New System.Drawing.Point(0, 6)
        Me.lblOLTCSN.Name = "lblOLTCSN"
        Me.lblOLTCSN.Text = "Serial number"
        'txtOLTCSN
        Me.txtOLTCSN.Location = New System.Drawing.Point(120, 3)
        Me.txtOLTCSN.Name = "txtOLTCSN"
        Me.txtOLTCSN.Size = New System.Drawing.Size(200, 22)
        'lblOLTCManufacturer
        Me.lblOLTCManufacturer.AutoSize = True
        Me.lblOLTCManufacturer.Location = New System.Drawing.Point(0, 38)
        Me.lblOLTCManufacturer.Name = "lblOLTCManufacturer"
        Me.lblOLTCManufacturer.Text = "Manufacturer"
        'txtOLTCManufacturer
        Me.txtOLTCManufacturer.Location = New System.Drawing.Point(120, 35)
        Me.txtOLTCManufacturer.Name = "txtOLTCManufacturer"
        Me.txtOLTCManufacturer.Size = New System.Drawing.Size(200, 22)
        'lblOLTCModel
        Me.lblOLTCModel.AutoSize = True
        Me.lblOLTCModel.Location = New System.Drawing.Point(0, 70)
        Me.lblOLTCModel.Name = "lblOLTCModel"
        Me.lblOLTCModel.Text = "Model"
        'txtOLTCModel
        Me.txtOLTCModel.Location = New System.Drawing.Point(120, 67)
        Me.txtOLTCModel.Name = "txtOLTCModel"
        Me.txtOLTCModel.Size = New System.Drawing.Size(200, 22)
        'lblOLTCSwitchTime
        Me.lblOLTCSwitchTime.AutoSize = True
        Me.lblOLTCSwitchTime.Location = New System.Drawing.Point(360, 6)
        Me.lblOLTCSwitchTime.Name = "lblOLTCSwitchTime"
        Me.lblOLTCSwitchTime.Text = "Switch time"
        'txtOLTCSwitchTime
        Me.txtOLTCSwitchTime.Location = New System.Drawing.Point(460, 0)
        Me.txtOLTCSwitchTime.Name = "txtOLTCSwitchTime"
        Me.txtOLTCSwitchTime.Size = New System.Drawing.Size(110, 28)
        Me.txtOLTCSwitchTime.PT_TxtUnitsText = "s"
        'pnlOptOLTC
        Me.pnlOptOLTC.Controls.Add(Me.rdOptOLTCHV)
        Me.pnlOptOLTC.Controls.Add(Me.rdOptOLTCLV)
        Me.pnlOptOLTC.Location = New System.Drawing.Point(360, 34)
        Me.pnlOptOLTC.Name = "pnlOptOLTC"
        Me.pnlOptOLTC.Size = New System.Drawing.Size(260, 30)
        'rdOptOLTCHV
        Me.rdOptOLTCHV.AutoSize = True
        Me.rdOptOLTCHV.Location = New System.Drawing.Point(0, 4)
        Me.rdOptOLTCHV.Name = "rdOptOLTCHV"
        Me.rdOptOLTCHV.Text = "HV side"
        Me.rdOptOLTCHV.UseVisualStyleBackColor = True
        'rdOptOLTCLV
        Me.rdOptOLTCLV.AutoSize = True
        Me.rdOptOLTCLV.Location = New System.Drawing.Point(100, 4)
        Me.rdOptOLTCLV.Name = "rdOptOLTCLV"
        Me.rdOptOLTCLV.Text = "LV side"
        Me.rdOptOLTCLV.UseVisualStyleBackColor = True
        'ctxMenuTapsOLTC
        Me.ctxMenuTapsOLTC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTapsAppendOLTC, Me.mnuTapsDeleteOLTC})
        Me.ctxMenuTapsOLTC.Name = "ctxMenuTapsOLTC"
        Me.ctxMenuTapsOLTC.Size = New System.Drawing.Size(140, 48)
        'mnuTapsAppendOLTC
        Me.mnuTapsAppendOLTC.Name = "mnuTapsAppendOLTC"
        Me.mnuTapsAppendOLTC.Size = New System.Drawing.Size(139, 22)
        Me.mnuTapsAppendOLTC.Text = "Append tap"
        'mnuTapsDeleteOLTC
        Me.mnuTapsDeleteOLTC.Name = "mnuTapsDeleteOLTC"
        Me.mnuTapsDeleteOLTC.Size = New System.Drawing.Size(139, 22)
        Me.mnuTapsDeleteOLTC.Text = "Delete tap"
        'griOLTCTaps
        Me.griOLTCTaps.AllowUserToAddRows = False
        Me.griOLTCTaps.AllowUserToDeleteRows = False
        Me.griOLTCTaps.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.griOLTCTaps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griOLTCTaps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOLTCNumber, Me.colOLTCName, Me.colOLTCVoltage, Me.colOLTCRWindPresent, Me.colOLTCRWind})
        Me.griOLTCTaps.ContextMenuStrip = Me.ctxMenuTapsOLTC
        Me.griOLTCTaps.Location = New System.Drawing.Point(0, 100)
        Me.griOLTCTaps.Name = "griOLTCTaps"
        Me.griOLTCTaps.Size = New System.Drawing.Size(620, 290)
        Me.griOLTCTaps.RowHeadersVisible = False
        'colOLTCNumber
        Me.colOLTCNumber.Name = "colOLTCNumber"
        Me.colOLTCNumber.Width = 40
        'colOLTCName
        Me.colOLTCName.Name = "colOLTCName"
        Me.colOLTCName.Width = 150
        'colOLTCVoltage
        Me.colOLTCVoltage.Name = "colOLTCVoltage"
        Me.colOLTCVoltage.Width = 140
        'colOLTCRWindPresent
        Me.colOLTCRWindPresent.Name = "colOLTCRWindPresent"
        Me.colOLTCRWindPresent.Width = 100
        'colOLTCRWind
        Me.colOLTCRWind.Name = "colOLTCRWind"
        Me.colOLTCRWind.Width = 140
        'gboDETC
        Me.gboDETC.Controls.Add(Me.chkDETCPresent)
        Me.gboDETC.Controls.Add(Me.pnlDETC)
        Me.gboDETC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboDETC.Location = New System.Drawing.Point(3, 3)
        Me.gboDETC.Name = "gboDETC"
        Me.gboDETC.Size = New System.Drawing.Size(823, 486)
        Me.gboDETC.TabStop = False
        Me.gboDETC.Text = "De-energized tap changer"
        'chkDETCPresent
        Me.chkDETCPresent.AutoSize = True
        Me.chkDETCPresent.Location = New System.Drawing.Point(10, 22)
        Me.chkDETCPresent.Name = "chkDETCPresent"
        Me.chkDETCPresent.Text = "DETC present"
        Me.chkDETCPresent.UseVisualStyleBackColor = True
        'pnlDETC
        Me.pnlDETC.Controls.Add(Me.lblDETCSN)
        Me.pnlDETC.Controls.Add(Me.txtDETCSN)
        Me.pnlDETC.Controls.Add(Me.lblDETCManufacturer)
        Me.pnlDETC.Controls.Add(Me.txtDETCManufacturer)
        Me.pnlDETC.Controls.Add(Me.lblDETCModel)
        Me.pnlDETC.Controls.Add(Me.txtDETCModel)
        Me.pnlDETC.Controls.Add(Me.lblDETCSwitchTime)
        Me.pnlDETC.Controls.Add(Me.txtDETCSwitchTime)
        Me.pnlDETC.Controls.Add(Me.pnlOptDETC)
        Me.pnlDETC.Controls.Add(Me.griDETCTaps)
        Me.pnlDETC.Location = New System.Drawing.Point(10, 46)
        Me.pnlDETC.Name = "pnlDETC"
        Me.pnlDETC.Size = New System.Drawing.Size(720, 400)
        'lblDETCSN
        Me.lblDETCSN.AutoSize = True
        Me.lblDETCSN.Location = New System.Drawing.Point(0, 6)
        Me.lblDETCSN.Name = "lblDETCSN"
        Me.lblDETCSN.Text = "Serial number"
        'txtDETCSN
        Me.txtDETCSN.Location = New System.Drawing.Point(120, 3)
        Me.txtDETCSN.Name = "txtDETCSN"
        Me.txtDETCSN.Size = New System.Drawing.Size(200, 22)
        'lblDETCManufacturer
        Me.lblDETCManufacturer.AutoSize = True
        Me.lblDETCManufacturer.Location = New System.Drawing.Point(0, 38)
        Me.lblDETCManufacturer.Name = "lblDETCManufacturer"
        Me.lblDETCManufacturer.Text = "Manufacturer"
        'txtDETCManufacturer
        Me.txtDETCManufacturer.Location = New System.Drawing.Point(120, 35)
        Me.txtDETCManufacturer.Name = "txtDETCManufacturer"
        Me.txtDETCManufacturer.Size = New System.Drawing.Size(200, 22)
        'lblDETCModel
        Me.lblDETCModel.AutoSize = True
        Me.lblDETCModel.Location = New System.Drawing.Point(0, 70)
        Me.lblDETCModel.Name = "lblDETCModel"
        Me.lblDETCModel.Text = "Model"
        'txtDETCModel
        Me.txtDETCModel.Location = New System.Drawing.Point(120, 67)
        Me.txtDETCModel.Name = "txtDETCModel"
        Me.txtDETCModel.Size = New System.Drawing.Size(200, 22)
        'lblDETCSwitchTime
        Me.lblDETCSwitchTime.AutoSize = True
        Me.lblDETCSwitchTime.Location = New System.Drawing.Point(360, 6)
        Me.lblDETCSwitchTime.Name = "lblDETCSwitchTime"
        Me.lblDETCSwitchTime.Text = "Switch time"
        'txtDETCSwitchTime
        Me.txtDETCSwitchTime.Location = New System.Drawing.Point(460, 0)
        Me.txtDETCSwitchTime.Name = "txtDETCSwitchTime"
        Me.txtDETCSwitchTime.Size = New System.Drawing.Size(110, 28)
        Me.txtDETCSwitchTime.PT_TxtUnitsText = "s"
        'pnlOptDETC
        Me.pnlOptDETC.Controls.Add(Me.rdOptDETCHV)
        Me.pnlOptDETC.Controls.Add(Me.rdOptDETCLV)
        Me.pnlOptDETC.Location = New System.Drawing.Point(360, 34)
        Me.pnlOptDETC.Name = "pnlOptDETC"
        Me.pnlOptDETC.Size = New System.Drawing.Size(260, 30)
        'rdOptDETCHV
        Me.rdOptDETCHV.AutoSize = True
        Me.rdOptDETCHV.Location = New System.Drawing.Point(0, 4)
        Me.rdOptDETCHV.Name = "rdOptDETCHV"
        Me.rdOptDETCHV.Text = "HV side"
        Me.rdOptDETCHV.UseVisualStyleBackColor = True
        'rdOptDETCLV
        Me.rdOptDETCLV.AutoSize = True
        Me.rdOptDETCLV.Location = New System.Drawing.Point(100, 4)
        Me.rdOptDETCLV.Name = "rdOptDETCLV"
        Me.rdOptDETCLV.Text = "LV side"
        Me.rdOptDETCLV.UseVisualStyleBackColor = True
        'ctxMenuTapsDETC
        Me.ctxMenuTapsDETC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTapsAppendDETC, Me.mnuTapsDeleteDETC})
        Me.ctxMenuTapsDETC.Name = "ctxMenuTapsDETC"
        Me.ctxMenuTapsDETC.Size = New System.Drawing.Size(140, 48)
        'mnuTapsAppendDETC
        Me.mnuTapsAppendDETC.Name = "mnuTapsAppendDETC"
        Me.mnuTapsAppendDETC.Size = New System.Drawing.Size(139, 22)
        Me.mnuTapsAppendDETC.Text = "Append tap"
        'mnuTapsDeleteDETC
        Me.mnuTapsDeleteDETC.Name = "mnuTapsDeleteDETC"
        Me.mnuTapsDeleteDETC.Size = New System.Drawing.Size(139, 22)
        Me.mnuTapsDeleteDETC.Text = "Delete tap"
        'griDETCTaps
        Me.griDETCTaps.AllowUserToAddRows = False
        Me.griDETCTaps.AllowUserToDeleteRows = False
        Me.griDETCTaps.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.griDETCTaps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griDETCTaps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDETCNumber, Me.colDETCName, Me.colDETCVoltage, Me.colDETCRWindPresent, Me.colDETCRWind})
        Me.griDETCTaps.ContextMenuStrip = Me.ctxMenuTapsDETC
        Me.griDETCTaps.Location = New System.Drawing.Point(0, 100)
        Me.griDETCTaps.Name = "griDETCTaps"
        Me.griDETCTaps.Size = New System.Drawing.Size(620, 290)
        Me.griDETCTaps.RowHeadersVisible = False
        'colDETCNumber
        Me.colDETCNumber.Name = "colDETCNumber"
        Me.colDETCNumber.Width = 40
        'colDETCName
        Me.colDETCName.Name = "colDETCName"
        Me.colDETCName.Width = 150
        'colDETCVoltage
        Me.colDETCVoltage.Name = "colDETCVoltage"
        Me.colDETCVoltage.Width = 140
        'colDETCRWindPresent
        Me.colDETCRWindPresent.Name = "colDETCRWindPresent"
        Me.colDETCRWindPresent.Width = 100
        'colDETCRWind
        Me.colDETCRWind.Name = "colDETCRWind"
        Me.colDETCRWind.Width = 140
        'gboOil
        Me.gboOil.Controls.Add(Me.lblOilType)
        Me.gboOil.Controls.Add(Me.txtOilType)
        Me.gboOil.Controls.Add(Me.lblOilBDV)
        Me.gboOil.Controls.Add(Me.txtOilBDV)
        Me.gboOil.Controls.Add(Me.lblOilCn)
        Me.gboOil.Controls.Add(Me.txtOilCn)
        Me.gboOil.Controls.Add(Me.lblOilTdn)
        Me.gboOil.Controls.Add(Me.txtOilTdn)
        Me.gboOil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gboOil.Location = New System.Drawing.Point(3, 3)
        Me.gboOil.Name = "gboOil"
        Me.gboOil.Size = New System.Drawing.Size(823, 486)
        Me.gboOil.TabStop = False
        Me.gboOil.Text = "Oil"
        'lblOilType
        Me.lblOilType.AutoSize = True
        Me.lblOilType.Location = New System.Drawing.Point(10, 28)
        Me.lblOilType.Name = "lblOilType"
        Me.lblOilType.Text = "Oil type"
        'txtOilType
        Me.txtOilType.Location = New System.Drawing.Point(120, 25)
        Me.txtOilType.Name = "txtOilType"
        Me.txtOilType.Size = New System.Drawing.Size(200, 22)
        'lblOilBDV
        Me.lblOilBDV.AutoSize = True
        Me.lblOilBDV.Location = New System.Drawing.Point(10, 60)
        Me.lblOilBDV.Name = "lblOilBDV"
        Me.lblOilBDV.Text = "BDV"
        'txtOilBDV
        Me.txtOilBDV.Location = New System.Drawing.Point(120, 57)
        Me.txtOilBDV.Name = "txtOilBDV"
        Me.txtOilBDV.Size = New System.Drawing.Size(200, 22)
        'lblOilCn
        Me.lblOilCn.AutoSize = True
        Me.lblOilCn.Location = New System.Drawing.Point(10, 94)
        Me.lblOilCn.Name = "lblOilCn"
        Me.lblOilCn.Text = "Cn"
        'txtOilCn
        Me.txtOilCn.Location = New System.Drawing.Point(120, 88)
        Me.txtOilCn.Name = "txtOilCn"
        Me.txtOilCn.Size = New System.Drawing.Size(120, 28)
        Me.txtOilCn.PT_TxtUnitsText = "F"
        'lblOilTdn
        Me.lblOilTdn.AutoSize = True
        Me.lblOilTdn.Location = New System.Drawing.Point(10, 126)
        Me.lblOilTdn.Name = "lblOilTdn"
        Me.lblOilTdn.Text = ""
        'txtOilTdn
        Me.txtOilTdn.Location = New System.Drawing.Point(120, 120)
        Me.txtOilTdn.Name = "txtOilTdn"
        Me.txtOilTdn.Size = New System.Drawing.Size(120, 28)
        'chkTolAllTolerances
        Me.chkTolAllTolerances.AutoSize = True
        Me.chkTolAllTolerances.Location = New System.Drawing.Point(26, 20)
        Me.chkTolAllTolerances.Name = "chkTolAllTolerances"
        Me.chkTolAllTolerances.Text = "Tolerances"
        Me.chkTolAllTolerances.UseVisualStyleBackColor = True
        'PnlAllTolerances
        Me.PnlAllTolerances.Controls.Add(Me.chkTolRatio)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolRatio)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolRatio)
        Me.PnlAllTolerances.Controls.Add(Me.chkTolResistance)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolResistance)
        Me.PnlAllTolerances.Controls.Add(Me.txtTolResistance)
        Me.PnlAllTolerances.Controls.Add(Me.PnlTolerancesTd)
        Me.PnlAllTolerances.Location = New System.Drawing.Point(26, 53)
        Me.PnlAllTolerances.Name = "PnlAllTolerances"
        Me.PnlAllTolerances.Size = New System.Drawing.Size(647, 80)
        'chkTolRatio
        Me.chkTolRatio.AutoSize = True
        Me.chkTolRatio.Location = New System.Drawing.Point(3, 4)
        Me.chkTolRatio.Name = "chkTolRatio"
        Me.chkTolRatio.Text = "Ratio"
        Me.chkTolRatio.UseVisualStyleBackColor = True
        'lblTolRatio
        Me.lblTolRatio.AutoSize = True
        Me.lblTolRatio.Location = New System.Drawing.Point(150, 6)
        Me.lblTolRatio.Name = "lblTolRatio"
        Me.lblTolRatio.Text = "±"
        'txtTolRatio
        Me.txtTolRatio.Location = New System.Drawing.Point(173, 0)
        Me.txtTolRatio.Name = "txtTolRatio"
        Me.txtTolRatio.Size = New System.Drawing.Size(100, 28)
        Me.txtTolRatio.PT_TxtUnitsText = "%"
        'chkTolResistance
        Me.chkTolResistance.AutoSize = True
        Me.chkTolResistance.Location = New System.Drawing.Point(3, 38)
        Me.chkTolResistance.Name = "chkTolResistance"
        Me.chkTolResistance.Text = "Resistance"
        Me.chkTolResistance.UseVisualStyleBackColor = True
        'lblTolResistance
        Me.lblTolResistance.AutoSize = True
        Me.lblTolResistance.Location = New System.Drawing.Point(150, 40)
        Me.lblTolResistance.Name = "lblTolResistance"
        Me.lblTolResistance.Text = "±"
        'txtTolResistance
        Me.txtTolResistance.Location = New System.Drawing.Point(173, 34)
        Me.txtTolResistance.Name = "txtTolResistance"
        Me.txtTolResistance.Size = New System.Drawing.Size(100, 28)
        Me.txtTolResistance.PT_TxtUnitsText = "%"
        'PnlTolerancesTd
        Me.PnlTolerancesTd.Controls.Add(Me.chkTolCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.lblTolCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolCapacitance)
        Me.PnlTolerancesTd.Controls.Add(Me.chkTolDF)
        Me.PnlTolerancesTd.Controls.Add(Me.lblTolDF)
        Me.PnlTolerancesTd.Controls.Add(Me.txtTolDF)
        Me.PnlTolerancesTd.Location = New System.Drawing.Point(313, 0)
        Me.PnlTolerancesTd.Name = "PnlTolerancesTd"
        Me.PnlTolerancesTd.Size = New System.Drawing.Size(330, 70)
        'chkTolCapacitance
        Me.chkTolCapacitance.AutoSize = True
        Me.chkTolCapacitance.Location = New System.Drawing.Point(3, 4)
        Me.chkTolCapacitance.Name = "chkTolCapacitance"
        Me.chkTolCapacitance.Text = "Capacitance"
        Me.chkTolCapacitance.UseVisualStyleBackColor = True
        'lblTolCapacitance
        Me.lblTolCapacitance.AutoSize = True
        Me.lblTolCapacitance.Location = New System.Drawing.Point(170, 6)
        Me.lblTolCapacitance.Name = "lblTolCapacitance"
        Me.lblTolCapacitance.Text = "±"
        'txtTolCapacitance
        Me.txtTolCapacitance.Location = New System.Drawing.Point(190, 0)
        Me.txtTolCapacitance.Name = "txtTolCapacitance"
        Me.txtTolCapacitance.Size = New System.Drawing.Size(100, 28)
        Me.txtTolCapacitance.PT_TxtUnitsText = "%"
        'chkTolDF
        Me.chkTolDF.AutoSize = True
        Me.chkTolDF.Location = New System.Drawing.Point(3, 40)
        Me.chkTolDF.Name = "chkTolDF"
        Me.chkTolDF.Text = ""
        Me.chkTolDF.UseVisualStyleBackColor = True
        'lblTolDF
        Me.lblTolDF.AutoSize = True
        Me.lblTolDF.Location = New System.Drawing.Point(170, 42)
        Me.lblTolDF.Name = "lblTolDF"
        Me.lblTolDF.Text = "±"
        'txtTolDF
        Me.txtTolDF.Location = New System.Drawing.Point(190, 36)
        Me.txtTolDF.Name = "txtTolDF"
        Me.txtTolDF.Size = New System.Drawing.Size(100, 28)
        'ucPTHeader
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.tcPTHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucPTHeader"
        Me.Size = New System.Drawing.Size(867, 570)
        Me.ctxMenuTapsOLTC.ResumeLayout(False)
        CType(Me.griOLTCTaps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenuTapsDETC.ResumeLayout(False)
        CType(Me.griDETCTaps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcPTHeader.ResumeLayout(False)
        Me.tbpgDescription.ResumeLayout(False)
        Me.tbpgDescription.PerformLayout()
        Me.tbpgNominals.ResumeLayout(False)
        Me.tbpgNominals.PerformLayout()
        Me.tbpgTolerances.ResumeLayout(False)
        Me.tbpgTolerances.PerformLayout()
        Me.tcNominals.ResumeLayout(False)
        Me.tbpgWindings.ResumeLayout(False)
        Me.tbpgWindings.PerformLayout()
        Me.tbpgBushings.ResumeLayout(False)
        Me.tbpgBushings.PerformLayout()
        Me.tbpgOLTC.ResumeLayout(False)
        Me.tbpgOLTC.PerformLayout()
        Me.tbpgDETC.ResumeLayout(False)
        Me.tbpgDETC.PerformLayout()
        Me.tbpgOIL.ResumeLayout(False)
        Me.tbpgOIL.PerformLayout()
        Me.gboPhases.ResumeLayout(False)
        Me.gboPhases.PerformLayout()
        Me.gboRatings.ResumeLayout(False)
        Me.gboRatings.PerformLayout()
        Me.PnlPTConfiguration.ResumeLayout(False)
        Me.PnlPTConfiguration.PerformLayout()
        Me.gboTanDelta.ResumeLayout(False)
        Me.gboTanDelta.PerformLayout()
        Me.gboLeakageReact.ResumeLayout(False)
        Me.gboLeakageReact.PerformLayout()
        Me.gboBushings.ResumeLayout(False)
        Me.gboBushings.PerformLayout()
        Me.gboOLTC.ResumeLayout(False)
        Me.gboOLTC.PerformLayout()
        Me.pnlOLTC.ResumeLayout(False)
        Me.pnlOLTC.PerformLayout()
        Me.pnlOptOLTC.ResumeLayout(False)
        Me.pnlOptOLTC.PerformLayout()
        Me.gboDETC.ResumeLayout(False)
        Me.gboDETC.PerformLayout()
        Me.pnlDETC.ResumeLayout(False)
        Me.pnlDETC.PerformLayout()
        Me.pnlOptDETC.ResumeLayout(False)
        Me.pnlOptDETC.PerformLayout()
        Me.gboOil.ResumeLayout(False)
        Me.gboOil.PerformLayout()
        Me.PnlAllTolerances.ResumeLayout(False)
        Me.PnlAllTolerances.PerformLayout()
        Me.PnlTolerancesTd.ResumeLayout(False)
        Me.PnlTolerancesTd.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents tcPTHeader As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgDescription As System.Windows.Forms.TabPage
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtOperator As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblFeeder As System.Windows.Forms.Label
    Friend WithEvents lblSubstation As System.Windows.Forms.Label
    Friend WithEvents txtFeeder As System.Windows.Forms.TextBox
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtSubstation As System.Windows.Forms.TextBox
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents txtManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents tbpgNominals As System.Windows.Forms.TabPage
    Friend WithEvents tbpgTolerances As System.Windows.Forms.TabPage
    Friend WithEvents lblTolDF As Label
    Friend WithEvents chkTolDF As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolRatio As Label
    Friend WithEvents chkTolRatio As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolCapacitance As Label
    Friend WithEvents lblTolResistance As Label
    Friend WithEvents chkTolCapacitance As System.Windows.Forms.CheckBox
    Friend WithEvents chkTolResistance As System.Windows.Forms.CheckBox
    Friend WithEvents chkTolAllTolerances As System.Windows.Forms.CheckBox
    Friend WithEvents txtTolDF As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolCapacitance As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolResistance As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents tcNominals As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgWindings As System.Windows.Forms.TabPage
    Friend WithEvents gboPhases As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPTOnePhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbPTWindings As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblPhases As System.Windows.Forms.Label
    Friend WithEvents cmbPTPhases As DPFormLibraryNS.FlatComboBox
    Friend WithEvents tbpgBushings As System.Windows.Forms.TabPage
    Friend WithEvents gboRatings As System.Windows.Forms.GroupBox
    Friend WithEvents cmbGroupNumberTertiary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbGroupNumberSecondary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbGroupTertiary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblPTConfVectorGroup As System.Windows.Forms.Label
    Friend WithEvents cmbGroupSecondary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbGroupPrimary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTertiaryVoltage As System.Windows.Forms.Label
    Friend WithEvents lblNominalPower As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryVoltage As System.Windows.Forms.Label
    Friend WithEvents lblSecondaryVoltage As System.Windows.Forms.Label
    Friend WithEvents txtNominalPower As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPrimaryVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTertiaryVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents txtSecondaryVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents lblPTConfZeroSeq As Label
    Friend WithEvents txtZeroSeqTer As Ext_Controls.Ext_Textbox
    Friend WithEvents txtZeroSeqSec As Ext_Controls.Ext_Textbox
    Friend WithEvents txtZeroSeqPrim As Ext_Controls.Ext_Textbox
    Friend WithEvents gboTanDelta As System.Windows.Forms.GroupBox
    Friend WithEvents lblTDTdn As System.Windows.Forms.Label
    Friend WithEvents txtTDnTGnd As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTDnLvGnd As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTDnHvGnd As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTDnHvT As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTDnLvT As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTDnHvLv As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTDCn As System.Windows.Forms.Label
    Friend WithEvents lblCnTGnd As System.Windows.Forms.Label
    Friend WithEvents lblCnLvGnd As System.Windows.Forms.Label
    Friend WithEvents txtCnTGnd As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCnLvGnd As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCnHvGnd As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCnHvT As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCnLvT As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCnHvLv As Ext_Controls.Ext_Textbox
    Friend WithEvents lblCnHvGnd As System.Windows.Forms.Label
    Friend WithEvents lblCnHvLv As System.Windows.Forms.Label
    Friend WithEvents lblCnLvT As System.Windows.Forms.Label
    Friend WithEvents lblCnHvT As System.Windows.Forms.Label
    Friend WithEvents gboLeakageReact As System.Windows.Forms.GroupBox
    Friend WithEvents lblLkReac3PhEq As System.Windows.Forms.Label
    Friend WithEvents lblWLoss1ph As Label
    Friend WithEvents txtWLoss1ph As Ext_Controls.Ext_Textbox
    Friend WithEvents txtZpu1ph As Ext_Controls.Ext_Textbox
End Class
