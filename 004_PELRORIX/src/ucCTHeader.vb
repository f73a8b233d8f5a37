' Declares the child controls and private state of a Windows Forms user control. Its description,
' nominals and tolerances tab pages hold text boxes for descriptive fields, pairs of check boxes
' and tolerance boxes, a tap grid with an insert/append/delete context menu, and a stream grid
' with search, network and progress controls. Two public events are exposed for a hosting form.
' Option Compare Text makes string comparisons with VB operators such as =, <> and Like, and
' Select Case on strings, case-insensitive throughout this file, so code added here must not rely
' on case-sensitive matching.
Option Compare Text

Imports DPFormLibraryNS
Imports Ext_Controls
Imports System.Xml.XPath
Imports STSPRINT.MDBDataModule
Imports STSPRINT.MDBDataModule.Procedures
Imports STSPRINT.MDBDataModule.DTO
Imports STSPRINT.MDBDataModule.Tables
Imports PadsBLL.Enums
Imports DifferentialProtectionBll
Imports CustomEventArgs
Imports System.IO.Ports

Imports Utils.Compression
Imports Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCTHeader
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so methods of this partial class can bind to its
    ''' events with Handles clauses, and those bindings move to any new instance assigned to the
    ''' field.
    ''' </summary>
    Friend WithEvents lblSubstation As System.Windows.Forms.Label
    Friend WithEvents txtSubstation As System.Windows.Forms.TextBox
    Friend WithEvents txtFeeder As System.Windows.Forms.TextBox
    Friend WithEvents lblFeeder As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtOperator As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents txtManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents txtModel As System.Windows.Forms.TextBox
    Friend WithEvents lblManufacturer As System.Windows.Forms.Label
    Friend WithEvents lblModel As System.Windows.Forms.Label
    Friend WithEvents lblPhase As System.Windows.Forms.Label
    ''' <summary>
    ''' The phase, standard, class and type selectors use FlatComboBox from DPFormLibraryNS, while
    ''' cmbNetworks further down is a standard ComboBox, so their members and behaviour come from
    ''' different types.
    ''' </summary>
    Friend WithEvents cmbPhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabControlEx from DPFormLibraryNS, declared together with the description, nominals and
    ''' tolerances tab pages that follow.
    ''' </summary>
    Friend WithEvents tbcCTHeader As DPFormLibraryNS.TabControlEx
    Friend WithEvents tbpDescription As System.Windows.Forms.TabPage
    Friend WithEvents tbpNominals As System.Windows.Forms.TabPage
    Friend WithEvents tbpTolerances As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The tolerances area declares one check box for each quantity (ratio, polarity, capacitance,
    ''' resistance, knee current and voltage, clamp, DF, burden VA and cos fi) plus
    ''' chkAllTolerances. Tolerance values are entered through Ext_Textbox fields.
    ''' </summary>
    Friend WithEvents lblTolPolarity As System.Windows.Forms.Label
    Friend WithEvents lblTolRatio As System.Windows.Forms.Label
    Friend WithEvents chkBurdenCosFi As System.Windows.Forms.CheckBox
    Friend WithEvents chkBurdenVA As System.Windows.Forms.CheckBox
    Friend WithEvents chkPolarity As System.Windows.Forms.CheckBox
    Friend WithEvents chkRatio As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolCapacitance As System.Windows.Forms.Label
    Friend WithEvents chkCapacitance As System.Windows.Forms.CheckBox
    Friend WithEvents chkResistance As System.Windows.Forms.CheckBox
    Friend WithEvents chkKneeI As System.Windows.Forms.CheckBox
    Friend WithEvents chkKneeV As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllTolerances As System.Windows.Forms.CheckBox
    Friend WithEvents lblTolClamp As System.Windows.Forms.Label
    Friend WithEvents chkClamp As System.Windows.Forms.CheckBox
    Friend WithEvents chkDF As System.Windows.Forms.CheckBox
    Friend WithEvents gboNominals As System.Windows.Forms.GroupBox
    Friend WithEvents lblSecondaryCurrent As System.Windows.Forms.Label
    Friend WithEvents lblStandard As System.Windows.Forms.Label
    Friend WithEvents cmbStandard As DPFormLibraryNS.FlatComboBox
    Friend WithEvents gboTanDelta As System.Windows.Forms.GroupBox
    Friend WithEvents lblTd1 As System.Windows.Forms.Label
    Friend WithEvents lblC1HVTd As System.Windows.Forms.Label
    Friend WithEvents lblCn1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The tan delta and capacitance entries, and the secondary current below, are Ext_Textbox
    ''' instances from Ext_Controls rather than the plain TextBox used on the description tab.
    ''' </summary>
    Friend WithEvents txtTd2 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCn2 As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTd2 As System.Windows.Forms.Label
    Friend WithEvents lblC2TdGND As System.Windows.Forms.Label
    Friend WithEvents lblCn2 As System.Windows.Forms.Label
    Friend WithEvents txtTd1 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtCn1 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtSecondaryCurrent As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolPolarity As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolDF As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolCapacitance As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolClamp As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTolBurdenCosFi As Ext_Controls.Ext_Textbox
    Friend WithEvents lblTolBurdenCosFi As System.Windows.Forms.Label
    Friend WithEvents lblTolDF As System.Windows.Forms.Label
    Friend WithEvents PnlTolerancesTd As System.Windows.Forms.Panel
    Friend WithEvents PnlAllTolerances As System.Windows.Forms.Panel
    ''' <summary>
    ''' A context menu strip declared with its three items for inserting, appending and deleting,
    ''' next to the tap group box and grid.
    ''' </summary>
    Friend WithEvents ctxMenuTaps As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTapsInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTapsAppend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTapsDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gboCTTaps As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The tap grid's declared columns are number, name, primary current, knee current and knee
    ''' voltage. An added column needs a matching field declaration here.
    ''' </summary>
    Friend WithEvents griCTTaps As System.Windows.Forms.DataGridView
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrimaryCurrent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCurrentKnee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVoltageKnee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents optNotConventional As System.Windows.Forms.RadioButton
    Friend WithEvents optConventional As System.Windows.Forms.RadioButton
    Friend WithEvents lblTestType As System.Windows.Forms.Label
    Friend WithEvents grpAvailableDevices As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A second grid for available streams. The five generically named DataGridViewTextBoxColumn
    ''' fields and colAppID are declared alongside it.
    ''' </summary>
    Friend WithEvents dgvAvailableStreams As System.Windows.Forms.DataGridView
    Friend WithEvents grpIECNominals As System.Windows.Forms.GroupBox
    Friend WithEvents lblStreamNumber As System.Windows.Forms.Label
    Friend WithEvents lblsvID As System.Windows.Forms.Label
    Friend WithEvents lblMACDestination As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryCurrent As System.Windows.Forms.Label
    Friend WithEvents lblMACSender As System.Windows.Forms.Label
    Friend WithEvents txtStreamNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtsvID As System.Windows.Forms.TextBox
    Friend WithEvents txtMACDestination As System.Windows.Forms.TextBox
    Friend WithEvents txtMACSender As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The stream search button, the timer and progress bar below, and the network combo box and
    ''' scan button make up the stream search area. The fields for stream number, svID, MAC
    ''' addresses, AppId and adapter id sit next to them.
    ''' </summary>
    Friend WithEvents btnStreamSearch As System.Windows.Forms.Button
    Friend WithEvents gboCTType As System.Windows.Forms.GroupBox
    Friend WithEvents txtPowerFactor As Ext_Controls.Ext_Textbox
    Friend WithEvents txtFactor As Ext_Controls.Ext_Textbox
    Friend WithEvents txtBurden As Ext_Controls.Ext_Textbox
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents cmbClass As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblFactor As System.Windows.Forms.Label
    Friend WithEvents lblPowerFactor As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblBurden As System.Windows.Forms.Label
    Friend WithEvents cmbType As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtIEC9PrimaryCurrent As Ext_Controls.Ext_Textbox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handlers can update
    ''' controls such as prgStreamSearch directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrStreamSearch As System.Windows.Forms.Timer
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAppID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtAppId As System.Windows.Forms.TextBox
    Friend WithEvents btnScanNetworks As System.Windows.Forms.Button
    Friend WithEvents cmbNetworks As System.Windows.Forms.ComboBox
    Friend WithEvents prgStreamSearch As System.Windows.Forms.ProgressBar
    Friend WithEvents txtAdapterId As System.Windows.Forms.TextBox

#Region "Attributes"
    ' Objects
    Public Event EventUserControlValidated As EventUserControlValidatedEventHandler
    ''' <summary>
    ''' If no handler is attached, RaiseEvent on either event does nothing and throws no error, so
    ''' raising code need not check for subscribers.
    ''' </summary>
    Public Event EventUserChangedTransformType As EventUserChangedTransformTypeEventHandler

    ' Internal control variables
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Like m_IsLoaded above, this starts at its type default (0 here, False there) until code
    ''' assigns it. Readers cannot tell an untouched value from an assigned 0.
    ''' </summary>
    Private m_SelectedTap As Integer
    ''' <summary>
    ''' The type is written with the STSPrint namespace while the imports use STSPRINT. VB accepts
    ''' this because identifiers are case-insensitive.
    ''' </summary>
    Private m_MyData As STSPrint.MDDatabase.structDatabase

    ' TEST Variables
    Private m_CT_Header As STSPrint.structures.struct_CT_HEADER
    ''' <summary>
    ''' An integer that starts at 0 until assigned.
    ''' </summary>
    Private dllIdOperation As Integer

#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components.Dispose is skipped when disposing is False and
        ' when no component container was created, which avoids a null reference.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposes the designer container and the components it holds. Child controls are
            ' released through the base call below.
            components.Dispose()
        End If
        ' Runs on every path, whether or not disposing is True, so the UserControl's own cleanup
        ' of its handle and child controls always happens after the container is handled.
        MyBase.Dispose(disposing)
    End Sub

End Class
