' Declares the designer-managed half of a user control that collects nominal and test values,
' shows measures and results, and holds a grid and chart of measurements, along with buttons, an
' auto checkbox and a context menu for driving the tests. Dispose releases the designer's
' component container before handing off to the base control. The trailing region adds private
' state shared with the rest of the partial class: a loaded flag, data records, the single test's
' automatic flag, a test plan index and a result form. Option Compare Text makes string
' comparisons written in this file ignore case.
Option Compare Text

Imports STSPrint.structures
Imports System.Windows.Forms
Imports STSPrint.MDDatabase
Imports STSPrint

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucCTRogowski
    Inherits System.Windows.Forms.UserControl

    'UserControl invalide le dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose, not from the finalizer, and only
        ' if it exists; it stays Nothing when the designer added no components that need it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, including finalization, so the base control always
        ' gets to release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents so that Handles clauses elsewhere in the partial
    ''' class attach to it, and reassigning a field moves those handlers to the new instance. Friend
    ''' access lets other code in the same assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents lblNomIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblNomVSecondary As System.Windows.Forms.Label
    Friend WithEvents lblNomFrequency As System.Windows.Forms.Label
    Friend WithEvents txtNomFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents PnlCTRogowski As System.Windows.Forms.Panel
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblTestTime As System.Windows.Forms.Label
    Friend WithEvents txtTestTime As Ext_Controls.Ext_Textbox
    Friend WithEvents tabMeasures As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbSingleTest As System.Windows.Forms.TabPage
    Friend WithEvents tbStabilityTest As System.Windows.Forms.TabPage
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtCorrectedIPrim As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResPolarity As System.Windows.Forms.TextBox
    Friend WithEvents txtResVSecErrorPer100 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCorrectedVSec As Ext_Controls.Ext_Textbox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblResVSecErrorPer100 As System.Windows.Forms.Label
    Friend WithEvents lblCorrectedRatio As System.Windows.Forms.Label
    Friend WithEvents lblResPolarity As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents txtMeasVSecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents lblMeasVSecondaryAngle As System.Windows.Forms.Label
    Friend WithEvents txtMeasVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents chkMeasVManualInput As System.Windows.Forms.CheckBox
    Friend WithEvents lblMeasIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblMeasVSecondary As System.Windows.Forms.Label
    Friend WithEvents TabControlEx2 As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbResultGrid As System.Windows.Forms.TabPage
    Friend WithEvents tbGraphs As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The measurement grid's columns are declared below: the first and last are image columns, and
    ''' the ones between are text columns.
    ''' </summary>
    Friend WithEvents griMeasures As System.Windows.Forms.DataGridView
    Friend WithEvents cmbGraphYAxis As DPFormLibraryNS.FlatComboBox
    Friend WithEvents chartRogowsky As CustomChart.CustomChart
    Friend WithEvents imgBothDirections As System.Windows.Forms.ImageList
    Friend WithEvents lblBUXVoltageSelector As System.Windows.Forms.Label
    Friend WithEvents colMeasExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colMeasNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasTestTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasTestCurrent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasTestFreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasPrimaryCurrent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasVsec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasPhiVSec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasRatio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasErrorV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasPolarity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMeasEvaluated As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' These two image lists are separate from imgExecuted and imgEvaluated declared above.
    ''' </summary>
    Friend WithEvents gridImagesExecuted As System.Windows.Forms.ImageList
    Friend WithEvents gridImagesEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    ''' <summary>
    ''' The test context menu and its four items are fields like the buttons, so their click
    ''' handlers bind the same way through WithEvents.
    ''' </summary>
    Friend WithEvents ctxMenuTest As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxMenuTestAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTestRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTestEvaluate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTestClear As System.Windows.Forms.ToolStripMenuItem

#Region "declaration"
    ''' <summary>
    ''' This is a bare file name with no folder, so the location it is read from is decided wherever
    ''' the constant is used.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME As String = "CT - Rogowski.jpg"

    ''' <summary>
    ''' This is False until the code sets it, so anything that checks it sees the control as not
    ''' loaded before that point.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_MyData As structDatabase

    ''' <summary>
    ''' Like the other fields here, this starts at its type's default value until it is assigned.
    ''' </summary>
    Private m_DummyData As struct_CT_ROGOWSKI
    ''' <summary>
    ''' The single test's automatic flag, kept while the stability tab forces it on.
    ''' </summary>
    Private m_SingleAutomaticTest As Boolean
    ''' <summary>
    ''' An Integer field starts at 0. That is also the first index of a zero-based list, so 0 on its
    ''' own cannot mean that no test plan entry is selected.
    ''' </summary>
    Private m_TestPlanIndex As Integer
    ''' <summary>
    ''' This stays Nothing until a result form is assigned, so any use of it must either check for
    ''' Nothing or come after that assignment.
    ''' </summary>
    Private m_FormResult As FrmResult

#End Region

End Class
