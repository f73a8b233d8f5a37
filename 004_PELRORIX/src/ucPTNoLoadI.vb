' Declares the designer-held part of a user control: a Dispose override that releases the
' designer's component container, the WithEvents fields for its controls, and the private state
' fields the rest of the class works with. The controls include input boxes and combo boxes for
' test settings, a results grid with fixed columns, a chart, and action buttons. Separate combo
' boxes, a text box and a check box sit in their own group and panel under the STCS names. Option
' Compare Text makes string comparisons written in this file, such as = and Like on strings,
' ignore case.
Option Compare Text

#Region "Imports"

Imports System.Windows.Forms
Imports STSPrint.structures
Imports STSPrint
Imports STSPrint.Enumerators
Imports OxyPlot
Imports OxyPlot.Series
Imports OxyPlot.Axes
Imports OxyPlot.WindowsForms

#End Region 'Imports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucPTNoLoadI
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only when disposing is True, meaning an explicit Dispose
        ' rather than finalization, because managed objects must not be touched from a finalizer.
        ' components stays Nothing if the designer never created it, so the null check avoids a
        ' NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If, so the control's own handle and child controls are
        ' released on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this class bind to these controls' events.
    ''' Reassigning one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents gboCompensation As System.Windows.Forms.GroupBox
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmbOutputRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblOutputRange As System.Windows.Forms.Label
    Friend WithEvents lblTestVoltage As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents chkSetReference As System.Windows.Forms.CheckBox
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The grid's columns are declared below. colExecuted and colEvaluated are image columns, and
    ''' the columns between them hold text.
    ''' </summary>
    Friend WithEvents griMeasures As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPTPhases As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblPhases As System.Windows.Forms.Label
    Friend WithEvents txtReferenceV As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents gboGraph As System.Windows.Forms.GroupBox
    Friend WithEvents txtNominalV As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNominalV As System.Windows.Forms.Label
    Friend WithEvents PnlPTNoLoadI As System.Windows.Forms.Panel
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents cmbTDMode As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTDMode As System.Windows.Forms.Label
    Friend WithEvents ctxMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents BtnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnAddTap As System.Windows.Forms.Button
    ''' <summary>
    ''' The chart field is typed as CustomChart.CustomChart, while the OxyPlot imports at the top of
    ''' the file are available for building plot models, series and axes.
    ''' </summary>
    Friend WithEvents chartPTNoLoadI As CustomChart.CustomChart
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents cmbTaps As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTaps As System.Windows.Forms.Label
    Friend WithEvents cmbWindingSide As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbGroup As DPFormLibraryNS.FlatComboBox
    Friend WithEvents colExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colPhase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFrequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVoutMis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIoutMis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIoutAtVRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFiIout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIExct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIExctAtVRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWattLoss As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWattLossAtVRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReactance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEvaluated As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' These fields group the STCS settings: an enabling check box, plus a panel of combo boxes for
    ''' the start, stop, actual and auto tap and phase values, and a pulse text box.
    ''' </summary>
    Friend WithEvents gboSTCS As System.Windows.Forms.GroupBox
    Friend WithEvents chkSTCS As System.Windows.Forms.CheckBox
    Friend WithEvents PnlTapChanger As System.Windows.Forms.Panel
    Friend WithEvents lblLineSep1 As System.Windows.Forms.Label
    Friend WithEvents lblSTCSActualTap As System.Windows.Forms.Label
    Friend WithEvents cmbSTCSActualTap As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtSTCSPulse As Ext_Controls.Ext_Textbox
    Friend WithEvents lblSTCSPulse As System.Windows.Forms.Label
    Friend WithEvents lblSTCSStopTap As System.Windows.Forms.Label
    Friend WithEvents cmbSTCSPhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblSTCSStartTap As System.Windows.Forms.Label
    Friend WithEvents lblSTCSAutoPhase As System.Windows.Forms.Label
    Friend WithEvents lblSTCSAutoTap As System.Windows.Forms.Label
    Friend WithEvents cmbSTCSStartTap As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbSTCSAutoPhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbSTCSStopTap As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbSTCSAutoTap As DPFormLibraryNS.FlatComboBox

#Region "Member Variables"

    ''' <summary>
    ''' Dim at class level makes each of these fields Private. m_IsLoaded starts False, the default
    ''' for a Boolean field, until some code sets it.
    ''' </summary>
    Dim m_IsLoaded As Boolean

    Dim m_MyData As MDDatabase.structDatabase
    ''' <summary>
    ''' m_DummyData has the same structure type as the elements of m_PT_NoLoadI.
    ''' </summary>
    Dim m_DummyData As structures.struct_PT_NOLOADI

    ''' <summary>
    ''' These three values start at zero, so index 0 and tap 0 are indistinguishable from "not yet
    ''' set" unless other code assigns them first.
    ''' </summary>
    Dim m_TestPlanIndex As Int32
    Dim m_LastSelectedWindingSide As structures.PT_WINDING_SIDE
    Dim m_LastSelectedTap As Int32

    ''' <summary>
    ''' The arrays are Nothing until they are assigned, so reading Length or indexing them before
    ''' then throws. m_Keys is two-dimensional.
    ''' </summary>
    Dim m_TapsIdxs() As Int32
    Dim m_Keys(,) As Int32
    Dim m_PT_NoLoadI() As structures.struct_PT_NOLOADI
    ''' <summary>
    ''' m_RunMode starts False, and m_FormResult is Nothing until a FrmResult instance is assigned
    ''' to it.
    ''' </summary>
    Dim m_RunMode As Boolean
    Dim m_FormResult As FrmResult

#End Region 'Member Variables

End Class
