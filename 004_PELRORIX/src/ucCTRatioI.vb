' Declares the designer-generated half of a Windows Forms user control: its component container,
' the disposal override that releases it, the controls the control hosts, and a few private state
' fields kept alongside them. Option Compare Text makes Strings compare without regard to case for
' every string comparison in this file. Because the class is Partial, the remaining members of
' ucCTRatioI live in other declarations merged with this one, and they reach these fields
' directly.
Option Compare Text

Imports Ext_Controls
Imports STSPrint
Imports DPFormLibraryNS
Imports System.Math
Imports STSPrint.structures

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCTRatioI
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True) and only if the
        ' container was ever created; a finalizer call (disposing False) skips this branch, so no
        ' managed objects are touched from the finalizer thread.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the UserControl still tears down its window handle
        ' and child controls even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in the merged class bind to these controls' events;
    ''' assigning a different instance to one of these fields moves those handlers to the new
    ''' object.
    ''' </summary>
    Friend WithEvents cmbTaps As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTaps As System.Windows.Forms.Label
    Friend WithEvents PnlCTRatioI As System.Windows.Forms.Panel
    Friend WithEvents gboBurden As System.Windows.Forms.GroupBox
    Friend WithEvents txtResPowerFactor As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResBurden As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResMeasVSecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResMeasVSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResPowerFactor As System.Windows.Forms.Label
    Friend WithEvents lblResBurden As System.Windows.Forms.Label
    Friend WithEvents chkResMeasureBurden As System.Windows.Forms.CheckBox
    Friend WithEvents lblResMeasVSecondary As System.Windows.Forms.Label
    Friend WithEvents lblResMeasVSecondaryAngle As System.Windows.Forms.Label
    Friend WithEvents gboResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtResPolarity As System.Windows.Forms.TextBox
    Friend WithEvents txtResErrorPer100 As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtResCorrectedISec As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResRatio As System.Windows.Forms.Label
    Friend WithEvents lblResErrorPer100 As System.Windows.Forms.Label
    Friend WithEvents lblResCorrectedISec As System.Windows.Forms.Label
    Friend WithEvents lblResPolarity As System.Windows.Forms.Label
    Friend WithEvents gboMeasures As System.Windows.Forms.GroupBox
    Friend WithEvents txtMeasCurrentClampSecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasCurrentClampPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents chkMeasIManualInput As System.Windows.Forms.CheckBox
    Friend WithEvents txtMeasISecondaryAngle As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasISecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtMeasIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkMeasCurrentClampEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMeasCurrentClampInput As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblMeasCurrentClampInput As System.Windows.Forms.Label
    Friend WithEvents lblMeasIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblMeasISecondary As System.Windows.Forms.Label
    Friend WithEvents gboTestValues As System.Windows.Forms.GroupBox
    Friend WithEvents txtTestFrequency As Ext_Controls.Ext_Textbox
    Friend WithEvents txtTestI As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbTestRange As DPFormLibraryNS.FlatComboBox
    Friend WithEvents lblTestRange As System.Windows.Forms.Label
    Friend WithEvents lblTestI As System.Windows.Forms.Label
    Friend WithEvents lblTestFrequency As System.Windows.Forms.Label
    ''' <summary>
    ''' Three ImageList fields are declared here: imgExecuted, imgEvaluated and imgBothDirections.
    ''' </summary>
    Friend WithEvents imgExecuted As System.Windows.Forms.ImageList
    Friend WithEvents imgEvaluated As System.Windows.Forms.ImageList
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnRemoveTap As System.Windows.Forms.Button
    Friend WithEvents btnAddTap As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnKeepValues As System.Windows.Forms.Button
    ''' <summary>
    ''' The flash control's type comes from this program's own PELRORIX namespace rather than from
    ''' Windows Forms or the imported control libraries.
    ''' </summary>
    Friend WithEvents UcFlash1 As PELRORIX.ucFlash
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents gboNominal As System.Windows.Forms.GroupBox
    Friend WithEvents txtNomIRatio As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomISecondary As Ext_Controls.Ext_Textbox
    Friend WithEvents txtNomIPrimary As Ext_Controls.Ext_Textbox
    Friend WithEvents lblNomIPrimary As System.Windows.Forms.Label
    Friend WithEvents lblNomISecondary As System.Windows.Forms.Label
    Friend WithEvents lblNomIRatio As System.Windows.Forms.Label
    Friend WithEvents lblExecuted As System.Windows.Forms.Label
    Friend WithEvents lblEvaluated As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents chkResMeasVManualInput As System.Windows.Forms.CheckBox
    Friend WithEvents lblMeasVPrimaryAngle As System.Windows.Forms.Label
    Friend WithEvents lblBUXVoltageSelector As System.Windows.Forms.Label
    Friend WithEvents imgBothDirections As System.Windows.Forms.ImageList
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents txtResCurrentErrorPer100 As Ext_Controls.Ext_Textbox
    Friend WithEvents lblResCurrentErrorPer100 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private, so this flag is reachable only inside the merged class; it
    ''' starts as False until something sets it.
    ''' </summary>
    Dim m_IsLoaded As Boolean

    ''' <summary>
    ''' The Integer array starts as Nothing, not empty, so reading its length or an element before
    ''' it is assigned throws.
    ''' </summary>
    Dim m_TapsIdxs() As Integer

    ''' <summary>
    ''' The database data is held under the MDDatabase type, while the next field uses the
    ''' struct_CT_RATIOI type from the imported STSPrint structures namespace.
    ''' </summary>
    Dim m_MyData As MDDatabase.structDatabase
    Dim m_DummyData As structures.struct_CT_RATIOI
    ''' <summary>
    ''' An Integer field defaults to 0, so this index is 0 until assigned.
    ''' </summary>
    Dim m_TestPlanIndex As Integer


    ''' <summary>
    ''' Holds a FrmResult reference that stays Nothing until assigned, so any use must follow that
    ''' assignment.
    ''' </summary>
    Dim m_FormResult As FrmResult


End Class
