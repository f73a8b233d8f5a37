' Declares the ucPTRatioTap user control's Windows Forms controls, grouped for nominal values,
' test values, vector group, the STCS tap changer, action buttons and the griMeasures result grid,
' together with the private state the control keeps between calls. Option Compare Text makes
' string comparisons with =, <, > and Like in this class case-insensitive. Dispose releases the
' component container first and then always hands off to the base UserControl.
Option Compare Text

Imports CommonEnums
Imports DPFormLibraryNS
Imports STSPrint
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.commonFunctions
Imports STSPrint.someMath

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucPTRatioTap
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning an explicit Dispose
        ' call; a finalizer-driven call skips them. The Nothing check covers a control whose
        ' container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base control always frees its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses bind to these controls, and assigning a new instance
    ''' to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents pnlPTRatioTap As System.Windows.Forms.Panel
    Friend WithEvents gboNominals As System.Windows.Forms.GroupBox
    Friend WithEvents lblPhases As System.Windows.Forms.Label
    Friend WithEvents lblRatings As System.Windows.Forms.Label
    Friend WithEvents txtNomRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtVTertiaryNom As Ext_Controls.Ext_Textbox
    Friend WithEvents txtVSecondaryNom As Ext_Controls.Ext_Textbox
    Friend WithEvents txtVPrimaryNom As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTapNr As System.Windows.Forms.Label
    Friend WithEvents lblLineSep1 As System.Windows.Forms.Label
    Friend WithEvents cmbTapTertiary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbTapSecondary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbPTOnePhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbPTPhases As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblNomRatio As System.Windows.Forms.Label
    Friend WithEvents cmbTapPrimary As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTapPrimary As System.Windows.Forms.Label
    Friend WithEvents lblTapSecondary As System.Windows.Forms.Label
    Friend WithEvents lblTapTertiary As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestFreq As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestV As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestV As System.Windows.Forms.Label
    Friend WithEvents lblTestFreq As System.Windows.Forms.Label
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents lblRatioType As System.Windows.Forms.Label
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents PnlVectorGroup As Windows.Forms.Panel
    Friend WithEvents lblVectorGroup As Windows.Forms.Label
    Friend WithEvents cmbGroupTer As FlatComboBox
    Friend WithEvents cmbPrim As FlatComboBox
    Friend WithEvents cmbGroupSec As FlatComboBox
    Friend WithEvents cmbSec As FlatComboBox
    Friend WithEvents cmbTer As FlatComboBox
    Friend WithEvents imgBothDirections As ImageList
    Friend WithEvents lblHeader As Windows.Forms.Label
    Friend WithEvents Panel2 As Windows.Forms.Panel
    Friend WithEvents btnClear As Windows.Forms.Button
    Friend WithEvents btnEvaluate As Windows.Forms.Button
    Friend WithEvents UcFlash1 As ucFlash
    Friend WithEvents btnStop As Windows.Forms.Button
    Friend WithEvents btnStart As Windows.Forms.Button
    Friend WithEvents btnRemoveTap As Windows.Forms.Button
    Friend WithEvents btnAddTap As Windows.Forms.Button
    Friend WithEvents cmbRatioType As FlatComboBox
    Friend WithEvents gboSTCS As Windows.Forms.GroupBox
    Friend WithEvents PnlTapChanger As Windows.Forms.Panel
    Friend WithEvents lblBothDirections As Windows.Forms.Label
    Friend WithEvents lblSTCSActualTap As Windows.Forms.Label
    Friend WithEvents cmbSTCSActualTap As FlatComboBox
    Friend WithEvents txtSTCSPulse As Ext_Controls.Ext_Textbox
    Friend WithEvents lblSTCSPulse As Windows.Forms.Label
    Friend WithEvents lblSTCSStopTap As Windows.Forms.Label
    Friend WithEvents cmbSTCSPhase As FlatComboBox
    Friend WithEvents lblSTCSStartTap As Windows.Forms.Label
    Friend WithEvents lblSTCSAutoPhase As Windows.Forms.Label
    Friend WithEvents lblSTCSAutoTap As Windows.Forms.Label
    Friend WithEvents cmbSTCSStartTap As FlatComboBox
    Friend WithEvents cmbSTCSAutoPhase As FlatComboBox
    Friend WithEvents cmbSTCSStopTap As FlatComboBox
    Friend WithEvents cmbSTCSAutoTap As FlatComboBox
    Friend WithEvents chkSTCS As Windows.Forms.CheckBox
    Friend WithEvents btnKeepValues As Windows.Forms.Button
    ''' <summary>
    ''' Its columns are the col* fields that follow: an image column for execution state, text
    ''' columns for phase, voltages, current, angles, ratio and error, and a final image column for
    ''' evaluation.
    ''' </summary>
    Friend WithEvents griMeasures As System.Windows.Forms.DataGridView
    Friend WithEvents colExecution As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colPhase As DataGridViewTextBoxColumn
    Friend WithEvents colVPrimNom As DataGridViewTextBoxColumn
    Friend WithEvents colVPrim As DataGridViewTextBoxColumn
    Friend WithEvents colIPrim As DataGridViewTextBoxColumn
    Friend WithEvents colFiIPrim As DataGridViewTextBoxColumn
    Friend WithEvents colVSec As DataGridViewTextBoxColumn
    Friend WithEvents colFiVSec As DataGridViewTextBoxColumn
    Friend WithEvents colRatio As DataGridViewTextBoxColumn
    Friend WithEvents colErr100 As DataGridViewTextBoxColumn
    Friend WithEvents colEvaluated As DataGridViewImageColumn
    Friend WithEvents btnExportExcel As Windows.Forms.Button
    Friend WithEvents btnHelp As Windows.Forms.Button

    ''' <summary>
    ''' Starts as False, since Boolean fields default to False.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_LastSelectedRatioType As PT_RATIOTYPE
    ''' <summary>
    ''' Like the tap index arrays below, this is Nothing until an array is assigned, so indexing it
    ''' earlier throws NullReferenceException.
    ''' </summary>
    Private m_RatioTypeIdxs As PT_RATIOTYPE()
    Private m_HVTapsIdxs() As Integer
    Private m_LVTapsIdxs() As Integer
    Private m_TTapsIdxs() As Integer
    Private m_MyData As MDDatabase.structDatabase
    Private m_PT_Ratio() As structures.struct_PT_RATIO
    Private m_DummyData As structures.struct_PT_RATIO

    ''' <summary>
    ''' Integer fields start at 0, so index 0 is the value before any assignment.
    ''' </summary>
    Private m_TestPlanIndex As Integer

    ''' <summary>
    ''' Holds an NPOI spreadsheet cell style, which is Nothing until it is set.
    ''' </summary>
    Private esponential As NPOI.SS.UserModel.ICellStyle

    ''' <summary>
    ''' Nothing until a result form is assigned.
    ''' </summary>
    Private m_FormResult As FrmResult

End Class
