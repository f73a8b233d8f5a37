' Declares the designer-managed part of a user control: the child controls it exposes as
' event-raising fields, the disposal of its component container, and private state kept alongside
' them. Because the controls are declared WithEvents, handler methods marked with Handles in any
' part of the class are attached to whatever instance each field currently holds. The private
' fields cover load status, remembered selections paired with index arrays, database and record
' data, a test plan index and a result form reference.
Imports DPFormLibraryNS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only when disposing is True, meaning an explicit
        ' Dispose call rather than finalization, and only if the designer created one; otherwise
        ' components stays Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whichever branch was taken, so the control's window handle and child
        ' controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Reassigning any WithEvents field removes its handlers from the old control and adds them to
    ''' the new one, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents cmbGraphYAxis As DPFormLibraryNS.FlatComboBox
    Friend WithEvents chkGraphCA As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphBC As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphAB As System.Windows.Forms.CheckBox
    Friend WithEvents colNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFrequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMExecution As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colMfrequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMvoltage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMCurrent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMVoltageMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMFiVac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMCurrentMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMWattLoss As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMZkMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMZkCalc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMXk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMRkMeas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMRkCalc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMLk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents chkMeasureInput As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents gboSTCS As System.Windows.Forms.GroupBox
    Friend WithEvents chkSTCS As System.Windows.Forms.CheckBox
    Friend WithEvents PnlTapChanger As System.Windows.Forms.Panel
    Friend WithEvents lblSTCSActualTap As System.Windows.Forms.Label
    Friend WithEvents cmbSTCSActualTap As DPFormLibraryNS.FlatComboBox
    Friend WithEvents txtSTCSPulse As Ext_Controls.Ext_Textbox
    Friend WithEvents lblSTCSPulse As System.Windows.Forms.Label
    Friend WithEvents cmbSTCSPhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblSTCSAutoPhase As System.Windows.Forms.Label
    Friend WithEvents lblSTCSAutoTap As System.Windows.Forms.Label
    Friend WithEvents cmbSTCSAutoPhase As DPFormLibraryNS.FlatComboBox
    Friend WithEvents cmbSTCSAutoTap As DPFormLibraryNS.FlatComboBox

#Region "Variables"
    ''' <summary>
    ''' A Boolean field starts as False, so this reads False until code sets it.
    ''' </summary>
    Private m_IsLoaded As Boolean

    Private m_LastSelectedShortZType As CommonEnums.PTSHORTZ_TYPE
    ''' <summary>
    ''' Arrays declared with empty parentheses start as Nothing, so indexing one or reading its
    ''' Length before it is assigned throws NullReferenceException; the same holds for m_HVTapsIdxs,
    ''' m_LVTapsIdxs and m_TTapsIdxs.
    ''' </summary>
    Private m_ShortZTypeIdxs() As CommonEnums.PTSHORTZ_TYPE

    Private m_HVLastSelectedTap As Integer
    Private m_HVTapsIdxs() As Integer

    Private m_LVLastSelectedTap As Integer
    Private m_LVTapsIdxs() As Integer

    Private m_TLastSelectedTap As Integer
    Private m_TTapsIdxs() As Integer

    Private m_MyData As STSPrint.MDDatabase.structDatabase
    Private m_PT_ShortZ() As STSPrint.structures.struct_PT_SHORTZ
    Private m_DummyData As STSPrint.structures.struct_PT_SHORTZ
    Private m_TestPlanIndex As Integer


    ''' <summary>
    ''' Holds Nothing until a form is assigned, so no member can be reached through it before then.
    ''' </summary>
    Private m_FormResult As FrmResult
#End Region

End Class
