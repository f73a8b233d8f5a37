<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInstrumentInfo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents MyHelpProvider As System.Windows.Forms.HelpProvider
    Private WithEvents lbFirmwareVersion As System.Windows.Forms.Label
    Private WithEvents txtFirmwareVersion As System.Windows.Forms.TextBox
    Private WithEvents lbInstrument As System.Windows.Forms.Label
    Private WithEvents txtInstrument As System.Windows.Forms.TextBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents lbSerialNumber As System.Windows.Forms.Label
    Friend WithEvents pbInstrument As System.Windows.Forms.PictureBox
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInstrumentInfo))
        Me.btnOK = New System.Windows.Forms.Button
        Me.MyHelpProvider = New System.Windows.Forms.HelpProvider
        Me.lbFirmwareVersion = New System.Windows.Forms.Label
        Me.txtFirmwareVersion = New System.Windows.Forms.TextBox
        Me.lbInstrument = New System.Windows.Forms.Label
        Me.txtInstrument = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.lbSerialNumber = New System.Windows.Forms.Label
        Me.pbInstrument = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.pbInstrument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnOK.Location = New System.Drawing.Point(320, 360)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(112, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lbFirmwareVersion
        '
        Me.lbFirmwareVersion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbFirmwareVersion.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbFirmwareVersion.Location = New System.Drawing.Point(16, 32)
        Me.lbFirmwareVersion.Name = "lbFirmwareVersion"
        Me.lbFirmwareVersion.Size = New System.Drawing.Size(120, 24)
        Me.lbFirmwareVersion.TabIndex = 12
        Me.lbFirmwareVersion.Text = "Firmware Version"
        Me.lbFirmwareVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirmwareVersion
        '
        Me.txtFirmwareVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmwareVersion.Enabled = False
        Me.txtFirmwareVersion.Location = New System.Drawing.Point(160, 32)
        Me.txtFirmwareVersion.Name = "txtFirmwareVersion"
        Me.txtFirmwareVersion.Size = New System.Drawing.Size(48, 22)
        Me.txtFirmwareVersion.TabIndex = 4
        '
        'lbInstrument
        '
        Me.lbInstrument.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbInstrument.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbInstrument.Location = New System.Drawing.Point(16, 8)
        Me.lbInstrument.Name = "lbInstrument"
        Me.lbInstrument.Size = New System.Drawing.Size(120, 24)
        Me.lbInstrument.TabIndex = 8
        Me.lbInstrument.Text = "Instrument"
        Me.lbInstrument.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInstrument
        '
        Me.txtInstrument.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInstrument.Enabled = False
        Me.txtInstrument.Location = New System.Drawing.Point(160, 8)
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.Size = New System.Drawing.Size(168, 22)
        Me.txtInstrument.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtSerialNumber)
        Me.Panel1.Controls.Add(Me.lbSerialNumber)
        Me.Panel1.Controls.Add(Me.txtInstrument)
        Me.Panel1.Controls.Add(Me.txtFirmwareVersion)
        Me.Panel1.Controls.Add(Me.lbFirmwareVersion)
        Me.Panel1.Controls.Add(Me.lbInstrument)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 88)
        Me.Panel1.TabIndex = 0
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSerialNumber.Enabled = False
        Me.txtSerialNumber.Location = New System.Drawing.Point(160, 56)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(120, 22)
        Me.txtSerialNumber.TabIndex = 16
        '
        'lbSerialNumber
        '
        Me.lbSerialNumber.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbSerialNumber.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbSerialNumber.Location = New System.Drawing.Point(16, 56)
        Me.lbSerialNumber.Name = "lbSerialNumber"
        Me.lbSerialNumber.Size = New System.Drawing.Size(120, 24)
        Me.lbSerialNumber.TabIndex = 17
        Me.lbSerialNumber.Text = "Serial Number"
        Me.lbSerialNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbInstrument
        '
        Me.pbInstrument.BackColor = System.Drawing.Color.Transparent
        Me.pbInstrument.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbInstrument.Location = New System.Drawing.Point(56, 104)
        Me.pbInstrument.Name = "pbInstrument"
        Me.pbInstrument.Size = New System.Drawing.Size(340, 230)
        Me.pbInstrument.TabIndex = 2
        Me.pbInstrument.TabStop = False
        '
        'FrmInstrumentInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(442, 391)
        Me.Controls.Add(Me.pbInstrument)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInstrumentInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instrument Info"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbInstrument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
