Partial Class Ext_Textbox
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents txtMain As MyTextbox
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.txtMain = New MyTextbox()
        Me.SuspendLayout()
        '
        'tmrBlink
        '
        Me.tmrBlink.Interval = 300
        '
        'txtMain
        '
        Me.txtMain.Location = New System.Drawing.Point(2, 2)
        Me.txtMain.Name = "txtMain"
        Me.txtMain.PT_FormatPrecision = 2
        Me.txtMain.PT_MaxValue = 1.7976931348623157E+308R
        Me.txtMain.PT_MinValue = -1.7976931348623157E+308R
        Me.txtMain.PT_Precision = 2
        Me.txtMain.PT_ReadOnly = False
        Me.txtMain.PT_UOM = ""
        Me.txtMain.Size = New System.Drawing.Size(146, 22)
        Me.txtMain.TabIndex = 2
        Me.txtMain.Text = "MyTextbox1"
        '
        'Ext_Textbox
        '
        Me.BackColor = System.Drawing.Color.Red
        Me.Controls.Add(Me.txtMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Ext_Textbox"
        Me.Size = New System.Drawing.Size(150, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
