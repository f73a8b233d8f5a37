Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ext_Vectors
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PbVectors As System.Windows.Forms.PictureBox

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PbVectors = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'PbVectors
        '
        Me.PbVectors.BackColor = System.Drawing.Color.White
        Me.PbVectors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbVectors.Name = "PbVectors"
        Me.PbVectors.Size = New System.Drawing.Size(300, 300)
        Me.PbVectors.TabIndex = 0
        Me.PbVectors.TabStop = False
        '
        'Me
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PbVectors})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Ext_Vectors"
        Me.Size = New System.Drawing.Size(300, 300)
        Me.ResumeLayout(False)

    End Sub
End Class
