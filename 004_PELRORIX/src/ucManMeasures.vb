' Declares the designer-managed part of a user control whose fields hold its controls: a settings
' group, start and regular trigger groups, a measurement grid with start, stop, evaluate and
' keep-values buttons, and image lists for executed and evaluated states. It also owns the
' components container released in Dispose, plus private state fields for a module ID, database
' data, a test plan index and a result form. Option Compare Text makes string comparisons in this
' file, such as = and Like, ignore case according to the current culture, so "ABC" = "abc" is True
' here.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucManMeasures
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not from the finalizer, so managed
        ' components are released only then; the Nothing check covers a container that was never
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so UserControl can free its own window handle and child
        ' controls; skipping it would leave them alive.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these fields, and assigning a new
    ''' control to a field moves the handlers to that instance; Friend makes each control reachable
    ''' from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents gboSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents cmbOutput As DPFormLibraryNS.FlatComboBox
    Friend WithEvents chkSyncV1AC As System.Windows.Forms.CheckBox
    Friend WithEvents PnlManMeasures As System.Windows.Forms.Panel
    Friend WithEvents txtFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents txtOutputValue As Ext_Controls.Ext_Textbox
    Friend WithEvents lblOutputValue As System.Windows.Forms.Label
    ''' <summary>
    ''' The three ImageList fields hold bitmaps indexed by position, so code that picks an image by
    ''' index depends on the order of images in each list.
    ''' </summary>
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCalc2 As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbCalc1 As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbMeas2 As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbMeas1 As DPFormLibraryNS.FlatComboBox
    ''' <summary>
    ''' Each row of this grid is laid out by the ten column fields below, from a running number
    ''' through measured values and phases to calculated values and phases.
    ''' </summary>
    Friend WithEvents griMeasures As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents ctxMeasures As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxMeasuresRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasValue1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasPhase1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasPhase2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasPhaseDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCalcValue1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCalcPhase1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCalcValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCalcPhase2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gboStartTrigger As System.Windows.Forms.GroupBox
    Friend WithEvents txtStartTriggerThreshold As Ext_Controls.Ext_Textbox
    Friend WithEvents lblStartTriggerThreshold As System.Windows.Forms.Label
    Friend WithEvents txtStartTriggerTime As Ext_Controls.Ext_Textbox
    Friend WithEvents lblStartMaxTime As System.Windows.Forms.Label
    Friend WithEvents lblStartTrigger As System.Windows.Forms.Label
    Friend WithEvents cmbStartTrigger As DPFormLibraryNS.FlatComboBox
    Friend WithEvents gboTrigger As System.Windows.Forms.GroupBox
    Friend WithEvents txtTriggerThreshold As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTriggerThreshold As System.Windows.Forms.Label
    Friend WithEvents txtTriggerTime As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMaxtime As System.Windows.Forms.Label
    Friend WithEvents chkTriggerOff As System.Windows.Forms.CheckBox
    Friend WithEvents lblTrigger As System.Windows.Forms.Label
    Friend WithEvents cmbTrigger As DPFormLibraryNS.FlatComboBox
    Friend WithEvents chkStartTriggerOff As System.Windows.Forms.CheckBox
    Friend WithEvents cmbBinType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblBinType As System.Windows.Forms.Label
    Friend WithEvents lblBinStatus As System.Windows.Forms.Label
    Friend WithEvents cmbBinStatus As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbStartBinType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblStartBinType As System.Windows.Forms.Label
    Friend WithEvents lblStartBinStatus As System.Windows.Forms.Label
    Friend WithEvents cmbStartBinStatus As DPFormLibraryNS.FlatComboBox
    Friend WithEvents imgBothDirections As System.Windows.Forms.ImageList
    Friend WithEvents lblBUXVoltageSelector As System.Windows.Forms.Label

#Region "Members"
    ''' <summary>
    ''' Boolean fields start as False and m_TestPlanIndex as 0 until code assigns them, so a zero
    ''' index is indistinguishable from an unset one.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_ModuleID As structures.MODULE_ID
    Private m_MyData As STSPrint.MDDatabase.structDatabase
    Private m_DummyData As STSPrint.structures.struct_MANMEASURE
    Private m_TestPlanIndex As Integer
    Private m_ManualTesting As Boolean
    ''' <summary>
    ''' m_FormResult starts as Nothing, so any use of it must come after a result form has been
    ''' assigned.
    ''' </summary>
    Private m_FormResult As FrmResult
#End Region

End Class
