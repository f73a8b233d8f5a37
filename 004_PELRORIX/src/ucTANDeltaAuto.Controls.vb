Option Compare Text

Partial Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Constructor: fields get their starting values before InitializeComponent runs, and the
    ''' shared nominal collection is prepared afterwards, so the control can be built in the
    ''' designer or at run time without extra setup by the caller.
    ''' </summary>
    Public Sub New()
        ' Both counters start at -1 rather than the default 0, so a real zero-based value can be
        ' told apart from one that was never set. They are assigned before InitializeComponent
        ' because any WithEvents handler raised while the designer code builds and configures
        ' controls already reads them.
        m_LastTDTestAutoNumber = -1
        windingSideIndex = -1
        ' The style, data and detail fields start as Nothing, so code that runs before they are
        ' filled must check for Nothing before using them.
        headerStyle = Nothing
        headerData = Nothing
        headerDataEsp = Nothing
        detailHeader = Nothing
        detailData = Nothing
        detailDataEsp = Nothing
        esponential = Nothing
        InitializeComponent()
        ' gcNomProc lives on Utilities and is shared by every instance of this control. It is
        ' created only when still Nothing, so a second instance reuses the existing collection and
        ' keeps its contents instead of replacing it.
        If Utilities.gcNomProc Is Nothing Then
            Utilities.gcNomProc = New Collection()
        End If
    End Sub

    ''' <summary>
    ''' Every control is a Friend WithEvents field, so Handles clauses in other parts of this
    ''' partial class can bind to it. Assigning a new object to one of these fields detaches those
    ''' handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents gboTests As System.Windows.Forms.GroupBox
    Friend WithEvents gboNominals As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Three separate DataGridView fields exist here: griTests, griValues and griTestsDetails, each
    ''' with its own events.
    ''' </summary>
    Friend WithEvents griTests As System.Windows.Forms.DataGridView
    Friend WithEvents gboAmbientCond As System.Windows.Forms.GroupBox
    Friend WithEvents chkCompensation As System.Windows.Forms.CheckBox
    Friend WithEvents txtHumidity As Ext_Controls.Ext_Textbox
    Friend WithEvents lblHumidity As System.Windows.Forms.Label
    Friend WithEvents txtOilT As Ext_Controls.Ext_Textbox
    Friend WithEvents lblOilT As System.Windows.Forms.Label
    Friend WithEvents PnlTANDelta As System.Windows.Forms.Panel
    Friend WithEvents cmbTDTestType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbTDCapacitance As DPFormLibraryNS.FlatComboBox
    Friend WithEvents gboBushing As System.Windows.Forms.GroupBox
    Friend WithEvents cmbBushingType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents tbcTANDelta_1 As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgTANDelta1 As System.Windows.Forms.TabPage
    Friend WithEvents tbpgTANDelta2 As System.Windows.Forms.TabPage
    Friend WithEvents lblAmbientT As System.Windows.Forms.Label
    Friend WithEvents txtAmbientT As Ext_Controls.Ext_Textbox
    Friend WithEvents lblBushingType As System.Windows.Forms.Label
    Friend WithEvents gboTestSweep As System.Windows.Forms.GroupBox
    Friend WithEvents rdFrequency As System.Windows.Forms.RadioButton
    Friend WithEvents rdVoltage As System.Windows.Forms.RadioButton
    Friend WithEvents rdNone As System.Windows.Forms.RadioButton
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSweepMode As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents lblVoltage As System.Windows.Forms.Label
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents griValues As System.Windows.Forms.DataGridView
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents chkSetNominals As System.Windows.Forms.CheckBox
    Friend WithEvents lblK As System.Windows.Forms.Label
    Friend WithEvents tbcTANDelta_2 As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgTANDelta_2_0 As System.Windows.Forms.TabPage
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents griTestsDetails As System.Windows.Forms.DataGridView
    Friend WithEvents tbpgTANDelta_2_1 As System.Windows.Forms.TabPage
    Friend WithEvents pnlTD_GraphResults As System.Windows.Forms.Panel
    ''' <summary>
    ''' chartTANDelta and chartCapacitance are two CustomChart instances declared with Splitter1
    ''' between them, so each can raise its own events independently.
    ''' </summary>
    Friend WithEvents chartTANDelta As CustomChart.CustomChart
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents chartCapacitance As CustomChart.CustomChart
    Friend WithEvents ctxMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As ucFlash
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    ''' <summary>
    ''' Four ContextMenuStrip fields are declared, each with its own menu items, so every Click
    ''' handler is tied to one specific strip item.
    ''' </summary>
    Friend WithEvents ctxMenuTest As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxMenuTestAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTestRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTestEvaluate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxResults As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxResultsEvaluate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxVoltageFrequency As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxVoltageFrequencyAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxVoltageFrequencyRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' These three DataGridViewTextBoxColumn fields are declared WithEvents like the rest, so code
    ''' can refer to the columns by name instead of by index.
    ''' </summary>
    Friend WithEvents colValuesNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValuesValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValuesRawValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ctxResultsClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTestClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxResultsRemove As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' txtDFNominal is declared last, outside the group boxes above; it is an Ext_Textbox like the
    ''' humidity and temperature boxes.
    ''' </summary>
    Friend WithEvents txtDFNominal As Ext_Controls.Ext_Textbox
End Class
