<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHeader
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
        Me.PnlHeader = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtOperator = New System.Windows.Forms.TextBox()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.txtSubstation = New System.Windows.Forms.TextBox()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.lblModel = New System.Windows.Forms.Label()
        Me.txtFeeder = New System.Windows.Forms.TextBox()
        Me.lblFeeder = New System.Windows.Forms.Label()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.lblSerialNumber = New System.Windows.Forms.Label()
        Me.txtManufacturer = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.txtModel = New System.Windows.Forms.TextBox()
        Me.lblSubstation = New System.Windows.Forms.Label()
        Me.lblManufacturer = New System.Windows.Forms.Label()
        Me.txtInstrumentSN = New System.Windows.Forms.TextBox()
        Me.lblInstrumentSN = New System.Windows.Forms.Label()
        Me.PnlHeader.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlHeader
        '
        Me.PnlHeader.AutoScroll = True
        Me.PnlHeader.Controls.Add(Me.GroupBox1)
        Me.PnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.PnlHeader.Name = "PnlHeader"
        Me.PnlHeader.Size = New System.Drawing.Size(730, 334)
        Me.PnlHeader.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtOperator)
        Me.GroupBox1.Controls.Add(Me.lblOperator)
        Me.GroupBox1.Controls.Add(Me.txtSubstation)
        Me.GroupBox1.Controls.Add(Me.txtSerialNumber)
        Me.GroupBox1.Controls.Add(Me.lblModel)
        Me.GroupBox1.Controls.Add(Me.txtFeeder)
        Me.GroupBox1.Controls.Add(Me.lblFeeder)
        Me.GroupBox1.Controls.Add(Me.txtLocation)
        Me.GroupBox1.Controls.Add(Me.lblSerialNumber)
        Me.GroupBox1.Controls.Add(Me.txtManufacturer)
        Me.GroupBox1.Controls.Add(Me.lblLocation)
        Me.GroupBox1.Controls.Add(Me.txtModel)
        Me.GroupBox1.Controls.Add(Me.lblSubstation)
        Me.GroupBox1.Controls.Add(Me.lblManufacturer)
        Me.GroupBox1.Controls.Add(Me.txtInstrumentSN)
        Me.GroupBox1.Controls.Add(Me.lblInstrumentSN)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(713, 305)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        '
        'txtOperator
        '
        Me.txtOperator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOperator.Location = New System.Drawing.Point(169, 230)
        Me.txtOperator.MaxLength = 50
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(530, 22)
        Me.txtOperator.TabIndex = 58
        '
        'lblOperator
        '
        Me.lblOperator.BackColor = System.Drawing.Color.Transparent
        Me.lblOperator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOperator.Location = New System.Drawing.Point(9, 230)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(159, 26)
        Me.lblOperator.TabIndex = 66
        Me.lblOperator.Text = "Operator"
        Me.lblOperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubstation
        '
        Me.txtSubstation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubstation.Location = New System.Drawing.Point(168, 26)
        Me.txtSubstation.MaxLength = 50
        Me.txtSubstation.Name = "txtSubstation"
        Me.txtSubstation.Size = New System.Drawing.Size(530, 22)
        Me.txtSubstation.TabIndex = 52
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSerialNumber.Location = New System.Drawing.Point(169, 196)
        Me.txtSerialNumber.MaxLength = 50
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(530, 22)
        Me.txtSerialNumber.TabIndex = 57
        '
        'lblModel
        '
        Me.lblModel.BackColor = System.Drawing.Color.Transparent
        Me.lblModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModel.Location = New System.Drawing.Point(9, 162)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(159, 26)
        Me.lblModel.TabIndex = 64
        Me.lblModel.Text = "Model"
        Me.lblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFeeder
        '
        Me.txtFeeder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFeeder.Location = New System.Drawing.Point(168, 60)
        Me.txtFeeder.MaxLength = 50
        Me.txtFeeder.Name = "txtFeeder"
        Me.txtFeeder.Size = New System.Drawing.Size(530, 22)
        Me.txtFeeder.TabIndex = 53
        '
        'lblFeeder
        '
        Me.lblFeeder.BackColor = System.Drawing.Color.Transparent
        Me.lblFeeder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFeeder.Location = New System.Drawing.Point(9, 60)
        Me.lblFeeder.Name = "lblFeeder"
        Me.lblFeeder.Size = New System.Drawing.Size(159, 26)
        Me.lblFeeder.TabIndex = 61
        Me.lblFeeder.Text = "Bay"
        Me.lblFeeder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.Location = New System.Drawing.Point(168, 94)
        Me.txtLocation.MaxLength = 50
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(530, 22)
        Me.txtLocation.TabIndex = 54
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSerialNumber.Location = New System.Drawing.Point(9, 196)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(159, 26)
        Me.lblSerialNumber.TabIndex = 65
        Me.lblSerialNumber.Text = "Serial number"
        Me.lblSerialNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtManufacturer
        '
        Me.txtManufacturer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtManufacturer.Location = New System.Drawing.Point(168, 128)
        Me.txtManufacturer.MaxLength = 50
        Me.txtManufacturer.Name = "txtManufacturer"
        Me.txtManufacturer.Size = New System.Drawing.Size(530, 22)
        Me.txtManufacturer.TabIndex = 55
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocation.Location = New System.Drawing.Point(9, 94)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(159, 26)
        Me.lblLocation.TabIndex = 62
        Me.lblLocation.Text = "Location"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModel
        '
        Me.txtModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtModel.Location = New System.Drawing.Point(168, 162)
        Me.txtModel.MaxLength = 50
        Me.txtModel.Name = "txtModel"
        Me.txtModel.Size = New System.Drawing.Size(530, 22)
        Me.txtModel.TabIndex = 56
        '
        'lblSubstation
        '
        Me.lblSubstation.BackColor = System.Drawing.Color.Transparent
        Me.lblSubstation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubstation.Location = New System.Drawing.Point(9, 26)
        Me.lblSubstation.Name = "lblSubstation"
        Me.lblSubstation.Size = New System.Drawing.Size(159, 26)
        Me.lblSubstation.TabIndex = 60
        Me.lblSubstation.Text = "Substation"
        Me.lblSubstation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblManufacturer
        '
        Me.lblManufacturer.BackColor = System.Drawing.Color.Transparent
        Me.lblManufacturer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblManufacturer.Location = New System.Drawing.Point(9, 128)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(159, 26)
        Me.lblManufacturer.TabIndex = 63
        Me.lblManufacturer.Text = "Manufacturer"
        Me.lblManufacturer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInstrumentSN
        '
        Me.txtInstrumentSN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInstrumentSN.Location = New System.Drawing.Point(169, 264)
        Me.txtInstrumentSN.MaxLength = 50
        Me.txtInstrumentSN.Name = "txtInstrumentSN"
        Me.txtInstrumentSN.Size = New System.Drawing.Size(530, 22)
        Me.txtInstrumentSN.TabIndex = 59
        '
        'lblInstrumentSN
        '
        Me.lblInstrumentSN.BackColor = System.Drawing.Color.Transparent
        Me.lblInstrumentSN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstrumentSN.Location = New System.Drawing.Point(9, 264)
        Me.lblInstrumentSN.Name = "lblInstrumentSN"
        Me.lblInstrumentSN.Size = New System.Drawing.Size(159, 26)
        Me.lblInstrumentSN.TabIndex = 67
        Me.lblInstrumentSN.Text = "Instrument S/N"
        Me.lblInstrumentSN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.PnlHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucHeader"
        Me.Size = New System.Drawing.Size(730, 334)
        Me.PnlHeader.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlHeader As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Private WithEvents txtOperator As TextBox
    Private WithEvents lblOperator As Label
    Private WithEvents txtSubstation As TextBox
    Private WithEvents txtSerialNumber As TextBox
    Private WithEvents lblModel As Label
    Private WithEvents txtFeeder As TextBox
    Private WithEvents lblFeeder As Label
    Private WithEvents txtLocation As TextBox
    Private WithEvents lblSerialNumber As Label
    Private WithEvents txtManufacturer As TextBox
    Private WithEvents lblLocation As Label
    Private WithEvents txtModel As TextBox
    Private WithEvents lblSubstation As Label
    Private WithEvents lblManufacturer As Label
    Private WithEvents txtInstrumentSN As TextBox
    Private WithEvents lblInstrumentSN As Label
End Class
