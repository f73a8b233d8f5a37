Option Compare Text

Partial Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The three last-selected tap values are set to 1 before InitializeComponent, so any handler
    ''' fired while the designer code builds the controls already reads 1 rather than the field's
    ''' default.
    ''' </summary>
    Public Sub New()
        m_HVLastSelectedTap = 1
        m_LVLastSelectedTap = 1
        m_TLastSelectedTap = 1
        InitializeComponent()
        ' The shared Utilities.gcNomProc collection is created only when it is still Nothing, so a
        ' later instance of this control reuses whatever an earlier instance stored rather than
        ' clearing it.
        If Utilities.gcNomProc Is Nothing Then
            Utilities.gcNomProc = New Collection()
        End If
    End Sub

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler elsewhere in the class that names
    ''' them with a Handles clause is attached or detached automatically whenever the field is
    ''' reassigned, including when InitializeComponent first fills them.
    ''' </summary>
    Friend WithEvents pnlPTShortZ As System.Windows.Forms.Panel
    Friend WithEvents gboNominals As System.Windows.Forms.GroupBox
    Friend WithEvents lblTapNr As System.Windows.Forms.Label
    ''' <summary>
    ''' The primary, secondary and tertiary tap selectors are paired with the three last-selected
    ''' tap fields set in the constructor.
    ''' </summary>
    Friend WithEvents cmbTapTertiary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbTapSecondary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbTapPrimary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTapPrimary As System.Windows.Forms.Label
    Friend WithEvents lblTapSecondary As System.Windows.Forms.Label
    Friend WithEvents lblTapTertiary As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Frequency and voltage inputs use the Ext_Textbox control rather than the standard TextBox,
    ''' as do txtMaxCurrent and the compensation fields.
    ''' </summary>
    Friend WithEvents txtNominalFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbOutput As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestV As System.Windows.Forms.Label
    Friend WithEvents lblNominalFrequency As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents lblRatioType As System.Windows.Forms.Label
    ''' <summary>
    ''' Two image lists, one for executed and one for evaluated, presumably supply icons for status
    ''' cells such as the image column colCMEvaluated.
    ''' </summary>
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents txtMaxCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMaxCurrent As System.Windows.Forms.Label
    Friend WithEvents griTestFrequencies As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The compensation group holds a checkbox, a material selector and reference, measurement and
    ''' K fields that are edited together.
    ''' </summary>
    Friend WithEvents gboCompensation As System.Windows.Forms.GroupBox
    Friend WithEvents txtTreference As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTreference As System.Windows.Forms.Label
    Friend WithEvents txtK As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTmeasurement As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbMaterial As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTmeasurement As System.Windows.Forms.Label
    Friend WithEvents lblK As System.Windows.Forms.Label
    Friend WithEvents chkCompensate As System.Windows.Forms.CheckBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    ''' <summary>
    ''' Start and stop buttons sit alongside the add and remove tap buttons and the ucFlash control.
    ''' </summary>
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents cmbRatioType As DPFormLibraryNS.FlatComboBox

    ''' <summary>
    ''' The frequency context menu offers add and remove items, and the measures menu adds evaluate
    ''' and clear items to those two.
    ''' </summary>
    Friend WithEvents ctxFrequency As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxFrequencyAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxFrequencyRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMeasures As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxMeasuresAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMeasuresRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMeasuresEvaluate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMeasuresClear As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Two TabControlEx controls are declared, tbcMeasures and tcMeasures, and their names differ
    ''' only slightly, so check which one a change targets.
    ''' </summary>
    Friend WithEvents tbcMeasures As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgMeasures_0 As System.Windows.Forms.TabPage
    Friend WithEvents tcMeasures As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgPerphaseA As System.Windows.Forms.TabPage
    Friend WithEvents griCalcmeasures As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' These text columns and the image column colCMEvaluated are declared next to griCalcmeasures.
    ''' </summary>
    Friend WithEvents colCMNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCMZk100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCMZkNom100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCMDevZk100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCMXk100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCMXkNom100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCMDevXk100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCMEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents griMeasures As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Together with tbpgPerphaseA, there are six per-phase tab pages: A, B, C, AB, BC and CA.
    ''' </summary>
    Friend WithEvents tbpgPerphaseB As System.Windows.Forms.TabPage
    Friend WithEvents tbpgPerphaseC As System.Windows.Forms.TabPage
    Friend WithEvents tbpgPerphaseAB As System.Windows.Forms.TabPage
    Friend WithEvents tbpgPerphaseBC As System.Windows.Forms.TabPage
    Friend WithEvents tbpgPerphaseCA As System.Windows.Forms.TabPage
    Friend WithEvents tbpgMeasures_1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The chart is declared with the graph panel and the A, B and C checkboxes.
    ''' </summary>
    Friend WithEvents chartShortZ As CustomChart.CustomChart
    Friend WithEvents pnlGraphMeasures_0 As System.Windows.Forms.Panel
    Friend WithEvents chkGraphC As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphB As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphA As System.Windows.Forms.CheckBox
End Class
