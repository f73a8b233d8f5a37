Namespace STSPrint
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintSetup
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

    Private WithEvents btnLoadLogo As System.Windows.Forms.Button
    Private WithEvents btnPreview As System.Windows.Forms.Button
    Private WithEvents chkNotesPage As System.Windows.Forms.CheckBox
    Private WithEvents gboPrintOptions As System.Windows.Forms.GroupBox
    Private WithEvents chkPrintDateTimeOfTest As System.Windows.Forms.CheckBox
    Private WithEvents chkPrintExcitationPoints As System.Windows.Forms.CheckBox
    Private WithEvents chkPrintWindingAutoSamplesGraphs As System.Windows.Forms.CheckBox
    Friend WithEvents btnModifyNotes As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrintSetup))
        Me.gboPrintOptions = New System.Windows.Forms.GroupBox()
        Me.chkPrintExcitationPoints = New System.Windows.Forms.CheckBox()
        Me.chkPrintDateTimeOfTest = New System.Windows.Forms.CheckBox()
        Me.btnModifyNotes = New System.Windows.Forms.Button()
        Me.chkNotesPage = New System.Windows.Forms.CheckBox()
        Me.btnLoadLogo = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.chkPrintWindingAutoSamplesGraphs = New System.Windows.Forms.CheckBox()
        Me.gboPrintOptions.SuspendLayout
        Me.SuspendLayout
        '
        'gboPrintOptions
        '
        Me.gboPrintOptions.Controls.Add(Me.chkPrintWindingAutoSamplesGraphs)
        Me.gboPrintOptions.Controls.Add(Me.chkPrintExcitationPoints)
        Me.gboPrintOptions.Controls.Add(Me.chkPrintDateTimeOfTest)
        Me.gboPrintOptions.Controls.Add(Me.btnModifyNotes)
        Me.gboPrintOptions.Controls.Add(Me.chkNotesPage)
        Me.gboPrintOptions.Controls.Add(Me.btnLoadLogo)
        Me.gboPrintOptions.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gboPrintOptions.ForeColor = System.Drawing.SystemColors.Desktop
        Me.gboPrintOptions.Location = New System.Drawing.Point(8, 8)
        Me.gboPrintOptions.Name = "gboPrintOptions"
        Me.gboPrintOptions.Size = New System.Drawing.Size(280, 194)
        Me.gboPrintOptions.TabIndex = 0
        Me.gboPrintOptions.TabStop = false
        Me.gboPrintOptions.Text = " Print Options "
        '
        'chkPrintExcitationPoints
        '
        Me.chkPrintExcitationPoints.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintExcitationPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrintExcitationPoints.Location = New System.Drawing.Point(8, 87)
        Me.chkPrintExcitationPoints.Name = "chkPrintExcitationPoints"
        Me.chkPrintExcitationPoints.Size = New System.Drawing.Size(256, 24)
        Me.chkPrintExcitationPoints.TabIndex = 8
        Me.chkPrintExcitationPoints.Text = "Print excitation points"
        '
        'chkPrintDateTimeOfTest
        '
        Me.chkPrintDateTimeOfTest.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintDateTimeOfTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrintDateTimeOfTest.Location = New System.Drawing.Point(8, 26)
        Me.chkPrintDateTimeOfTest.Name = "chkPrintDateTimeOfTest"
        Me.chkPrintDateTimeOfTest.Size = New System.Drawing.Size(256, 24)
        Me.chkPrintDateTimeOfTest.TabIndex = 7
        Me.chkPrintDateTimeOfTest.Text = "Print date and time of the test"
        '
        'btnModifyNotes
        '
        Me.btnModifyNotes.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModifyNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnModifyNotes.Location = New System.Drawing.Point(16, 128)
        Me.btnModifyNotes.Name = "btnModifyNotes"
        Me.btnModifyNotes.Size = New System.Drawing.Size(248, 24)
        Me.btnModifyNotes.TabIndex = 6
        Me.btnModifyNotes.Text = "Notes to the Test"
        '
        'chkNotesPage
        '
        Me.chkNotesPage.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotesPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNotesPage.Location = New System.Drawing.Point(8, 56)
        Me.chkNotesPage.Name = "chkNotesPage"
        Me.chkNotesPage.Size = New System.Drawing.Size(256, 24)
        Me.chkNotesPage.TabIndex = 0
        Me.chkNotesPage.Text = "Include Notes Page"
        '
        'btnLoadLogo
        '
        Me.btnLoadLogo.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLoadLogo.Location = New System.Drawing.Point(16, 158)
        Me.btnLoadLogo.Name = "btnLoadLogo"
        Me.btnLoadLogo.Size = New System.Drawing.Size(248, 24)
        Me.btnLoadLogo.TabIndex = 2
        Me.btnLoadLogo.Text = "Change Report Logo"
        '
        'btnPreview
        '
        Me.btnPreview.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.Location = New System.Drawing.Point(24, 222)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(248, 26)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Print Preview"
        '
        'chkPrintWindingAutoSamplesGraphs
        '
        Me.chkPrintWindingAutoSamplesGraphs.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintWindingAutoSamplesGraphs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrintWindingAutoSamplesGraphs.Location = New System.Drawing.Point(8, 87)
        Me.chkPrintWindingAutoSamplesGraphs.Name = "chkPrintWindingAutoSamplesGraphs"
        Me.chkPrintWindingAutoSamplesGraphs.Size = New System.Drawing.Size(256, 24)
        Me.chkPrintWindingAutoSamplesGraphs.TabIndex = 9
        Me.chkPrintWindingAutoSamplesGraphs.Text = "Print winding auto charts"
        '
        'FrmPrintSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(298, 253)
        Me.Controls.Add(Me.gboPrintOptions)
        Me.Controls.Add(Me.btnPreview)
        Me.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FrmPrintSetup"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.gboPrintOptions.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
End Namespace
