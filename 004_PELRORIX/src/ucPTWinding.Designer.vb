Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPTWinding
    Inherits System.Windows.Forms.UserControl

    'Dispose overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPTWinding))
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomResistance = New Ext_Controls.Ext_Textbox()
        Me.lblNomResistance = New System.Windows.Forms.Label()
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
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.txtResStdDev = New Ext_Controls.Ext_Textbox()
        Me.txtResTime = New Ext_Controls.Ext_Textbox()
        Me.txtResCompensatedRes = New Ext_Controls.Ext_Textbox()
        Me.txtResMeasuredRes = New Ext_Controls.Ext_Textbox()
        Me.lblResStdDev = New System.Windows.Forms.Label()
        Me.lblResMeasuredRes = New System.Windows.Forms.Label()
        Me.lblResCompensatedRes = New System.Windows.Forms.Label()
        Me.lblResTime = New System.Windows.Forms.Label()
        Me.PnlCTWinding = New System.Windows.Forms.Panel()
        Me.gboLimits = New System.Windows.Forms.GroupBox()
        Me.txtTestMaxRes = New Ext_Controls.Ext_Textbox()
        Me.txtTestMinRes = New Ext_Controls.Ext_Textbox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.gboMeasures = New System.Windows.Forms.GroupBox()
        Me.rbVoltage300 = New System.Windows.Forms.RadioButton()
        Me.rbVoltage10 = New System.Windows.Forms.RadioButton()
        Me.txtMeasVoltageDC = New Ext_Controls.Ext_Textbox()
        Me.txtMeasCurrentDC = New Ext_Controls.Ext_Textbox()
        Me.lblMeasCurrentDC = New System.Windows.Forms.Label()
        Me.lblMeasVoltageDC = New System.Windows.Forms.Label()
        Me.gboTestValues = New System.Windows.Forms.GroupBox()
        Me.txtTestI = New Ext_Controls.Ext_Textbox()
        Me.cmbTestRange = New DPFormLibraryNS.FlatComboBox()
        Me.lblTestRange = New System.Windows.Forms.Label()
        Me.lblTestI = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnKeepValues = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.UcFlash1 = New PELRORIX.ucFlash()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnRemoveTap = New System.Windows.Forms.Button()
        Me.btnAddTap = New System.Windows.Forms.Button()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.Ext_Seconds = New Ext_Controls.Ext_Textbox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.gboNominal.SuspendLayout()
        Me.gboCompensation.SuspendLayout()
        Me.gboResults.SuspendLayout()
        Me.PnlCTWinding.SuspendLayout()
        Me.gboLimits.SuspendLayout()
        Me.gboMeasures.SuspendLayout()
        Me.gboTestValues.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboNominal
        '
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomResistance)
        Me.gboNominal.Controls.Add(Me.lblNomResistance)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 0)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(317, 95)
        Me.gboNominal.TabIndex = 0
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomResistance
        '
        Me.txtNomResistance.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomResistance.Location = New System.Drawing.Point(168, 26)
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
        Me.txtNomResistance.PT_TxtMaxValue = 10000.0R
        Me.txtNomResistance.PT_TxtMinValue = 0.0R
        Me.txtNomResistance.PT_TxtPrecision = 3
        Me.txtNomResistance.PT_TxtReadOnly = False
        Me.txtNomResistance.PT_TxtUnitsText = "Ω"
        Me.txtNomResistance.PT_TxtValue = 1000.0R
        Me.txtNomResistance.Size = New System.Drawing.Size(139, 28)
        Me.txtNomResistance.TabIndex = 6
        '
        'lblNomResistance
        '
        Me.lblNomResistance.AutoSize = True
        Me.lblNomResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomResistance.Location = New System.Drawing.Point(6, 32)
        Me.lblNomResistance.Name = "lblNomResistance"
        Me.lblNomResistance.Size = New System.Drawing.Size(111, 14)
        Me.lblNomResistance.TabIndex = 4
        Me.lblNomResistance.Text = "Nominal resistance:"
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
        Me.gboCompensation.Location = New System.Drawing.Point(0, 203)
        Me.gboCompensation.Name = "gboCompensation"
        Me.gboCompensation.Size = New System.Drawing.Size(695, 124)
        Me.gboCompensation.TabIndex = 4
        Me.gboCompensation.TabStop = False
        Me.gboCompensation.Text = " Compensation "
        '
        'txtTempReferenceTemp
        '
        Me.txtTempReferenceTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtTempReferenceTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempReferenceTemp.Location = New System.Drawing.Point(483, 88)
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
        Me.txtTempReferenceTemp.Size = New System.Drawing.Size(139, 28)
        Me.txtTempReferenceTemp.TabIndex = 11
        '
        'txtTempAmbientTemp
        '
        Me.txtTempAmbientTemp.BackColor = System.Drawing.SystemColors.Control
        Me.txtTempAmbientTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempAmbientTemp.Location = New System.Drawing.Point(482, 54)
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
        Me.txtTempAmbientTemp.Size = New System.Drawing.Size(139, 28)
        Me.txtTempAmbientTemp.TabIndex = 9
        '
        'cmbMaterial
        '
        Me.cmbMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaterial.FormattingEnabled = True
        Me.cmbMaterial.Location = New System.Drawing.Point(483, 26)
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(139, 22)
        Me.cmbMaterial.TabIndex = 5
        '
        'lblMaterial
        '
        Me.lblMaterial.AutoSize = True
        Me.lblMaterial.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaterial.Location = New System.Drawing.Point(325, 29)
        Me.lblMaterial.Name = "lblMaterial"
        Me.lblMaterial.Size = New System.Drawing.Size(52, 14)
        Me.lblMaterial.TabIndex = 6
        Me.lblMaterial.Text = "Material:"
        '
        'rdTempCelsius
        '
        Me.rdTempCelsius.AutoSize = True
        Me.rdTempCelsius.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdTempCelsius.Location = New System.Drawing.Point(38, 93)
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
        Me.rdTempFahrenheit.Location = New System.Drawing.Point(38, 58)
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
        Me.chkTempCompensation.Location = New System.Drawing.Point(13, 28)
        Me.chkTempCompensation.Name = "chkTempCompensation"
        Me.chkTempCompensation.Size = New System.Drawing.Size(178, 18)
        Me.chkTempCompensation.TabIndex = 0
        Me.chkTempCompensation.Text = "Temperature compensation"
        Me.chkTempCompensation.UseVisualStyleBackColor = True
        '
        'lblTempAmbientTemp
        '
        Me.lblTempAmbientTemp.AutoSize = True
        Me.lblTempAmbientTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempAmbientTemp.Location = New System.Drawing.Point(325, 60)
        Me.lblTempAmbientTemp.Name = "lblTempAmbientTemp"
        Me.lblTempAmbientTemp.Size = New System.Drawing.Size(130, 14)
        Me.lblTempAmbientTemp.TabIndex = 0
        Me.lblTempAmbientTemp.Text = "Ambient temperature:"
        '
        'lblTempReferenceTemp
        '
        Me.lblTempReferenceTemp.AutoSize = True
        Me.lblTempReferenceTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempReferenceTemp.Location = New System.Drawing.Point(325, 95)
        Me.lblTempReferenceTemp.Name = "lblTempReferenceTemp"
        Me.lblTempReferenceTemp.Size = New System.Drawing.Size(140, 14)
        Me.lblTempReferenceTemp.TabIndex = 2
        Me.lblTempReferenceTemp.Text = "Reference temperature:"
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.txtResStdDev)
        Me.gboResults.Controls.Add(Me.txtResTime)
        Me.gboResults.Controls.Add(Me.txtResCompensatedRes)
        Me.gboResults.Controls.Add(Me.txtResMeasuredRes)
        Me.gboResults.Controls.Add(Me.lblResStdDev)
        Me.gboResults.Controls.Add(Me.lblResMeasuredRes)
        Me.gboResults.Controls.Add(Me.lblResCompensatedRes)
        Me.gboResults.Controls.Add(Me.lblResTime)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(0, 326)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(695, 89)
        Me.gboResults.TabIndex = 5
        Me.gboResults.TabStop = False
        Me.gboResults.Text = " Results "
        '
        'txtResStdDev
        '
        Me.txtResStdDev.BackColor = System.Drawing.SystemColors.Control
        Me.txtResStdDev.Enabled = False
        Me.txtResStdDev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStdDev.Location = New System.Drawing.Point(482, 55)
        Me.txtResStdDev.Name = "txtResStdDev"
        Me.txtResStdDev.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResStdDev.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResStdDev.PT_CtrlBlinkTime = 300
        Me.txtResStdDev.PT_CtrlEnableBlink = False
        Me.txtResStdDev.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResStdDev.PT_CtrlHasFocus = False
        Me.txtResStdDev.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResStdDev.PT_Multiplier = 1.0R
        Me.txtResStdDev.PT_ShowBackground = True
        Me.txtResStdDev.PT_ShowBtnCopy = False
        Me.txtResStdDev.PT_SourceValue = 0.0R
        Me.txtResStdDev.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResStdDev.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResStdDev.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResStdDev.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResStdDev.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStdDev.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResStdDev.PT_TxtFormatPrecision = 1
        Me.txtResStdDev.PT_TxtIncStepsBig = 1.0R
        Me.txtResStdDev.PT_TxtIncStepsLittle = 0.1R
        Me.txtResStdDev.PT_TxtMaxValue = 9999999.0R
        Me.txtResStdDev.PT_TxtMinValue = -9999999.0R
        Me.txtResStdDev.PT_TxtPrecision = 1
        Me.txtResStdDev.PT_TxtReadOnly = False
        Me.txtResStdDev.PT_TxtUnitsText = "%"
        Me.txtResStdDev.PT_TxtValue = 0.0R
        Me.txtResStdDev.Size = New System.Drawing.Size(139, 28)
        Me.txtResStdDev.TabIndex = 13
        '
        'txtResTime
        '
        Me.txtResTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtResTime.Enabled = False
        Me.txtResTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResTime.Location = New System.Drawing.Point(482, 21)
        Me.txtResTime.Name = "txtResTime"
        Me.txtResTime.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResTime.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResTime.PT_CtrlBlinkTime = 300
        Me.txtResTime.PT_CtrlEnableBlink = False
        Me.txtResTime.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResTime.PT_CtrlHasFocus = False
        Me.txtResTime.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResTime.PT_Multiplier = 1.0R
        Me.txtResTime.PT_ShowBackground = True
        Me.txtResTime.PT_ShowBtnCopy = False
        Me.txtResTime.PT_SourceValue = 0.0R
        Me.txtResTime.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResTime.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResTime.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResTime.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResTime.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResTime.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResTime.PT_TxtFormatPrecision = 1
        Me.txtResTime.PT_TxtIncStepsBig = 1.0R
        Me.txtResTime.PT_TxtIncStepsLittle = 0.1R
        Me.txtResTime.PT_TxtMaxValue = 9999999.0R
        Me.txtResTime.PT_TxtMinValue = 0.0R
        Me.txtResTime.PT_TxtPrecision = 1
        Me.txtResTime.PT_TxtReadOnly = False
        Me.txtResTime.PT_TxtUnitsText = "s"
        Me.txtResTime.PT_TxtValue = 0.0R
        Me.txtResTime.Size = New System.Drawing.Size(139, 28)
        Me.txtResTime.TabIndex = 12
        '
        'txtResCompensatedRes
        '
        Me.txtResCompensatedRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtResCompensatedRes.Enabled = False
        Me.txtResCompensatedRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCompensatedRes.Location = New System.Drawing.Point(168, 55)
        Me.txtResCompensatedRes.Name = "txtResCompensatedRes"
        Me.txtResCompensatedRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResCompensatedRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResCompensatedRes.PT_CtrlBlinkTime = 300
        Me.txtResCompensatedRes.PT_CtrlEnableBlink = False
        Me.txtResCompensatedRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCompensatedRes.PT_CtrlHasFocus = False
        Me.txtResCompensatedRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResCompensatedRes.PT_Multiplier = 1.0R
        Me.txtResCompensatedRes.PT_ShowBackground = True
        Me.txtResCompensatedRes.PT_ShowBtnCopy = False
        Me.txtResCompensatedRes.PT_SourceValue = 0.0R
        Me.txtResCompensatedRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResCompensatedRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResCompensatedRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResCompensatedRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResCompensatedRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResCompensatedRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResCompensatedRes.PT_TxtFormatPrecision = 4
        Me.txtResCompensatedRes.PT_TxtIncStepsBig = 1.0R
        Me.txtResCompensatedRes.PT_TxtIncStepsLittle = 0.1R
        Me.txtResCompensatedRes.PT_TxtMaxValue = 9999999.0R
        Me.txtResCompensatedRes.PT_TxtMinValue = -9999999.0R
        Me.txtResCompensatedRes.PT_TxtPrecision = 4
        Me.txtResCompensatedRes.PT_TxtReadOnly = False
        Me.txtResCompensatedRes.PT_TxtUnitsText = "Ω"
        Me.txtResCompensatedRes.PT_TxtValue = 0.0R
        Me.txtResCompensatedRes.Size = New System.Drawing.Size(139, 28)
        Me.txtResCompensatedRes.TabIndex = 11
        '
        'txtResMeasuredRes
        '
        Me.txtResMeasuredRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes.Enabled = False
        Me.txtResMeasuredRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasuredRes.Location = New System.Drawing.Point(168, 21)
        Me.txtResMeasuredRes.Name = "txtResMeasuredRes"
        Me.txtResMeasuredRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResMeasuredRes.PT_CtrlBlinkTime = 300
        Me.txtResMeasuredRes.PT_CtrlEnableBlink = False
        Me.txtResMeasuredRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasuredRes.PT_CtrlHasFocus = False
        Me.txtResMeasuredRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResMeasuredRes.PT_Multiplier = 1.0R
        Me.txtResMeasuredRes.PT_ShowBackground = True
        Me.txtResMeasuredRes.PT_ShowBtnCopy = False
        Me.txtResMeasuredRes.PT_SourceValue = 0.0R
        Me.txtResMeasuredRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResMeasuredRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResMeasuredRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResMeasuredRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResMeasuredRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResMeasuredRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResMeasuredRes.PT_TxtFormatPrecision = 4
        Me.txtResMeasuredRes.PT_TxtIncStepsBig = 1.0R
        Me.txtResMeasuredRes.PT_TxtIncStepsLittle = 0.1R
        Me.txtResMeasuredRes.PT_TxtMaxValue = 9999999.0R
        Me.txtResMeasuredRes.PT_TxtMinValue = -9999999.0R
        Me.txtResMeasuredRes.PT_TxtPrecision = 4
        Me.txtResMeasuredRes.PT_TxtReadOnly = False
        Me.txtResMeasuredRes.PT_TxtUnitsText = "Ω"
        Me.txtResMeasuredRes.PT_TxtValue = 0.0R
        Me.txtResMeasuredRes.Size = New System.Drawing.Size(139, 28)
        Me.txtResMeasuredRes.TabIndex = 10
        '
        'lblResStdDev
        '
        Me.lblResStdDev.AutoSize = True
        Me.lblResStdDev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStdDev.Location = New System.Drawing.Point(328, 60)
        Me.lblResStdDev.Name = "lblResStdDev"
        Me.lblResStdDev.Size = New System.Drawing.Size(61, 14)
        Me.lblResStdDev.TabIndex = 6
        Me.lblResStdDev.Text = "Deviation:"
        '
        'lblResMeasuredRes
        '
        Me.lblResMeasuredRes.AutoSize = True
        Me.lblResMeasuredRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResMeasuredRes.Location = New System.Drawing.Point(9, 26)
        Me.lblResMeasuredRes.Name = "lblResMeasuredRes"
        Me.lblResMeasuredRes.Size = New System.Drawing.Size(121, 14)
        Me.lblResMeasuredRes.TabIndex = 4
        Me.lblResMeasuredRes.Text = "Measured resistance:"
        '
        'lblResCompensatedRes
        '
        Me.lblResCompensatedRes.AutoSize = True
        Me.lblResCompensatedRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResCompensatedRes.Location = New System.Drawing.Point(9, 60)
        Me.lblResCompensatedRes.Name = "lblResCompensatedRes"
        Me.lblResCompensatedRes.Size = New System.Drawing.Size(144, 14)
        Me.lblResCompensatedRes.TabIndex = 0
        Me.lblResCompensatedRes.Text = "Compensated resistance:"
        '
        'lblResTime
        '
        Me.lblResTime.AutoSize = True
        Me.lblResTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResTime.Location = New System.Drawing.Point(325, 26)
        Me.lblResTime.Name = "lblResTime"
        Me.lblResTime.Size = New System.Drawing.Size(64, 14)
        Me.lblResTime.TabIndex = 2
        Me.lblResTime.Text = "Test time:"
        '
        'PnlCTWinding
        '
        Me.PnlCTWinding.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlCTWinding.Controls.Add(Me.gboLimits)
        Me.PnlCTWinding.Controls.Add(Me.gboMeasures)
        Me.PnlCTWinding.Controls.Add(Me.gboTestValues)
        Me.PnlCTWinding.Controls.Add(Me.gboNominal)
        Me.PnlCTWinding.Controls.Add(Me.gboResults)
        Me.PnlCTWinding.Controls.Add(Me.gboCompensation)
        Me.PnlCTWinding.Location = New System.Drawing.Point(0, 144)
        Me.PnlCTWinding.Name = "PnlCTWinding"
        Me.PnlCTWinding.Size = New System.Drawing.Size(694, 418)
        Me.PnlCTWinding.TabIndex = 6
        '
        'gboLimits
        '
        Me.gboLimits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboLimits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.gboLimits.Controls.Add(Me.txtTestMaxRes)
        Me.gboLimits.Controls.Add(Me.txtTestMinRes)
        Me.gboLimits.Controls.Add(Me.Label6)
        Me.gboLimits.Controls.Add(Me.Label17)
        Me.gboLimits.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboLimits.Location = New System.Drawing.Point(315, 95)
        Me.gboLimits.Name = "gboLimits"
        Me.gboLimits.Size = New System.Drawing.Size(380, 110)
        Me.gboLimits.TabIndex = 42
        Me.gboLimits.TabStop = False
        Me.gboLimits.Text = " Limits "
        '
        'txtTestMaxRes
        '
        Me.txtTestMaxRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestMaxRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMaxRes.Location = New System.Drawing.Point(168, 55)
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
        Me.txtTestMaxRes.PT_TxtMaxValue = 10000.0R
        Me.txtTestMaxRes.PT_TxtMinValue = 0.0R
        Me.txtTestMaxRes.PT_TxtPrecision = 3
        Me.txtTestMaxRes.PT_TxtReadOnly = False
        Me.txtTestMaxRes.PT_TxtUnitsText = "Ω"
        Me.txtTestMaxRes.PT_TxtValue = 0.0R
        Me.txtTestMaxRes.Size = New System.Drawing.Size(139, 28)
        Me.txtTestMaxRes.TabIndex = 9
        '
        'txtTestMinRes
        '
        Me.txtTestMinRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestMinRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMinRes.Location = New System.Drawing.Point(167, 21)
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
        Me.txtTestMinRes.PT_TxtMaxValue = 10000.0R
        Me.txtTestMinRes.PT_TxtMinValue = 0.0R
        Me.txtTestMinRes.PT_TxtPrecision = 3
        Me.txtTestMinRes.PT_TxtReadOnly = False
        Me.txtTestMinRes.PT_TxtUnitsText = "Ω"
        Me.txtTestMinRes.PT_TxtValue = 0.0R
        Me.txtTestMinRes.Size = New System.Drawing.Size(139, 28)
        Me.txtTestMinRes.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 14)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Max resistance:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 14)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Min resistance:"
        '
        'gboMeasures
        '
        Me.gboMeasures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.gboMeasures.Controls.Add(Me.rbVoltage300)
        Me.gboMeasures.Controls.Add(Me.rbVoltage10)
        Me.gboMeasures.Controls.Add(Me.txtMeasVoltageDC)
        Me.gboMeasures.Controls.Add(Me.txtMeasCurrentDC)
        Me.gboMeasures.Controls.Add(Me.lblMeasCurrentDC)
        Me.gboMeasures.Controls.Add(Me.lblMeasVoltageDC)
        Me.gboMeasures.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboMeasures.Location = New System.Drawing.Point(0, 95)
        Me.gboMeasures.Name = "gboMeasures"
        Me.gboMeasures.Size = New System.Drawing.Size(317, 110)
        Me.gboMeasures.TabIndex = 41
        Me.gboMeasures.TabStop = False
        Me.gboMeasures.Text = " Measured "
        '
        'rbVoltage300
        '
        Me.rbVoltage300.AutoSize = True
        Me.rbVoltage300.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVoltage300.Location = New System.Drawing.Point(253, 86)
        Me.rbVoltage300.Name = "rbVoltage300"
        Me.rbVoltage300.Size = New System.Drawing.Size(54, 18)
        Me.rbVoltage300.TabIndex = 12
        Me.rbVoltage300.Text = "300V"
        Me.rbVoltage300.UseVisualStyleBackColor = True
        '
        'rbVoltage10
        '
        Me.rbVoltage10.AutoSize = True
        Me.rbVoltage10.Checked = True
        Me.rbVoltage10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVoltage10.Location = New System.Drawing.Point(168, 86)
        Me.rbVoltage10.Name = "rbVoltage10"
        Me.rbVoltage10.Size = New System.Drawing.Size(47, 18)
        Me.rbVoltage10.TabIndex = 11
        Me.rbVoltage10.TabStop = True
        Me.rbVoltage10.Text = "10V"
        Me.rbVoltage10.UseVisualStyleBackColor = True
        '
        'txtMeasVoltageDC
        '
        Me.txtMeasVoltageDC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasVoltageDC.Enabled = False
        Me.txtMeasVoltageDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageDC.Location = New System.Drawing.Point(168, 55)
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
        Me.txtMeasVoltageDC.PT_SourceValue = 0.0R
        Me.txtMeasVoltageDC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasVoltageDC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasVoltageDC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageDC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasVoltageDC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasVoltageDC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasVoltageDC.PT_TxtFormatPrecision = 3
        Me.txtMeasVoltageDC.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasVoltageDC.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasVoltageDC.PT_TxtMaxValue = 999999.0R
        Me.txtMeasVoltageDC.PT_TxtMinValue = 0.0R
        Me.txtMeasVoltageDC.PT_TxtPrecision = 3
        Me.txtMeasVoltageDC.PT_TxtReadOnly = False
        Me.txtMeasVoltageDC.PT_TxtUnitsText = "V"
        Me.txtMeasVoltageDC.PT_TxtValue = 0.0R
        Me.txtMeasVoltageDC.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasVoltageDC.TabIndex = 10
        '
        'txtMeasCurrentDC
        '
        Me.txtMeasCurrentDC.BackColor = System.Drawing.SystemColors.Control
        Me.txtMeasCurrentDC.Enabled = False
        Me.txtMeasCurrentDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentDC.Location = New System.Drawing.Point(168, 21)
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
        Me.txtMeasCurrentDC.PT_SourceValue = 0.0R
        Me.txtMeasCurrentDC.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMeasCurrentDC.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtMeasCurrentDC.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentDC.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtMeasCurrentDC.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeasCurrentDC.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMeasCurrentDC.PT_TxtFormatPrecision = 3
        Me.txtMeasCurrentDC.PT_TxtIncStepsBig = 1.0R
        Me.txtMeasCurrentDC.PT_TxtIncStepsLittle = 0.1R
        Me.txtMeasCurrentDC.PT_TxtMaxValue = 1000.0R
        Me.txtMeasCurrentDC.PT_TxtMinValue = 0.0R
        Me.txtMeasCurrentDC.PT_TxtPrecision = 3
        Me.txtMeasCurrentDC.PT_TxtReadOnly = False
        Me.txtMeasCurrentDC.PT_TxtUnitsText = "A"
        Me.txtMeasCurrentDC.PT_TxtValue = 0.0R
        Me.txtMeasCurrentDC.Size = New System.Drawing.Size(139, 28)
        Me.txtMeasCurrentDC.TabIndex = 9
        '
        'lblMeasCurrentDC
        '
        Me.lblMeasCurrentDC.AutoSize = True
        Me.lblMeasCurrentDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasCurrentDC.Location = New System.Drawing.Point(10, 26)
        Me.lblMeasCurrentDC.Name = "lblMeasCurrentDC"
        Me.lblMeasCurrentDC.Size = New System.Drawing.Size(71, 14)
        Me.lblMeasCurrentDC.TabIndex = 4
        Me.lblMeasCurrentDC.Text = "Current DC:"
        '
        'lblMeasVoltageDC
        '
        Me.lblMeasVoltageDC.AutoSize = True
        Me.lblMeasVoltageDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMeasVoltageDC.Location = New System.Drawing.Point(10, 60)
        Me.lblMeasVoltageDC.Name = "lblMeasVoltageDC"
        Me.lblMeasVoltageDC.Size = New System.Drawing.Size(72, 14)
        Me.lblMeasVoltageDC.TabIndex = 0
        Me.lblMeasVoltageDC.Text = "Voltage DC:"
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
        Me.gboTestValues.Location = New System.Drawing.Point(315, 0)
        Me.gboTestValues.Name = "gboTestValues"
        Me.gboTestValues.Size = New System.Drawing.Size(380, 95)
        Me.gboTestValues.TabIndex = 6
        Me.gboTestValues.TabStop = False
        Me.gboTestValues.Text = " Test values "
        '
        'txtTestI
        '
        Me.txtTestI.BackColor = System.Drawing.SystemColors.Control
        Me.txtTestI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestI.Location = New System.Drawing.Point(168, 60)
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
        Me.txtTestI.PT_TxtMaxValue = 100.0R
        Me.txtTestI.PT_TxtMinValue = 0.0R
        Me.txtTestI.PT_TxtPrecision = 3
        Me.txtTestI.PT_TxtReadOnly = False
        Me.txtTestI.PT_TxtUnitsText = "A"
        Me.txtTestI.PT_TxtValue = 6.0R
        Me.txtTestI.Size = New System.Drawing.Size(139, 28)
        Me.txtTestI.TabIndex = 7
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
        Me.Panel2.Size = New System.Drawing.Size(694, 75)
        Me.Panel2.TabIndex = 39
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
        Me.UcFlash1.Location = New System.Drawing.Point(608, 0)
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
        'lblExecuted
        '
        Me.lblExecuted.ImageIndex = 0
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(480, 102)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(40, 40)
        Me.lblExecuted.TabIndex = 50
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
        Me.lblEvaluated.Location = New System.Drawing.Point(538, 102)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(40, 40)
        Me.lblEvaluated.TabIndex = 49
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
        Me.lblHeader.Size = New System.Drawing.Size(697, 24)
        Me.lblHeader.TabIndex = 47
        Me.lblHeader.Text = "PTs - Winding Resistance"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Location = New System.Drawing.Point(174, 113)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(108, 18)
        Me.chkAuto.TabIndex = 51
        Me.chkAuto.Text = "Automatic test"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'Ext_Seconds
        '
        Me.Ext_Seconds.BackColor = System.Drawing.SystemColors.Control
        Me.Ext_Seconds.Enabled = False
        Me.Ext_Seconds.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ext_Seconds.Location = New System.Drawing.Point(317, 110)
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
        Me.Ext_Seconds.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(0, 106)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(32, 32)
        Me.btnHelp.TabIndex = 53
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ucPTWinding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Ext_Seconds)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PnlCTWinding)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucPTWinding"
        Me.Size = New System.Drawing.Size(697, 574)
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.gboCompensation.ResumeLayout(False)
        Me.gboCompensation.PerformLayout()
        Me.gboResults.ResumeLayout(False)
        Me.gboResults.PerformLayout()
        Me.PnlCTWinding.ResumeLayout(False)
        Me.gboLimits.ResumeLayout(False)
        Me.gboLimits.PerformLayout()
        Me.gboMeasures.ResumeLayout(False)
        Me.gboMeasures.PerformLayout()
        Me.gboTestValues.ResumeLayout(False)
        Me.gboTestValues.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents lblNomResistance As System.Windows.Forms.Label
    Friend WithEvents gboCompensation As System.Windows.Forms.GroupBox
    Friend WithEvents lblTempAmbientTemp As System.Windows.Forms.Label
    Friend WithEvents lblTempReferenceTemp As System.Windows.Forms.Label
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblResMeasuredRes As System.Windows.Forms.Label
    Friend WithEvents lblResCompensatedRes As System.Windows.Forms.Label
    Friend WithEvents lblResTime As System.Windows.Forms.Label
    Friend WithEvents chkTempCompensation As System.Windows.Forms.CheckBox
    Friend WithEvents lblResStdDev As System.Windows.Forms.Label
    Friend WithEvents rdTempCelsius As System.Windows.Forms.RadioButton
    Friend WithEvents rdTempFahrenheit As System.Windows.Forms.RadioButton
    Friend WithEvents txtNomResistance As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbMaterial As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblMaterial As System.Windows.Forms.Label
    Friend WithEvents txtTempAmbientTemp As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTempReferenceTemp As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResStdDev As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResTime As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResCompensatedRes As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResMeasuredRes As Ext_Controls.Ext_Textbox
    Friend WithEvents PnlCTWinding As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents txtMeasVoltageDC As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCurrentDC As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMeasCurrentDC As System.Windows.Forms.Label
    Friend WithEvents lblMeasVoltageDC As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents gboLimits As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestMaxRes As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestMinRes As Ext_Controls.Ext_Textbox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents rbVoltage300 As System.Windows.Forms.RadioButton
    Friend WithEvents rbVoltage10 As System.Windows.Forms.RadioButton
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents Ext_Seconds As Ext_Controls.Ext_Textbox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
