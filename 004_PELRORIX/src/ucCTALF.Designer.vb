<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCTALF
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCTALF))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imgExecuted = New System.Windows.Forms.ImageList(Me.components)
        Me.imgEvaluated = New System.Windows.Forms.ImageList(Me.components)
        Me.lblNomVARating = New System.Windows.Forms.Label()
        Me.pnlCTLowPower = New System.Windows.Forms.Panel()
        Me.gboResults = New System.Windows.Forms.GroupBox()
        Me.grdResults = New System.Windows.Forms.DataGridView()
        Me.colTapNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBurden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRWinding = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colALF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gboNominal = New System.Windows.Forms.GroupBox()
        Me.txtNomALF = New Ext_Controls.Ext_Textbox()
        Me.txtNomSecondaryI = New Ext_Controls.Ext_Textbox()
        Me.txtNomVARating = New Ext_Controls.Ext_Textbox()
        Me.lblNomSecondaryI = New System.Windows.Forms.Label()
        Me.lblNomALF = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblExecuted = New System.Windows.Forms.Label()
        Me.lblEvaluated = New System.Windows.Forms.Label()
        Me.pnlCTLowPower.SuspendLayout()
        Me.gboResults.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboNominal.SuspendLayout()
        Me.SuspendLayout()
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
        'lblNomVARating
        '
        Me.lblNomVARating.AutoSize = True
        Me.lblNomVARating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomVARating.Location = New System.Drawing.Point(10, 28)
        Me.lblNomVARating.Name = "lblNomVARating"
        Me.lblNomVARating.Size = New System.Drawing.Size(65, 14)
        Me.lblNomVARating.TabIndex = 10
        Me.lblNomVARating.Text = "VA Rating:"
        '
        'pnlCTLowPower
        '
        Me.pnlCTLowPower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCTLowPower.Controls.Add(Me.gboResults)
        Me.pnlCTLowPower.Controls.Add(Me.gboNominal)
        Me.pnlCTLowPower.Location = New System.Drawing.Point(0, 71)
        Me.pnlCTLowPower.Name = "pnlCTLowPower"
        Me.pnlCTLowPower.Size = New System.Drawing.Size(796, 432)
        Me.pnlCTLowPower.TabIndex = 49
        '
        'gboResults
        '
        Me.gboResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.gboResults.Controls.Add(Me.grdResults)
        Me.gboResults.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboResults.Location = New System.Drawing.Point(1, 102)
        Me.gboResults.Name = "gboResults"
        Me.gboResults.Size = New System.Drawing.Size(796, 332)
        Me.gboResults.TabIndex = 44
        Me.gboResults.TabStop = False
        Me.gboResults.Text = "ALF results"
        '
        'grdResults
        '
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        Me.grdResults.AllowUserToResizeColumns = False
        Me.grdResults.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTapNumber, Me.colTap, Me.colBurden, Me.colRWinding, Me.colALF})
        Me.grdResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdResults.Location = New System.Drawing.Point(3, 18)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.RowHeadersVisible = False
        Me.grdResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdResults.Size = New System.Drawing.Size(790, 311)
        Me.grdResults.TabIndex = 1
        '
        'colTapNumber
        '
        Me.colTapNumber.DataPropertyName = "colTapNumber"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTapNumber.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTapNumber.HeaderText = "Tap #"
        Me.colTapNumber.Name = "colTapNumber"
        Me.colTapNumber.ReadOnly = True
        Me.colTapNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTapNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTapNumber.Width = 50
        '
        'colTap
        '
        Me.colTap.DataPropertyName = "colTap"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTap.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTap.HeaderText = "Tap"
        Me.colTap.Name = "colTap"
        Me.colTap.ReadOnly = True
        Me.colTap.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colTap.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colTap.Width = 130
        '
        'colBurden
        '
        Me.colBurden.DataPropertyName = "colBurden"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBurden.DefaultCellStyle = DataGridViewCellStyle4
        Me.colBurden.HeaderText = "Burden (VA)"
        Me.colBurden.Name = "colBurden"
        Me.colBurden.ReadOnly = True
        Me.colBurden.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colBurden.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBurden.Width = 130
        '
        'colRWinding
        '
        Me.colRWinding.DataPropertyName = "colRWinding"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRWinding.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRWinding.HeaderText = "R Winding (Ω)"
        Me.colRWinding.Name = "colRWinding"
        Me.colRWinding.ReadOnly = True
        Me.colRWinding.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colRWinding.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRWinding.Width = 130
        '
        'colALF
        '
        Me.colALF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colALF.DataPropertyName = "colALF"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colALF.DefaultCellStyle = DataGridViewCellStyle6
        Me.colALF.HeaderText = "ALF"
        Me.colALF.Name = "colALF"
        Me.colALF.ReadOnly = True
        Me.colALF.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colALF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gboNominal
        '
        Me.gboNominal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gboNominal.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.gboNominal.Controls.Add(Me.txtNomALF)
        Me.gboNominal.Controls.Add(Me.txtNomSecondaryI)
        Me.gboNominal.Controls.Add(Me.txtNomVARating)
        Me.gboNominal.Controls.Add(Me.lblNomVARating)
        Me.gboNominal.Controls.Add(Me.lblNomSecondaryI)
        Me.gboNominal.Controls.Add(Me.lblNomALF)
        Me.gboNominal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboNominal.Location = New System.Drawing.Point(0, 1)
        Me.gboNominal.Name = "gboNominal"
        Me.gboNominal.Size = New System.Drawing.Size(796, 102)
        Me.gboNominal.TabIndex = 4
        Me.gboNominal.TabStop = False
        Me.gboNominal.Text = " Nominal values"
        '
        'txtNomALF
        '
        Me.txtNomALF.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomALF.Enabled = False
        Me.txtNomALF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomALF.Location = New System.Drawing.Point(628, 21)
        Me.txtNomALF.Name = "txtNomALF"
        Me.txtNomALF.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomALF.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomALF.PT_CtrlBlinkTime = 300
        Me.txtNomALF.PT_CtrlEnableBlink = False
        Me.txtNomALF.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomALF.PT_CtrlHasFocus = False
        Me.txtNomALF.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomALF.PT_Multiplier = 1.0R
        Me.txtNomALF.PT_ShowBackground = True
        Me.txtNomALF.PT_ShowBtnCopy = False
        Me.txtNomALF.PT_SourceValue = 0.0R
        Me.txtNomALF.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomALF.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomALF.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomALF.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomALF.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomALF.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomALF.PT_TxtFormatPrecision = 1
        Me.txtNomALF.PT_TxtIncStepsBig = 1.0R
        Me.txtNomALF.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomALF.PT_TxtMaxValue = 999999.0R
        Me.txtNomALF.PT_TxtMinValue = 0.0R
        Me.txtNomALF.PT_TxtPrecision = 3
        Me.txtNomALF.PT_TxtReadOnly = False
        Me.txtNomALF.PT_TxtUnitsText = ""
        Me.txtNomALF.PT_TxtValue = 5.0R
        Me.txtNomALF.Size = New System.Drawing.Size(162, 30)
        Me.txtNomALF.TabIndex = 13
        '
        'txtNomSecondaryI
        '
        Me.txtNomSecondaryI.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomSecondaryI.Enabled = False
        Me.txtNomSecondaryI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomSecondaryI.Location = New System.Drawing.Point(196, 57)
        Me.txtNomSecondaryI.Name = "txtNomSecondaryI"
        Me.txtNomSecondaryI.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomSecondaryI.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomSecondaryI.PT_CtrlBlinkTime = 300
        Me.txtNomSecondaryI.PT_CtrlEnableBlink = False
        Me.txtNomSecondaryI.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomSecondaryI.PT_CtrlHasFocus = False
        Me.txtNomSecondaryI.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomSecondaryI.PT_Multiplier = 1.0R
        Me.txtNomSecondaryI.PT_ShowBackground = True
        Me.txtNomSecondaryI.PT_ShowBtnCopy = False
        Me.txtNomSecondaryI.PT_SourceValue = 0.0R
        Me.txtNomSecondaryI.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomSecondaryI.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomSecondaryI.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomSecondaryI.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomSecondaryI.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomSecondaryI.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomSecondaryI.PT_TxtFormatPrecision = 1
        Me.txtNomSecondaryI.PT_TxtIncStepsBig = 1.0R
        Me.txtNomSecondaryI.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomSecondaryI.PT_TxtMaxValue = 140.0R
        Me.txtNomSecondaryI.PT_TxtMinValue = 0.0R
        Me.txtNomSecondaryI.PT_TxtPrecision = 3
        Me.txtNomSecondaryI.PT_TxtReadOnly = False
        Me.txtNomSecondaryI.PT_TxtUnitsText = "A"
        Me.txtNomSecondaryI.PT_TxtValue = 5.0R
        Me.txtNomSecondaryI.Size = New System.Drawing.Size(162, 30)
        Me.txtNomSecondaryI.TabIndex = 12
        '
        'txtNomVARating
        '
        Me.txtNomVARating.BackColor = System.Drawing.SystemColors.Control
        Me.txtNomVARating.Enabled = False
        Me.txtNomVARating.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVARating.Location = New System.Drawing.Point(196, 21)
        Me.txtNomVARating.Name = "txtNomVARating"
        Me.txtNomVARating.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtNomVARating.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtNomVARating.PT_CtrlBlinkTime = 300
        Me.txtNomVARating.PT_CtrlEnableBlink = False
        Me.txtNomVARating.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVARating.PT_CtrlHasFocus = False
        Me.txtNomVARating.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtNomVARating.PT_Multiplier = 1.0R
        Me.txtNomVARating.PT_ShowBackground = True
        Me.txtNomVARating.PT_ShowBtnCopy = False
        Me.txtNomVARating.PT_SourceValue = 1.0R
        Me.txtNomVARating.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNomVARating.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtNomVARating.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtNomVARating.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtNomVARating.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomVARating.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNomVARating.PT_TxtFormatPrecision = 1
        Me.txtNomVARating.PT_TxtIncStepsBig = 1.0R
        Me.txtNomVARating.PT_TxtIncStepsLittle = 0.1R
        Me.txtNomVARating.PT_TxtMaxValue = 10000.0R
        Me.txtNomVARating.PT_TxtMinValue = 1.0R
        Me.txtNomVARating.PT_TxtPrecision = 1
        Me.txtNomVARating.PT_TxtReadOnly = False
        Me.txtNomVARating.PT_TxtUnitsText = "VA"
        Me.txtNomVARating.PT_TxtValue = 25.0R
        Me.txtNomVARating.Size = New System.Drawing.Size(162, 30)
        Me.txtNomVARating.TabIndex = 11
        '
        'lblNomSecondaryI
        '
        Me.lblNomSecondaryI.AutoSize = True
        Me.lblNomSecondaryI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomSecondaryI.Location = New System.Drawing.Point(10, 65)
        Me.lblNomSecondaryI.Name = "lblNomSecondaryI"
        Me.lblNomSecondaryI.Size = New System.Drawing.Size(113, 14)
        Me.lblNomSecondaryI.TabIndex = 8
        Me.lblNomSecondaryI.Text = "Secondary Current:"
        '
        'lblNomALF
        '
        Me.lblNomALF.AutoSize = True
        Me.lblNomALF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomALF.Location = New System.Drawing.Point(500, 28)
        Me.lblNomALF.Name = "lblNomALF"
        Me.lblNomALF.Size = New System.Drawing.Size(77, 14)
        Me.lblNomALF.TabIndex = 9
        Me.lblNomALF.Text = "Nominal ALF:"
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
        Me.lblHeader.Size = New System.Drawing.Size(796, 26)
        Me.lblHeader.TabIndex = 54
        Me.lblHeader.Text = "ALF / ISF"
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExecuted
        '
        Me.lblExecuted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExecuted.ImageIndex = 2
        Me.lblExecuted.ImageList = Me.imgExecuted
        Me.lblExecuted.Location = New System.Drawing.Point(560, 26)
        Me.lblExecuted.Name = "lblExecuted"
        Me.lblExecuted.Size = New System.Drawing.Size(47, 43)
        Me.lblExecuted.TabIndex = 53
        '
        'lblEvaluated
        '
        Me.lblEvaluated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEvaluated.ImageIndex = 0
        Me.lblEvaluated.ImageList = Me.imgEvaluated
        Me.lblEvaluated.Location = New System.Drawing.Point(611, 26)
        Me.lblEvaluated.Name = "lblEvaluated"
        Me.lblEvaluated.Size = New System.Drawing.Size(47, 43)
        Me.lblEvaluated.TabIndex = 52
        '
        'ucCTALF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.lblExecuted)
        Me.Controls.Add(Me.lblEvaluated)
        Me.Controls.Add(Me.pnlCTLowPower)
        Me.Controls.Add(Me.lblHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucCTALF"
        Me.Size = New System.Drawing.Size(796, 505)
        Me.pnlCTLowPower.ResumeLayout(False)
        Me.gboResults.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboNominal.ResumeLayout(False)
        Me.gboNominal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtNomALF As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomSecondaryI As Ext_Controls.Ext_Textbox
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents txtNomVARating As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomVARating As System.Windows.Forms.Label
    Friend WithEvents pnlCTLowPower As System.Windows.Forms.Panel
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents lblNomSecondaryI As System.Windows.Forms.Label
    Friend WithEvents lblNomALF As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents grdResults As System.Windows.Forms.DataGridView
    Friend WithEvents colTapNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBurden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRWinding As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colALF As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
