<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFlash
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFlash))
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.pctFlash = New System.Windows.Forms.PictureBox()
        CType(Me.pctFlash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrFlash
        '
        Me.tmrFlash.Interval = 500
        '
        'pctFlash
        '
        Me.pctFlash.Image = CType(resources.GetObject("pctFlash.Image"), System.Drawing.Image)
        Me.pctFlash.Location = New System.Drawing.Point(0, 1)
        Me.pctFlash.Name = "pctFlash"
        Me.pctFlash.Size = New System.Drawing.Size(77, 71)
        Me.pctFlash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctFlash.TabIndex = 3
        Me.pctFlash.TabStop = False
        '
        'ucFlash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pctFlash)
        Me.Name = "ucFlash"
        Me.Size = New System.Drawing.Size(77, 72)
        CType(Me.pctFlash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pctFlash As System.Windows.Forms.PictureBox
    Friend WithEvents tmrFlash As System.Windows.Forms.Timer

End Class
