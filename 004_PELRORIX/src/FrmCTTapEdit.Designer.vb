<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCTTapEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.txtVoltageKnee = New Ext_Controls.Ext_Textbox
        Me.txtCurrentKnee = New Ext_Controls.Ext_Textbox
        Me.txtPrimaryCurrent = New Ext_Controls.Ext_Textbox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.cmbTaps = New DPFormLibraryNS.FlatComboBox
        Me.lblTaps = New System.Windows.Forms.Label
        Me.lblPrimaryCurrent = New System.Windows.Forms.Label
        Me.lblCurrentKnee = New System.Windows.Forms.Label
        Me.lblVoltageKnee = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtVoltageKnee
        '
        Me.txtVoltageKnee.BackColor = System.Drawing.SystemColors.Control
        Me.txtVoltageKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoltageKnee.Location = New System.Drawing.Point(131, 158)
        Me.txtVoltageKnee.Name = "txtVoltageKnee"
        Me.txtVoltageKnee.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtVoltageKnee.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtVoltageKnee.PT_CtrlBlinkTime = 300
        Me.txtVoltageKnee.PT_CtrlEnableBlink = False
        Me.txtVoltageKnee.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVoltageKnee.PT_CtrlHasFocus = False
        Me.txtVoltageKnee.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtVoltageKnee.PT_Multiplier = 1.0R
        Me.txtVoltageKnee.PT_ShowBackground = True
        Me.txtVoltageKnee.PT_ShowBtnCopy = False
        Me.txtVoltageKnee.PT_SourceValue = 1.0R
        Me.txtVoltageKnee.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVoltageKnee.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtVoltageKnee.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtVoltageKnee.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtVoltageKnee.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoltageKnee.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVoltageKnee.PT_TxtFormatPrecision = 3
        Me.txtVoltageKnee.PT_TxtIncStepsBig = 1.0R
        Me.txtVoltageKnee.PT_TxtIncStepsLittle = 0.1R
        Me.txtVoltageKnee.PT_TxtMaxValue = 10000.0R
        Me.txtVoltageKnee.PT_TxtMinValue = 1.0R
        Me.txtVoltageKnee.PT_TxtPrecision = 3
        Me.txtVoltageKnee.PT_TxtReadOnly = False
        Me.txtVoltageKnee.PT_TxtUnitsText = "V"
        Me.txtVoltageKnee.PT_TxtValue = 100.0R
        Me.txtVoltageKnee.Size = New System.Drawing.Size(162, 30)
        Me.txtVoltageKnee.TabIndex = 9
        '
        'txtCurrentKnee
        '
        Me.txtCurrentKnee.BackColor = System.Drawing.SystemColors.Control
        Me.txtCurrentKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentKnee.Location = New System.Drawing.Point(131, 124)
        Me.txtCurrentKnee.Name = "txtCurrentKnee"
        Me.txtCurrentKnee.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtCurrentKnee.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtCurrentKnee.PT_CtrlBlinkTime = 300
        Me.txtCurrentKnee.PT_CtrlEnableBlink = False
        Me.txtCurrentKnee.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCurrentKnee.PT_CtrlHasFocus = False
        Me.txtCurrentKnee.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtCurrentKnee.PT_Multiplier = 1.0R
        Me.txtCurrentKnee.PT_ShowBackground = True
        Me.txtCurrentKnee.PT_ShowBtnCopy = False
        Me.txtCurrentKnee.PT_SourceValue = 1.0R
        Me.txtCurrentKnee.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCurrentKnee.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtCurrentKnee.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtCurrentKnee.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtCurrentKnee.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentKnee.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCurrentKnee.PT_TxtFormatPrecision = 3
        Me.txtCurrentKnee.PT_TxtIncStepsBig = 1.0R
        Me.txtCurrentKnee.PT_TxtIncStepsLittle = 0.1R
        Me.txtCurrentKnee.PT_TxtMaxValue = 9999.0R
        Me.txtCurrentKnee.PT_TxtMinValue = 1.0R
        Me.txtCurrentKnee.PT_TxtPrecision = 3
        Me.txtCurrentKnee.PT_TxtReadOnly = False
        Me.txtCurrentKnee.PT_TxtUnitsText = "A"
        Me.txtCurrentKnee.PT_TxtValue = 100.0R
        Me.txtCurrentKnee.Size = New System.Drawing.Size(162, 30)
        Me.txtCurrentKnee.TabIndex = 7
        '
        'txtPrimaryCurrent
        '
        Me.txtPrimaryCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.txtPrimaryCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryCurrent.Location = New System.Drawing.Point(131, 90)
        Me.txtPrimaryCurrent.Name = "txtPrimaryCurrent"
        Me.txtPrimaryCurrent.PT_CtrlBackColor = System.Drawing.SystemColors.Control
        Me.txtPrimaryCurrent.PT_CtrlBlinkColor = System.Drawing.SystemColors.Control
        Me.txtPrimaryCurrent.PT_CtrlBlinkTime = 300
        Me.txtPrimaryCurrent.PT_CtrlEnableBlink = False
        Me.txtPrimaryCurrent.PT_CtrlFocusType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPrimaryCurrent.PT_CtrlHasFocus = False
        Me.txtPrimaryCurrent.PT_CtrlType = Ext_Controls.Ext_Textbox.CTRL_TYPE.GENERIC
        Me.txtPrimaryCurrent.PT_Multiplier = 1.0R
        Me.txtPrimaryCurrent.PT_ShowBackground = True
        Me.txtPrimaryCurrent.PT_ShowBtnCopy = False
        Me.txtPrimaryCurrent.PT_SourceValue = 1.0R
        Me.txtPrimaryCurrent.PT_TxtAlignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrimaryCurrent.PT_TxtBackColor = System.Drawing.SystemColors.Window
        Me.txtPrimaryCurrent.PT_TxtBlinkBackColor = System.Drawing.Color.Empty
        Me.txtPrimaryCurrent.PT_TxtBlinkForeColor = System.Drawing.Color.Empty
        Me.txtPrimaryCurrent.PT_TxtFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryCurrent.PT_TxtForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrimaryCurrent.PT_TxtFormatPrecision = 1
        Me.txtPrimaryCurrent.PT_TxtIncStepsBig = 1.0R
        Me.txtPrimaryCurrent.PT_TxtIncStepsLittle = 0.1R
        Me.txtPrimaryCurrent.PT_TxtMaxValue = 50000.0R
        Me.txtPrimaryCurrent.PT_TxtMinValue = 1.0R
        Me.txtPrimaryCurrent.PT_TxtPrecision = 1
        Me.txtPrimaryCurrent.PT_TxtReadOnly = False
        Me.txtPrimaryCurrent.PT_TxtUnitsText = "A"
        Me.txtPrimaryCurrent.PT_TxtValue = 100.0R
        Me.txtPrimaryCurrent.Size = New System.Drawing.Size(162, 30)
        Me.txtPrimaryCurrent.TabIndex = 5
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(9, 60)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 14)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(131, 58)
        Me.txtName.MaxLength = 20
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(163, 22)
        Me.txtName.TabIndex = 3
        '
        'cmbTaps
        '
        Me.cmbTaps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaps.FormattingEnabled = True
        Me.cmbTaps.Location = New System.Drawing.Point(132, 23)
        Me.cmbTaps.Name = "cmbTaps"
        Me.cmbTaps.Size = New System.Drawing.Size(161, 22)
        Me.cmbTaps.TabIndex = 1
        '
        'lblTaps
        '
        Me.lblTaps.AutoSize = True
        Me.lblTaps.Location = New System.Drawing.Point(9, 26)
        Me.lblTaps.Name = "lblTaps"
        Me.lblTaps.Size = New System.Drawing.Size(28, 14)
        Me.lblTaps.TabIndex = 0
        Me.lblTaps.Text = "Tap"
        '
        'lblPrimaryCurrent
        '
        Me.lblPrimaryCurrent.AutoSize = True
        Me.lblPrimaryCurrent.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrimaryCurrent.Location = New System.Drawing.Point(9, 94)
        Me.lblPrimaryCurrent.Name = "lblPrimaryCurrent"
        Me.lblPrimaryCurrent.Size = New System.Drawing.Size(90, 14)
        Me.lblPrimaryCurrent.TabIndex = 4
        Me.lblPrimaryCurrent.Text = "Primary current"
        '
        'lblCurrentKnee
        '
        Me.lblCurrentKnee.AutoSize = True
        Me.lblCurrentKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentKnee.Location = New System.Drawing.Point(9, 128)
        Me.lblCurrentKnee.Name = "lblCurrentKnee"
        Me.lblCurrentKnee.Size = New System.Drawing.Size(79, 14)
        Me.lblCurrentKnee.TabIndex = 6
        Me.lblCurrentKnee.Text = "Current knee"
        '
        'lblVoltageKnee
        '
        Me.lblVoltageKnee.AutoSize = True
        Me.lblVoltageKnee.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoltageKnee.Location = New System.Drawing.Point(9, 162)
        Me.lblVoltageKnee.Name = "lblVoltageKnee"
        Me.lblVoltageKnee.Size = New System.Drawing.Size(80, 14)
        Me.lblVoltageKnee.TabIndex = 8
        Me.lblVoltageKnee.Text = "Voltage knee"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(181, 213)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 24)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(61, 213)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(112, 24)
        Me.btnOk.TabIndex = 10
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'FrmCTTapEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(309, 249)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblVoltageKnee)
        Me.Controls.Add(Me.lblCurrentKnee)
        Me.Controls.Add(Me.lblPrimaryCurrent)
        Me.Controls.Add(Me.cmbTaps)
        Me.Controls.Add(Me.lblTaps)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtVoltageKnee)
        Me.Controls.Add(Me.txtCurrentKnee)
        Me.Controls.Add(Me.txtPrimaryCurrent)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCTTapEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Tap # 1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVoltageKnee As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCurrentKnee As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPrimaryCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cmbTaps As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTaps As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryCurrent As System.Windows.Forms.Label
    Friend WithEvents lblCurrentKnee As System.Windows.Forms.Label
    Friend WithEvents lblVoltageKnee As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
