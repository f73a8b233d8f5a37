' Declares the child controls and private working state of a Windows Forms user control, along
' with the disposal override that releases its designer component container. The control fields
' cover input group boxes, combo boxes, text boxes, a measurement grid, a custom chart, OxyPlot
' plots and command buttons, all declared WithEvents so that Handles clauses anywhere in the
' partial class can attach to them. The private fields below the controls hold loaded data, the
' last user selections and index tables, and they keep their default values until other members of
' the class assign them. Option Compare Text makes every string comparison in this file, including
' = and Like on strings, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DPFormLibraryNS
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.UTILITILE_DBACCESS
Imports STSPrint.DatabaseTranslation
Imports STSPrint.DPCommandEnum
Imports STSPrint.CONSTANTS
Imports STSPrint
Imports STSPrint.udtDPComponent
Imports STSPrint.UTILITY
Imports STSPrint.managementIni
Imports STSPrint.TranslationNames
Imports Ext_Controls
Imports STSPrint.cUsbPortDet
Imports CustomChart
Imports STSPrint.MDConnDB
Imports STSPRO.MAIN_SMALL
Imports OxyPlot
Imports OxyPlot.Annotations

Imports System.Math

Imports FTPClient
Imports STSPrint.EnumsClass


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucPTWindingAuto
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, that is, on an explicit
        ' Dispose call rather than from the finalizer; components can still be Nothing if the
        ' designer never created the container, so the check avoids a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the UserControl still disposes
        ' its child controls and window handle; skipping it would leak those resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let Handles clauses bind event handlers to whatever instance the field
    ''' holds, and assigning a new control to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents pnlPTWindingAuto As System.Windows.Forms.Panel
    Friend WithEvents gboNominals As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomResistance As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTap As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbPTOnePhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbPTPhases As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblNomResistance As System.Windows.Forms.Label
    Friend WithEvents lblTap As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestMinRes As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents lblTestMinRes As System.Windows.Forms.Label
    Friend WithEvents lblRatioType As System.Windows.Forms.Label
    ''' <summary>
    ''' Image lists hold the bitmaps for image cells, and a grid image column can only show an image
    ''' from one of these lists after code assigns it to the cell value.
    ''' </summary>
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents gboCompensation As System.Windows.Forms.GroupBox
    Friend WithEvents txtTempReferenceTemp As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTempAmbientTemp As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbMaterial As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblMaterial As System.Windows.Forms.Label
    Friend WithEvents rdTempCelsius As System.Windows.Forms.RadioButton
    Friend WithEvents rdTempFahrenheit As System.Windows.Forms.RadioButton
    Friend WithEvents chkTempCompensation As System.Windows.Forms.CheckBox
    Friend WithEvents lblTempAmbientTemp As System.Windows.Forms.Label
    Friend WithEvents lblTempReferenceTemp As System.Windows.Forms.Label
    Friend WithEvents txtTestMaxRes As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTestMaxRes As System.Windows.Forms.Label
    Friend WithEvents imgBothDirections As System.Windows.Forms.ImageList
    Friend WithEvents gboSTCS As System.Windows.Forms.GroupBox
    Friend WithEvents chkSTCS As System.Windows.Forms.CheckBox
    Friend WithEvents PnlTapChanger As System.Windows.Forms.Panel
    Friend WithEvents lblBothDirections As System.Windows.Forms.Label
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
    Friend WithEvents imgTestDir As System.Windows.Forms.ImageList
    Friend WithEvents ctxMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The tab control holds four pages: the grid on the first, the custom chart on the second, and
    ''' OxyPlot plots on the third and fourth.
    ''' </summary>
    Friend WithEvents tbcMeasures As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpgMeasures_0 As System.Windows.Forms.TabPage
    Friend WithEvents griMeasures As System.Windows.Forms.DataGridView
    Friend WithEvents tbpgMeasures_1 As System.Windows.Forms.TabPage
    Friend WithEvents chartWinding As CustomChart.CustomChart
    Friend WithEvents pnlGraphMeasures_0 As System.Windows.Forms.Panel
    Friend WithEvents chkGraphC As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphB As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphA As System.Windows.Forms.CheckBox
    Friend WithEvents cmbGraphYAxis As DPFormLibraryNS.FlatComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Ext_Seconds As Ext_Controls.Ext_Textbox
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents cmbGroup As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbWindingSide As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblLineSep1 As System.Windows.Forms.Label
    Friend WithEvents gbMeasureVoltage As System.Windows.Forms.GroupBox
    Friend WithEvents rbVoltage300 As System.Windows.Forms.RadioButton
    Friend WithEvents rbVoltage10 As System.Windows.Forms.RadioButton
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    ''' <summary>
    ''' The image-typed columns (executed, test direction, evaluated) show bitmaps, while the others
    ''' show text, so code filling rows must give Image values to the image columns and text or
    ''' formatted numbers to the rest.
    ''' </summary>
    Friend WithEvents colMeasExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colMeasPhase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasTestDir As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colMeasItest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasIDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasVDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasRmeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasRcomp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasRnom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasErrorR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasDev100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasRipple As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasSlope As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents tbpgMeasures_2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' These are OxyPlot Windows Forms controls, and each one draws whatever PlotModel is assigned
    ''' to it.
    ''' </summary>
    Friend WithEvents Plot1 As OxyPlot.WindowsForms.Plot
    Friend WithEvents tbpgMeasures_3 As System.Windows.Forms.TabPage
    Friend WithEvents plotDown As OxyPlot.WindowsForms.Plot
    ''' <summary>
    ''' The source and zoom-type combo boxes and the reset-zoom buttons come in pairs, one set for
    ''' the down plot and one for the up plot.
    ''' </summary>
    Friend WithEvents cmbPlotDownSource As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPlotUpSource As System.Windows.Forms.ComboBox
    Friend WithEvents plotUp As OxyPlot.WindowsForms.Plot
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnManageTimesDown As System.Windows.Forms.Button
    Friend WithEvents btnManageTimesUp As System.Windows.Forms.Button
    Friend WithEvents btnPlotDownResetZoom As System.Windows.Forms.Button
    Friend WithEvents cmbPlotDownZoomType As System.Windows.Forms.ComboBox
    Friend WithEvents btnPlotUpResetZoom As System.Windows.Forms.Button
    Friend WithEvents cmbPlotUpZoomType As System.Windows.Forms.ComboBox
    Friend WithEvents chkSkipOLTC As System.Windows.Forms.CheckBox
    Friend WithEvents lblSkipOLTC As System.Windows.Forms.Label

    ''' <summary>
    ''' A field declared with Private is visible only within this class, but every part of the
    ''' partial class shares it.
    ''' </summary>
    Private m_DSPMeasures As structDSPCalculations

