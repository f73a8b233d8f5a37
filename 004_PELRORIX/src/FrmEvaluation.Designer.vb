<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEvaluation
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpEvaluation = New System.Windows.Forms.GroupBox
        Me.optUndetermined = New System.Windows.Forms.RadioButton
        Me.optOK = New System.Windows.Forms.RadioButton
        Me.optMiddle = New System.Windows.Forms.RadioButton
        Me.optKO = New System.Windows.Forms.RadioButton
        Me.lblAutomaticNotes = New System.Windows.Forms.Label
        Me.txtAutomaticNotes = New System.Windows.Forms.TextBox
        Me.lblUserNotes = New System.Windows.Forms.Label
        Me.txtUserNotes = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpEvaluation.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpEvaluation
        '
        Me.grpEvaluation.Controls.Add(Me.optUndetermined)
        Me.grpEvaluation.Controls.Add(Me.optOK)
        Me.grpEvaluation.Controls.Add(Me.optMiddle)
        Me.grpEvaluation.Controls.Add(Me.optKO)
        Me.grpEvaluation.Location = New System.Drawing.Point(12, 12)
        Me.grpEvaluation.Name = "grpEvaluation"
        Me.grpEvaluation.Size = New System.Drawing.Size(360, 70)
        Me.grpEvaluation.TabIndex = 0
        Me.grpEvaluation.TabStop = False
        Me.grpEvaluation.Text = "Evaluation"
        '
        'optUndetermined
        '
        Me.optUndetermined.Location = New System.Drawing.Point(10, 28)
        Me.optUndetermined.Name = "optUndetermined"
        Me.optUndetermined.Size = New System.Drawing.Size(118, 24)
        Me.optUndetermined.TabIndex = 0
        Me.optUndetermined.Text = "Undetermined"
        '
        'optOK
        '
        Me.optOK.Location = New System.Drawing.Point(130, 28)
        Me.optOK.Name = "optOK"
        Me.optOK.Size = New System.Drawing.Size(65, 24)
        Me.optOK.TabIndex = 1
        Me.optOK.Text = "OK"
        '
        'optMiddle
        '
        Me.optMiddle.Location = New System.Drawing.Point(198, 28)
        Me.optMiddle.Name = "optMiddle"
        Me.optMiddle.Size = New System.Drawing.Size(80, 24)
        Me.optMiddle.TabIndex = 2
        Me.optMiddle.Text = "Middle"
        '
        'optKO
        '
        Me.optKO.Location = New System.Drawing.Point(282, 28)
        Me.optKO.Name = "optKO"
        Me.optKO.Size = New System.Drawing.Size(70, 24)
        Me.optKO.TabIndex = 3
        Me.optKO.Text = "KO"
        '
        'lblAutomaticNotes
        '
        Me.lblAutomaticNotes.Location = New System.Drawing.Point(12, 92)
        Me.lblAutomaticNotes.Name = "lblAutomaticNotes"
        Me.lblAutomaticNotes.Size = New System.Drawing.Size(360, 18)
        Me.lblAutomaticNotes.Text = "Automatic notes"
        '
        'txtAutomaticNotes
        '
        Me.txtAutomaticNotes.Location = New System.Drawing.Point(12, 112)
        Me.txtAutomaticNotes.Multiline = True
        Me.txtAutomaticNotes.Name = "txtAutomaticNotes"
        Me.txtAutomaticNotes.ReadOnly = True
        Me.txtAutomaticNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAutomaticNotes.Size = New System.Drawing.Size(360, 60)
        Me.txtAutomaticNotes.TabIndex = 1
        '
        'lblUserNotes
        '
        Me.lblUserNotes.Location = New System.Drawing.Point(12, 182)
        Me.lblUserNotes.Name = "lblUserNotes"
        Me.lblUserNotes.Size = New System.Drawing.Size(360, 18)
        Me.lblUserNotes.Text = "User notes"
        '
        'txtUserNotes
        '
        Me.txtUserNotes.Location = New System.Drawing.Point(12, 202)
        Me.txtUserNotes.Multiline = True
        Me.txtUserNotes.Name = "txtUserNotes"
        Me.txtUserNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUserNotes.Size = New System.Drawing.Size(360, 60)
        Me.txtUserNotes.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(216, 274)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(297, 274)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'FrmEvaluation
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(384, 311)
        Me.Controls.Add(Me.grpEvaluation)
        Me.Controls.Add(Me.lblAutomaticNotes)
        Me.Controls.Add(Me.txtAutomaticNotes)
        Me.Controls.Add(Me.lblUserNotes)
        Me.Controls.Add(Me.txtUserNotes)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEvaluation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Test Evaluation"
        Me.grpEvaluation.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpEvaluation As System.Windows.Forms.GroupBox
    Friend WithEvents optUndetermined As System.Windows.Forms.RadioButton
    Friend WithEvents optOK As System.Windows.Forms.RadioButton
    Friend WithEvents optMiddle As System.Windows.Forms.RadioButton
    Friend WithEvents optKO As System.Windows.Forms.RadioButton
    Friend WithEvents lblAutomaticNotes As System.Windows.Forms.Label
    Friend WithEvents txtAutomaticNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblUserNotes As System.Windows.Forms.Label
    Friend WithEvents txtUserNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
