' Declares the designer half of a Windows Forms user control for a CT excitation test. It holds
' the child controls for choosing taps, switching between a graph mode and a table mode (each with
' its own chart and grid), entering nominal values, test values, limits and measured points,
' showing results, and starting, stopping, clearing and exporting. Dispose releases the designer's
' component container before the base control is torn down. The private fields hold per-instance
' state: a load flag, tap indexes, a database structure, a test plan index, a run-mode flag, two
' NPOI cell styles and a result form, none of which is assigned in this declaration. Option
' Compare Text makes string comparisons with = and Like in this file case-insensitive.
Option Compare Text

Imports STSPrint.MDDatabase


Imports stspro.General
Imports System.Runtime.CompilerServices
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.Util
Imports NPOI.SS.UserModel
Imports STSPRO.FrmResult

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCTExcitation
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check skips managed cleanup when the call does not come from an explicit
        ' Dispose, and the Nothing check covers the case where no container was ever assigned to
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last so the control's own resources are released only after the
        ' components container. Omitting it would leave the UserControl's own cleanup undone.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events. Assigning a new
    ''' object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents cmbTaps As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTaps As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlCTExcitation As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnExportBMP As System.Windows.Forms.Button
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Graph mode and table mode each get their own TabControlEx, CustomChart and DataGridView
    ''' field, so the two modes keep separate views and data.
    ''' </summary>
    Friend WithEvents tbcTestMode As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpGraphMode As System.Windows.Forms.TabPage
    Friend WithEvents tbpTableMode As System.Windows.Forms.TabPage
    Friend WithEvents tbcTableMode As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbp3 As System.Windows.Forms.TabPage
    Friend WithEvents tbp4 As System.Windows.Forms.TabPage
    Friend WithEvents chartModeTable As CustomChart.CustomChart
    Friend WithEvents tbcGraphMode As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbp1 As System.Windows.Forms.TabPage
    Friend WithEvents chartModeGraph As CustomChart.CustomChart
    Friend WithEvents tbp2 As System.Windows.Forms.TabPage
    Friend WithEvents griModeGraph As System.Windows.Forms.DataGridView
    Friend WithEvents griModeTable As System.Windows.Forms.DataGridView
    Friend WithEvents chkResErr100 As System.Windows.Forms.CheckBox
    Friend WithEvents ctxMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnAddTap As System.Windows.Forms.Button
    Friend WithEvents ctxMenuTable As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxMenuTableAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTableRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomVKnee As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomIKnee As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomIKnee As System.Windows.Forms.Label
    Friend WithEvents lblNomVKnee As System.Windows.Forms.Label
    Friend WithEvents lblNomMethod As System.Windows.Forms.Label
    Friend WithEvents cmbNomMethod As DPFormLibraryNS.FlatComboBox
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents lblTestVoltage As System.Windows.Forms.Label
    Friend WithEvents txtTestVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboLimits As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestVmax As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestImax As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTestVmax As System.Windows.Forms.Label
    Friend WithEvents lblTestImax As System.Windows.Forms.Label
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtResIAtVKnee As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResIAtVKnee As System.Windows.Forms.Label
    Friend WithEvents txtResVKnee As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResIKnee As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResIKnee As System.Windows.Forms.Label
    Friend WithEvents lblResVKnee As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents ctxMenuTableClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgTableModeExecuted As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Grid columns are typed by content: text box columns for numbers and voltage, current or
    ''' error values, and image columns for the executed indicators.
    ''' </summary>
    Friend WithEvents colMGNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGraphExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colMGVmeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMGImeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMTNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colMTVNom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMTINom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMTVMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMTImeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMTErr100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddPoint As System.Windows.Forms.Button
    Friend WithEvents txtMeasVoltage As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMeasVoltage As System.Windows.Forms.Label
    Friend WithEvents lblMeasCurrent As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripDeleteItem As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrawAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnExport As Button

    ''' <summary>
    ''' Only a bare file name with no folder, so any lookup must supply the directory itself.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME As String = "CT - Excitation Curve.jpg"

#Region " Private vars declaration "
    ''' <summary>
    ''' Defaults to False until some code sets it.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Starts as Nothing, not as an empty array, so any code that reads Length or indexes into it
    ''' before assignment fails.
    ''' </summary>
    Private m_TapsIdxs() As Integer

    Private m_MyData As STSPrint.MDDatabase.structDatabase
    Private m_DummyData As STSPrint.structures.struct_CT_EXCITATION
    ''' <summary>
    ''' Defaults to 0 until assigned, so it cannot signal by itself whether a test plan entry was
    ''' chosen.
    ''' </summary>
    Private m_TestPlanIndex As Integer
    ''' <summary>
    ''' Defaults to False.
    ''' </summary>
    Private m_RunMode As Boolean


    ''' <summary>
    ''' NPOI cell styles belong to the workbook that created them. A style made for one workbook
    ''' cannot be applied to cells of another, so these must be created again for each new export
    ''' workbook.
    ''' </summary>
    Private esponential2 As ICellStyle
    Private esponential3 As ICellStyle
    ''' <summary>
    ''' Starts as Nothing, so code that uses it must create or receive a FrmResult first.
    ''' </summary>
    Private m_FormResult As FrmResult
#End Region

End Class