#Region "Data Members"

    ''' <summary>
    ''' A Boolean field starts as False, so any code that tests it sees the control as not loaded
    ''' until it is set explicitly.
    ''' </summary>
    Private m_IsLoaded As Boolean

    Private m_MyData As structDatabase
    ''' <summary>
    ''' At class level, Dim gives the same Private access as the Private keyword.
    ''' </summary>
    Dim m_DummyData As structures.struct_PT_WINDINGAUTO

    ''' <summary>
    ''' This Integer starts at 0, which is also a valid first index, so a default value cannot be
    ''' told apart from a real selection of the first entry.
    ''' </summary>
    Private m_TestPlanIndex As Integer

    ''' <summary>
    ''' A field typed by an enumeration starts at the enumeration member whose value is 0 until it
    ''' is assigned.
    ''' </summary>
    Private m_LastSelectedWindingSide As PT_WINDING_SIDE '' cmbWindingSide.SelectedIndex
    Private m_LastSelectedTap As Integer '' cmbTap.SelectedIndex

    '' [TapId] [Setpoint or measure]
    '' [0, 1, ... NumOfSetpoints - 1] Setpoints
    ''[NumOfSetpoints] Main measure, [NumOfSteps]
    Private m_Keys(,) As Integer

    ''' <summary>
    ''' Like m_Keys, both of these arrays are Nothing until they are sized, so a caller must check
    ''' for Nothing or for a length of zero before it loops over them.
    ''' </summary>
    Private m_TapsIdxs() As Integer
    Private m_PT_WindingAuto() As structures.struct_PT_WINDINGAUTO

    ''' <summary>
    ''' The result form reference starts as Nothing, so any use of it must follow an assignment.
    ''' </summary>
    Dim m_FormResult As FrmResult

#End Region


End Class
