Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmHelpImage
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
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.tcImages = New System.Windows.Forms.TabControl()
        Me.tpDefault = New System.Windows.Forms.TabPage()
        Me.lblDefaultNotFound = New System.Windows.Forms.Label()
        Me.pctHelpImageDefault = New System.Windows.Forms.PictureBox()
        Me.tpStcs = New System.Windows.Forms.TabPage()
        Me.lblStcsNotFound = New System.Windows.Forms.Label()
        Me.pctHelpImageStcs = New System.Windows.Forms.PictureBox()
        Me.tpStcsPlus = New System.Windows.Forms.TabPage()
        Me.lblStcsPlusNotFound = New System.Windows.Forms.Label()
        Me.pctHelpImageStcsPlus = New System.Windows.Forms.PictureBox()
        Me.tpStde = New System.Windows.Forms.TabPage()
        Me.lblStdeNotFound = New System.Windows.Forms.Label()
        Me.pctHelpImageStde = New System.Windows.Forms.PictureBox()
        Me.tcImages.SuspendLayout()
        Me.tpDefault.SuspendLayout()
        CType(Me.pctHelpImageDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpStcs.SuspendLayout()
        CType(Me.pctHelpImageStcs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpStcsPlus.SuspendLayout()
        CType(Me.pctHelpImageStcsPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpStde.SuspendLayout()
        CType(Me.pctHelpImageStde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFilename
        '
        Me.lblFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilename.Location = New System.Drawing.Point(12, 660)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(510, 42)
        Me.lblFilename.TabIndex = 1
        Me.lblFilename.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tcImages
        '
        Me.tcImages.Controls.Add(Me.tpDefault)
        Me.tcImages.Controls.Add(Me.tpStcs)
        Me.tcImages.Controls.Add(Me.tpStcsPlus)
        Me.tcImages.Controls.Add(Me.tpStde)
        Me.tcImages.Location = New System.Drawing.Point(2, 0)
        Me.tcImages.Name = "tcImages"
        Me.tcImages.SelectedIndex = 0
        Me.tcImages.Size = New System.Drawing.Size(534, 628)
        Me.tcImages.TabIndex = 2
        '
        'tpDefault
        '
        Me.tpDefault.Controls.Add(Me.lblDefaultNotFound)
        Me.tpDefault.Controls.Add(Me.pctHelpImageDefault)
        Me.tpDefault.Location = New System.Drawing.Point(4, 22)
        Me.tpDefault.Name = "tpDefault"
        Me.tpDefault.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tpDefault.Size = New System.Drawing.Size(526, 602)
        Me.tpDefault.TabIndex = 0
        Me.tpDefault.Text = "Default"
        Me.tpDefault.UseVisualStyleBackColor = True
        '
        'lblDefaultNotFound
        '
        Me.lblDefaultNotFound.AutoSize = True
        Me.lblDefaultNotFound.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefaultNotFound.ForeColor = System.Drawing.Color.Red
        Me.lblDefaultNotFound.Location = New System.Drawing.Point(169, 305)
        Me.lblDefaultNotFound.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDefaultNotFound.Name = "lblDefaultNotFound"
        Me.lblDefaultNotFound.Size = New System.Drawing.Size(197, 27)
        Me.lblDefaultNotFound.TabIndex = 3
        Me.lblDefaultNotFound.Text = "Image not found"
        Me.lblDefaultNotFound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDefaultNotFound.Visible = False
        '
        'pctHelpImageDefault
        '
        Me.pctHelpImageDefault.Location = New System.Drawing.Point(3, 3)
        Me.pctHelpImageDefault.Name = "pctHelpImageDefault"
        Me.pctHelpImageDefault.Size = New System.Drawing.Size(520, 596)
        Me.pctHelpImageDefault.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctHelpImageDefault.TabIndex = 2
        Me.pctHelpImageDefault.TabStop = False
        '
        'tpStcs
        '
        Me.tpStcs.Controls.Add(Me.lblStcsNotFound)
        Me.tpStcs.Controls.Add(Me.pctHelpImageStcs)
        Me.tpStcs.Location = New System.Drawing.Point(4, 22)
        Me.tpStcs.Name = "tpStcs"
        Me.tpStcs.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tpStcs.Size = New System.Drawing.Size(526, 602)
        Me.tpStcs.TabIndex = 1
        Me.tpStcs.Text = "STCS"
        Me.tpStcs.UseVisualStyleBackColor = True
        '
        'lblStcsNotFound
        '
        Me.lblStcsNotFound.AutoSize = True
        Me.lblStcsNotFound.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStcsNotFound.ForeColor = System.Drawing.Color.Red
        Me.lblStcsNotFound.Location = New System.Drawing.Point(169, 305)
        Me.lblStcsNotFound.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStcsNotFound.Name = "lblStcsNotFound"
        Me.lblStcsNotFound.Size = New System.Drawing.Size(197, 27)
        Me.lblStcsNotFound.TabIndex = 4
        Me.lblStcsNotFound.Text = "Image not found"
        Me.lblStcsNotFound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStcsNotFound.Visible = False
        '
        'pctHelpImageStcs
        '
        Me.pctHelpImageStcs.Location = New System.Drawing.Point(3, 3)
        Me.pctHelpImageStcs.Name = "pctHelpImageStcs"
        Me.pctHelpImageStcs.Size = New System.Drawing.Size(520, 596)
        Me.pctHelpImageStcs.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctHelpImageStcs.TabIndex = 2
        Me.pctHelpImageStcs.TabStop = False
        '
        'tpStcsPlus
        '
        Me.tpStcsPlus.Controls.Add(Me.lblStcsPlusNotFound)
        Me.tpStcsPlus.Controls.Add(Me.pctHelpImageStcsPlus)
        Me.tpStcsPlus.Location = New System.Drawing.Point(4, 22)
        Me.tpStcsPlus.Name = "tpStcsPlus"
        Me.tpStcsPlus.Size = New System.Drawing.Size(526, 602)
        Me.tpStcsPlus.TabIndex = 2
        Me.tpStcsPlus.Text = "STCS Plus"
        Me.tpStcsPlus.UseVisualStyleBackColor = True
        '
        'lblStcsPlusNotFound
        '
        Me.lblStcsPlusNotFound.AutoSize = True
        Me.lblStcsPlusNotFound.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStcsPlusNotFound.ForeColor = System.Drawing.Color.Red
        Me.lblStcsPlusNotFound.Location = New System.Drawing.Point(169, 305)
        Me.lblStcsPlusNotFound.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStcsPlusNotFound.Name = "lblStcsPlusNotFound"
        Me.lblStcsPlusNotFound.Size = New System.Drawing.Size(197, 27)
        Me.lblStcsPlusNotFound.TabIndex = 4
        Me.lblStcsPlusNotFound.Text = "Image not found"
        Me.lblStcsPlusNotFound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStcsPlusNotFound.Visible = False
        '
        'pctHelpImageStcsPlus
        '
        Me.pctHelpImageStcsPlus.Location = New System.Drawing.Point(3, 3)
        Me.pctHelpImageStcsPlus.Name = "pctHelpImageStcsPlus"
        Me.pctHelpImageStcsPlus.Size = New System.Drawing.Size(520, 596)
        Me.pctHelpImageStcsPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctHelpImageStcsPlus.TabIndex = 3
        Me.pctHelpImageStcsPlus.TabStop = False
        '
        'tpStde
        '
        Me.tpStde.Controls.Add(Me.lblStdeNotFound)
        Me.tpStde.Controls.Add(Me.pctHelpImageStde)
        Me.tpStde.Location = New System.Drawing.Point(4, 22)
        Me.tpStde.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tpStde.Name = "tpStde"
        Me.tpStde.Size = New System.Drawing.Size(526, 602)
        Me.tpStde.TabIndex = 3
        Me.tpStde.Text = "STDE"
        Me.tpStde.UseVisualStyleBackColor = True
        '
        'lblStdeNotFound
        '
        Me.lblStdeNotFound.AutoSize = True
        Me.lblStdeNotFound.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdeNotFound.ForeColor = System.Drawing.Color.Red
        Me.lblStdeNotFound.Location = New System.Drawing.Point(169, 305)
        Me.lblStdeNotFound.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStdeNotFound.Name = "lblStdeNotFound"
        Me.lblStdeNotFound.Size = New System.Drawing.Size(197, 27)
        Me.lblStdeNotFound.TabIndex = 4
        Me.lblStdeNotFound.Text = "Image not found"
        Me.lblStdeNotFound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStdeNotFound.Visible = False
        '
        'pctHelpImageStde
        '
        Me.pctHelpImageStde.Location = New System.Drawing.Point(3, 3)
        Me.pctHelpImageStde.Name = "pctHelpImageStde"
        Me.pctHelpImageStde.Size = New System.Drawing.Size(520, 596)
        Me.pctHelpImageStde.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctHelpImageStde.TabIndex = 3
        Me.pctHelpImageStde.TabStop = False
        '
        'FrmHelpImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 628)
        Me.Controls.Add(Me.tcImages)
        Me.Controls.Add(Me.lblFilename)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHelpImage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmHelp"
        Me.tcImages.ResumeLayout(False)
        Me.tpDefault.ResumeLayout(False)
        Me.tpDefault.PerformLayout()
        CType(Me.pctHelpImageDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStcs.ResumeLayout(False)
        Me.tpStcs.PerformLayout()
        CType(Me.pctHelpImageStcs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStcsPlus.ResumeLayout(False)
        Me.tpStcsPlus.PerformLayout()
        CType(Me.pctHelpImageStcsPlus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStde.ResumeLayout(False)
        Me.tpStde.PerformLayout()
        CType(Me.pctHelpImageStde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents tcImages As System.Windows.Forms.TabControl
    Friend WithEvents tpDefault As System.Windows.Forms.TabPage
    Friend WithEvents pctHelpImageDefault As System.Windows.Forms.PictureBox
    Friend WithEvents tpStcs As System.Windows.Forms.TabPage
    Friend WithEvents pctHelpImageStcs As System.Windows.Forms.PictureBox
    Friend WithEvents tpStcsPlus As System.Windows.Forms.TabPage
    Friend WithEvents pctHelpImageStcsPlus As System.Windows.Forms.PictureBox
    Friend WithEvents tpStde As System.Windows.Forms.TabPage
    Friend WithEvents pctHelpImageStde As System.Windows.Forms.PictureBox
    Friend WithEvents lblDefaultNotFound As System.Windows.Forms.Label
    Friend WithEvents lblStcsNotFound As System.Windows.Forms.Label
    Friend WithEvents lblStcsPlusNotFound As System.Windows.Forms.Label
    Friend WithEvents lblStdeNotFound As System.Windows.Forms.Label
End Class
