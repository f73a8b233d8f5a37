<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbout
    Inherits System.Windows.Forms.Form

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
    Private WithEvents lbApplication As System.Windows.Forms.Label
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents lbCopyRight As System.Windows.Forms.Label
    Private WithEvents lbAddress As System.Windows.Forms.Label
    Private WithEvents lbContacts As System.Windows.Forms.Label
    Private WithEvents lbWebSite As System.Windows.Forms.LinkLabel
    Private WithEvents lbCountry As System.Windows.Forms.Label
    Private WithEvents lbEmail As System.Windows.Forms.Label
    Private WithEvents MyHelpProvider As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAbout))
        Me.lbApplication = New System.Windows.Forms.Label
        Me.lbAddress = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.lbCopyRight = New System.Windows.Forms.Label
        Me.lbContacts = New System.Windows.Forms.Label
        Me.lbWebSite = New System.Windows.Forms.LinkLabel
        Me.MyHelpProvider = New System.Windows.Forms.HelpProvider
        Me.lbCountry = New System.Windows.Forms.Label
        Me.lbEmail = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbApplication
        '
        Me.lbApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbApplication.BackColor = System.Drawing.Color.Transparent
        Me.lbApplication.Font = New System.Drawing.Font("Tahoma", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbApplication.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbApplication.Location = New System.Drawing.Point(16, 16)
        Me.lbApplication.Name = "lbApplication"
        Me.lbApplication.Size = New System.Drawing.Size(418, 24)
        Me.lbApplication.TabIndex = 0
        Me.lbApplication.Text = "PADS"
        Me.lbApplication.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbAddress
        '
        Me.lbAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbAddress.BackColor = System.Drawing.Color.Transparent
        Me.lbAddress.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddress.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbAddress.Location = New System.Drawing.Point(14, 88)
        Me.lbAddress.Name = "lbAddress"
        Me.lbAddress.Size = New System.Drawing.Size(418, 40)
        Me.lbAddress.TabIndex = 1
        Me.lbAddress.Text = "Via Esempio 1, 00000 Sampletown"
        Me.lbAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Location = New System.Drawing.Point(340, 219)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 26)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'lbCopyRight
        '
        Me.lbCopyRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCopyRight.BackColor = System.Drawing.Color.Transparent
        Me.lbCopyRight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCopyRight.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbCopyRight.Location = New System.Drawing.Point(16, 50)
        Me.lbCopyRight.Name = "lbCopyRight"
        Me.lbCopyRight.Size = New System.Drawing.Size(418, 24)
        Me.lbCopyRight.TabIndex = 4
        Me.lbCopyRight.Text = "Copyright 2013  Sample Company S.r.l."
        Me.lbCopyRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbContacts
        '
        Me.lbContacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbContacts.BackColor = System.Drawing.Color.Transparent
        Me.lbContacts.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbContacts.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbContacts.Location = New System.Drawing.Point(16, 146)
        Me.lbContacts.Name = "lbContacts"
        Me.lbContacts.Size = New System.Drawing.Size(418, 24)
        Me.lbContacts.TabIndex = 5
        Me.lbContacts.Text = "Phone: +00 0000 000000"
        Me.lbContacts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbWebSite
        '
        Me.lbWebSite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbWebSite.BackColor = System.Drawing.Color.Transparent
        Me.lbWebSite.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWebSite.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbWebSite.LinkColor = System.Drawing.Color.Red
        Me.lbWebSite.Location = New System.Drawing.Point(16, 190)
        Me.lbWebSite.Name = "lbWebSite"
        Me.lbWebSite.Size = New System.Drawing.Size(418, 16)
        Me.lbWebSite.TabIndex = 6
        Me.lbWebSite.TabStop = True
        Me.lbWebSite.Text = "www.company.example"
        Me.lbWebSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCountry
        '
        Me.lbCountry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCountry.BackColor = System.Drawing.Color.Transparent
        Me.lbCountry.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCountry.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbCountry.Location = New System.Drawing.Point(14, 114)
        Me.lbCountry.Name = "lbCountry"
        Me.lbCountry.Size = New System.Drawing.Size(418, 24)
        Me.lbCountry.TabIndex = 7
        Me.lbCountry.Text = "Sample Province (ITALY)"
        Me.lbCountry.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbEmail
        '
        Me.lbEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbEmail.BackColor = System.Drawing.Color.Transparent
        Me.lbEmail.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmail.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbEmail.Location = New System.Drawing.Point(14, 163)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.Size = New System.Drawing.Size(418, 24)
        Me.lbEmail.TabIndex = 8
        Me.lbEmail.Text = "EMail: info@company.example"
        Me.lbEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(444, 253)
        Me.Controls.Add(Me.lbEmail)
        Me.Controls.Add(Me.lbCountry)
        Me.Controls.Add(Me.lbWebSite)
        Me.Controls.Add(Me.lbContacts)
        Me.Controls.Add(Me.lbCopyRight)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lbAddress)
        Me.Controls.Add(Me.lbApplication)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PADS"
        Me.ResumeLayout(False)

    End Sub

End Class
