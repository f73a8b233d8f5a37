<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGGHeader
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Animation1 As DPFormLibraryNS.Animation = New DPFormLibraryNS.Animation
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGGHeader))
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.txtOperator = New System.Windows.Forms.TextBox
        Me.lblOperator = New System.Windows.Forms.Label
        Me.txtSubstation = New System.Windows.Forms.TextBox
        Me.lblSubstation = New System.Windows.Forms.Label
        Me.txtTolerancesRes = New Ext_Controls.Ext_Textbox
        Me.lblTolerancesRes = New System.Windows.Forms.Label
        Me.chkTolerancesRes = New System.Windows.Forms.CheckBox
        Me.chkTolerancesAll = New System.Windows.Forms.CheckBox
        Me.tbcGGHeader = New DPFormLibraryNS.TabControlEx
        Me.tbpgDescription = New System.Windows.Forms.TabPage
        Me.tbpgTdNominalValues = New System.Windows.Forms.TabPage
        Me.lblResistance = New System.Windows.Forms.Label
        Me.txtResistance = New Ext_Controls.Ext_Textbox
        Me.tbpgTolerances = New System.Windows.Forms.TabPage
        Me.PnlAllTolerances = New System.Windows.Forms.Panel
        Me.tbcGGHeader.SuspendLayout()
        Me.tbpgDescription.SuspendLayout()
        Me.tbpgTdNominalValues.SuspendLayout()
        Me.tbpgTolerances.SuspendLayout()
        Me.PnlAllTolerances.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(170, 58)
        Me.txtLocation.MaxLength = 50
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(516, 22)
        Me.txtLocation.TabIndex = 4
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(19, 58)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(53, 14)
        Me.lblLocation.TabIndex = 14
        Me.lblLocation.Text = "Location"
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(170, 90)
        Me.txtOperator.MaxLength = 50
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(516, 22)
        Me.txtOperator.TabIndex = 8
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Location = New System.Drawing.Point(19, 90)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(56, 14)
        Me.lblOperator.TabIndex = 10
        Me.lblOperator.Text = "Operator"
        '
        'txtSubstation
        '
        Me.txtSubstation.Location = New System.Drawing.Point(170, 26)
        Me.txtSubstation.MaxLength = 50
        Me.txtSubstation.Name = "txtSubstation"
        Me.txtSubstation.Size = New System.Drawing.Size(516, 22)
        Me.txtSubstation.TabIndex = 1
        '
        'lblSubstation
        '
        Me.lblSubstation.AutoSize = True
        Me.lblSubstation.Location = New System.Drawing.Point(19, 26)
        Me.lblSubstation.Name = "lblSubstation"
        Me.lblSubstation.Size = New System.Drawing.Size(65, 14)
        Me.lblSubstation.TabIndex = 0
        Me.lblSubstation.Text = "Substation"
        '
        'txtTolerancesRes
        '
        Me.txtTolerancesRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesRes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesRes.Location = New System.Drawing.Point(214, 12)
        Me.txtTolerancesRes.Name = "txtTolerancesRes"
        Me.txtTolerancesRes.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesRes.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtTolerancesRes.PT_CtrlBlinkTime = 300
        Me.txtTolerancesRes.PT_CtrlEnableBlink = False
        Me.txtTolerancesRes.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesRes.PT_CtrlHasFocus = False
        Me.txtTolerancesRes.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtTolerancesRes.PT_Multiplier = 1
        Me.txtTolerancesRes.PT_ShowBackground = True
        Me.txtTolerancesRes.PT_ShowBtnCopy = False
        Me.txtTolerancesRes.PT_SourceValue = 0
        Me.txtTolerancesRes.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTolerancesRes.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtTolerancesRes.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtTolerancesRes.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtTolerancesRes.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTolerancesRes.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTolerancesRes.PT_TxtFormatPrecision = 2
        Me.txtTolerancesRes.PT_TxtIncStepsBig = 0
        Me.txtTolerancesRes.PT_TxtIncStepsLittle = 0
        Me.txtTolerancesRes.PT_TxtMaxValue = CType(999999, Long)
        Me.txtTolerancesRes.PT_TxtMinValue = 0
        Me.txtTolerancesRes.PT_TxtPrecision = 2
        Me.txtTolerancesRes.PT_TxtReadOnly = False
        Me.txtTolerancesRes.PT_TxtUnitsText = "%"
        Me.txtTolerancesRes.PT_TxtValue = 1
        Me.txtTolerancesRes.Size = New System.Drawing.Size(140, 28)
        Me.txtTolerancesRes.TabIndex = 24
        '
        'lblTolerancesRes
        '
        Me.lblTolerancesRes.AutoSize = True
        Me.lblTolerancesRes.Location = New System.Drawing.Point(177, 17)
        Me.lblTolerancesRes.Name = "lblTolerancesRes"
        Me.lblTolerancesRes.Size = New System.Drawing.Size(15, 14)
        Me.lblTolerancesRes.TabIndex = 20
        Me.lblTolerancesRes.Text = "±"
        '
        'chkTolerancesRes
        '
        Me.chkTolerancesRes.AutoSize = True
        Me.chkTolerancesRes.Location = New System.Drawing.Point(14, 17)
        Me.chkTolerancesRes.Name = "chkTolerancesRes"
        Me.chkTolerancesRes.Size = New System.Drawing.Size(83, 18)
        Me.chkTolerancesRes.TabIndex = 1
        Me.chkTolerancesRes.Text = "Resistance"
        Me.chkTolerancesRes.UseVisualStyleBackColor = True
        '
        'chkTolerancesAll
        '
        Me.chkTolerancesAll.AutoSize = True
        Me.chkTolerancesAll.Location = New System.Drawing.Point(19, 26)
        Me.chkTolerancesAll.Name = "chkTolerancesAll"
        Me.chkTolerancesAll.Size = New System.Drawing.Size(98, 18)
        Me.chkTolerancesAll.TabIndex = 0
        Me.chkTolerancesAll.Text = "All tolerances"
        Me.chkTolerancesAll.UseVisualStyleBackColor = True
        '
        'tbcGGHeader
        '
        Me.tbcGGHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Animation1.AnimateOnlyDifferences = False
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
        Animation1.TimeCoeff = 1.0!
        Animation1.TransparencyCoeff = 0!
        Me.tbcGGHeader.Animation = Animation1
        Me.tbcGGHeader.Controls.Add(Me.tbpgDescription)
        Me.tbcGGHeader.Controls.Add(Me.tbpgTdNominalValues)
        Me.tbcGGHeader.Controls.Add(Me.tbpgTolerances)
        Me.tbcGGHeader.Location = New System.Drawing.Point(9, 9)
        Me.tbcGGHeader.Name = "tbcGGHeader"
        Me.tbcGGHeader.SelectedIndex = 0
        Me.tbcGGHeader.Size = New System.Drawing.Size(709, 363)
        Me.tbcGGHeader.TabIndex = 2
        '
        'tbpgDescription
        '
        Me.tbpgDescription.AutoScroll = True
        Me.tbpgDescription.Controls.Add(Me.txtLocation)
        Me.tbpgDescription.Controls.Add(Me.txtSubstation)
        Me.tbpgDescription.Controls.Add(Me.lblLocation)
        Me.tbpgDescription.Controls.Add(Me.lblSubstation)
        Me.tbpgDescription.Controls.Add(Me.txtOperator)
        Me.tbpgDescription.Controls.Add(Me.lblOperator)
        Me.tbpgDescription.Location = New System.Drawing.Point(4, 23)
        Me.tbpgDescription.Name = "tbpgDescription"
        Me.tbpgDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgDescription.Size = New System.Drawing.Size(701, 336)
        Me.tbpgDescription.TabIndex = 0
        Me.tbpgDescription.Text = "Description"
        Me.tbpgDescription.UseVisualStyleBackColor = True
        '
        'tbpgTdNominalValues
        '
        Me.tbpgTdNominalValues.AutoScroll = True
        Me.tbpgTdNominalValues.Controls.Add(Me.lblResistance)
        Me.tbpgTdNominalValues.Controls.Add(Me.txtResistance)
        Me.tbpgTdNominalValues.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTdNominalValues.Name = "tbpgTdNominalValues"
        Me.tbpgTdNominalValues.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTdNominalValues.Size = New System.Drawing.Size(701, 336)
        Me.tbpgTdNominalValues.TabIndex = 2
        Me.tbpgTdNominalValues.Text = " Nominal Values"
        Me.tbpgTdNominalValues.UseVisualStyleBackColor = True
        '
        'lblResistance
        '
        Me.lblResistance.AutoSize = True
        Me.lblResistance.Location = New System.Drawing.Point(19, 26)
        Me.lblResistance.Name = "lblResistance"
        Me.lblResistance.Size = New System.Drawing.Size(64, 14)
        Me.lblResistance.TabIndex = 32
        Me.lblResistance.Text = "Resistance"
        '
        'txtResistance
        '
        Me.txtResistance.BackColor = System.Drawing.SystemColors.Control
        Me.txtResistance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResistance.Location = New System.Drawing.Point(170, 26)
        Me.txtResistance.Name = "txtResistance"
        Me.txtResistance.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtResistance.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtResistance.PT_CtrlBlinkTime = 300
        Me.txtResistance.PT_CtrlEnableBlink = False
        Me.txtResistance.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResistance.PT_CtrlHasFocus = False
        Me.txtResistance.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtResistance.PT_Multiplier = 1
        Me.txtResistance.PT_ShowBackground = True
        Me.txtResistance.PT_ShowBtnCopy = False
        Me.txtResistance.PT_SourceValue = 1
        Me.txtResistance.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtResistance.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtResistance.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtResistance.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtResistance.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResistance.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResistance.PT_TxtFormatPrecision = 3
        Me.txtResistance.PT_TxtIncStepsBig = 0
        Me.txtResistance.PT_TxtIncStepsLittle = 0
        Me.txtResistance.PT_TxtMaxValue = CType(999999, Long)
        Me.txtResistance.PT_TxtMinValue = 0
        Me.txtResistance.PT_TxtPrecision = 3
        Me.txtResistance.PT_TxtReadOnly = False
        Me.txtResistance.PT_TxtUnitsText = "Ω"
        Me.txtResistance.PT_TxtValue = 1
        Me.txtResistance.Size = New System.Drawing.Size(140, 28)
        Me.txtResistance.TabIndex = 28
        '
        'tbpgTolerances
        '
        Me.tbpgTolerances.AutoScroll = True
        Me.tbpgTolerances.Controls.Add(Me.PnlAllTolerances)
        Me.tbpgTolerances.Controls.Add(Me.chkTolerancesAll)
        Me.tbpgTolerances.Location = New System.Drawing.Point(4, 23)
        Me.tbpgTolerances.Name = "tbpgTolerances"
        Me.tbpgTolerances.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpgTolerances.Size = New System.Drawing.Size(701, 336)
        Me.tbpgTolerances.TabIndex = 1
        Me.tbpgTolerances.Text = " Tolerances"
        Me.tbpgTolerances.UseVisualStyleBackColor = True
        '
        'PnlAllTolerances
        '
        Me.PnlAllTolerances.Controls.Add(Me.txtTolerancesRes)
        Me.PnlAllTolerances.Controls.Add(Me.lblTolerancesRes)
        Me.PnlAllTolerances.Controls.Add(Me.chkTolerancesRes)
        Me.PnlAllTolerances.Location = New System.Drawing.Point(19, 50)
        Me.PnlAllTolerances.Name = "PnlAllTolerances"
        Me.PnlAllTolerances.Size = New System.Drawing.Size(391, 52)
        Me.PnlAllTolerances.TabIndex = 29
        '
        'ucGGHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.tbcGGHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucGGHeader"
        Me.Size = New System.Drawing.Size(730, 379)
        Me.tbcGGHeader.ResumeLayout(False)
        Me.tbpgDescription.ResumeLayout(False)
        Me.tbpgDescription.PerformLayout()
        Me.tbpgTdNominalValues.ResumeLayout(False)
        Me.tbpgTdNominalValues.PerformLayout()
        Me.tbpgTolerances.ResumeLayout(False)
        Me.tbpgTolerances.PerformLayout()
        Me.PnlAllTolerances.ResumeLayout(False)
        Me.PnlAllTolerances.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtOperator As System.Windows.Forms.TextBox
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents txtSubstation As System.Windows.Forms.TextBox
    Friend WithEvents lblSubstation As System.Windows.Forms.Label
    Friend WithEvents chkTolerancesRes As System.Windows.Forms.CheckBox
    Friend WithEvents chkTolerancesAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolerancesRes As System.Windows.Forms.Label
    Friend WithEvents txtTolerancesRes As Ext_Controls.Ext_Textbox
    Friend WithEvents tbcGGHeader As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgDescription As System.Windows.Forms.TabPage
    Friend WithEvents tbpgTolerances As System.Windows.Forms.TabPage
    Friend WithEvents tbpgTdNominalValues As System.Windows.Forms.TabPage
    Friend WithEvents lblResistance As System.Windows.Forms.Label
    Friend WithEvents txtResistance As Ext_Controls.Ext_Textbox
    Friend WithEvents PnlAllTolerances As System.Windows.Forms.Panel

End Class
