' Declares the designer-managed part of the results form: a test plan grid with a context menu, a
' flow panel of buttons for each test kind, image lists, navigation bands inside a split
' container, and one result user control field per test kind. Because every control is declared
' WithEvents, event handlers can bind to them with Handles clauses. Private fields track the
' running test position, the result type, file and save state, and the last visible control.
' Dispose releases the component container before the base form. Option Compare Text makes string
' comparisons with = and Like in this file ignore case.
Option Compare Text
Option Explicit On
Imports DPFormLibraryNS
Imports STSPrint.clsMDDataFunctions
Imports STSPrint.MD_STSPRO
Imports STSPrint.Result_Description

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmResult
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PnlTestplan As System.Windows.Forms.Panel
    Friend WithEvents imgExecution As System.Windows.Forms.ImageList
    Friend WithEvents imgIcons As System.Windows.Forms.ImageList
    Friend WithEvents imgPassFail As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Because this is a FlowLayoutPanel, its buttons are placed in order and wrap. Hiding one
    ''' button closes the gap without moving the others by hand.
    ''' </summary>
    Friend WithEvents pnlTestButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnManualMeasure As System.Windows.Forms.Button
    Friend WithEvents btnBurden As System.Windows.Forms.Button
    Friend WithEvents btnRatioI As System.Windows.Forms.Button
    Friend WithEvents btnRatioIEC9 As System.Windows.Forms.Button
    Friend WithEvents btnVTRatioIEC9 As System.Windows.Forms.Button
    Friend WithEvents btnLowPower As System.Windows.Forms.Button
    Friend WithEvents btnRogowski As System.Windows.Forms.Button
    Friend WithEvents btnRatioV As System.Windows.Forms.Button
    Friend WithEvents btnWinding As System.Windows.Forms.Button
    Friend WithEvents btnWithstand As System.Windows.Forms.Button
    Friend WithEvents btnPolarity As System.Windows.Forms.Button
    Friend WithEvents btnExcitation As System.Windows.Forms.Button
    Friend WithEvents btnVTBurden As System.Windows.Forms.Button
    Friend WithEvents btnVTRRatio As System.Windows.Forms.Button
    Friend WithEvents btnVTRationElec As System.Windows.Forms.Button
    Friend WithEvents btnCBResistance As System.Windows.Forms.Button
    Friend WithEvents btnVTWithstand As System.Windows.Forms.Button
    Friend WithEvents btnVTPolarity As System.Windows.Forms.Button
    Friend WithEvents btnTanDelta As System.Windows.Forms.Button
    Friend WithEvents btnPTNoLoadI As System.Windows.Forms.Button
    Friend WithEvents btnPTVectorGroup As System.Windows.Forms.Button
    Friend WithEvents btnPTDemagnetizer As System.Windows.Forms.Button
    Friend WithEvents btnPTMagneticUnbalance As System.Windows.Forms.Button
    Friend WithEvents imgExpander As System.Windows.Forms.ImageList
    ''' <summary>
    ''' NaviBand comes from the DPNavigationBar library. Its behaviour is not defined in this file.
    ''' </summary>
    Friend WithEvents NaviBandData As DPNavigationBar.NaviBand
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PnlTestType As System.Windows.Forms.Panel
    Friend WithEvents NaviBandTests As DPNavigationBar.NaviBand
    Friend WithEvents btnPTWindingAuto As System.Windows.Forms.Button
    Friend WithEvents btnPTShort As System.Windows.Forms.Button
    Friend WithEvents btnPTRatio As System.Windows.Forms.Button
    Friend WithEvents btnPTWinding As System.Windows.Forms.Button
    Friend WithEvents btnPTTanDelta As System.Windows.Forms.Button
    Friend WithEvents btnPTWithStand As System.Windows.Forms.Button
    Friend WithEvents btnTanDeltaVT As System.Windows.Forms.Button
    Friend WithEvents btnCBTanDelta As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents griTestPlan As System.Windows.Forms.DataGridView
    Friend WithEvents lblHeader As Label
    ''' <summary>
    ''' The context menu exposes two items, delete step and clear. Their Click events can be handled
    ''' through the WithEvents fields below.
    ''' </summary>
    Friend WithEvents ctxMenuStripTestPlan As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemDeleteStep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGGEarthResistance As System.Windows.Forms.Button
    Friend WithEvents btnGGSoilResistivity As System.Windows.Forms.Button
    Friend WithEvents btnGGStepAndTouch As System.Windows.Forms.Button
    Friend WithEvents btnGGResistance As Button
    ''' <summary>
    ''' The grid has four text columns. The last two are DataGridViewImageColumn, so their cells
    ''' show an Image value rather than text.
    ''' </summary>
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTaps As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTapsName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colPassFail As System.Windows.Forms.DataGridViewImageColumn

    'Indica si el form se está cerrando

    'We use this variable to show whether we have to show the panel with auto measures or not

    'Running Test index inside the Load Testplan (Key to get the Load Testplan Row)
    Private RunningPlanIndex As Integer

    'Running Test ordinal (key to activate the correct ucX control)
    Private RunningOrdinalKey As Integer

    ''' <summary>
    ''' rtTestType and m_ResultType are separate fields of the same RESULT_TYPE type. Assigning one
    ''' leaves the other unchanged.
    ''' </summary>
    Private rtTestType As RESULT_TYPE

#Region "Result Controls definitions"
    Friend WithEvents UcHeader As ucHeader
    Friend WithEvents UcCTExcitation As ucCTExcitation
    Friend WithEvents UcCTHeader As ucCTHeader
    Friend WithEvents UcCTBurdenSS As ucCTBurdenSS
    Friend WithEvents UcCBHeader As ucCBHeader
    Friend WithEvents UcVTRatio As ucVTRatio
    ''' <summary>
    ''' UcVTRatio and UcVTRatioElec share the ucVTRatio type. The form can therefore hold two
    ''' independent instances of that control, each with its own state.
    ''' </summary>
    Friend WithEvents UcVTRatioElec As ucVTRatio
    Friend WithEvents UcVTRatioIEC9 As ucVTRatioIEC9
    Friend WithEvents UcVTHeader As ucVTHeader
    Friend WithEvents UcVTBurden As ucVTBurden
    Friend WithEvents UcTANDeltaAuto As ucTANDeltaAuto
    Friend WithEvents UcPTWinding As ucPTWinding
    Friend WithEvents UcPTHeader As ucPTHeader
    Friend WithEvents UcPTRatioTap As ucPTRatioTap
    Friend WithEvents UcPTShortZ As ucPTShortZ
    Friend WithEvents UcPTNoLoadI As ucPTNoLoadI
    Friend WithEvents UcPTVectorGroup As ucPTVectorGroup
    Friend WithEvents UcPTMagneticUnbalance As ucPTMagneticUnbalance
    Friend WithEvents UcCTWithstand As ucCTWithstand
    Friend WithEvents UcVTWithstand As ucVTWithstand
    Friend WithEvents UcCTWinding As ucCTWinding
    Friend WithEvents UcCTRogowski As ucCTRogowski
    Friend WithEvents UcCTALF As ucCTALF
    Friend WithEvents UcCTRatioV As ucCTRatioV
    Friend WithEvents UcCTRatioI As ucCTRatioI
    Friend WithEvents UcCTRatioIEC9 As ucCTRatioIEC9
    Friend WithEvents UcCTPolarity As ucCTPolarity
    Friend WithEvents UcCTLowPower As ucCTLowPower
    Friend WithEvents UcManMeasures As ucManMeasures
    Friend WithEvents UcResistance As ucResistance
    Friend WithEvents UcPTWindingAuto As ucPTWindingAuto

    Friend WithEvents UcGGHeader As ucGGHeader
    Friend WithEvents UcGGSoilResistivity As ucGGSoilResistivity
    Friend WithEvents UcGGEarthResistance As ucGGEarthResistance
    ''' <summary>
    ''' The field name UcGGStepAndTouch differs from its type ucStepAndTouch. Search by the type
    ''' name when looking for the control class.
    ''' </summary>
    Friend WithEvents UcGGStepAndTouch As ucStepAndTouch
    Friend WithEvents ucGGLineImpedance As ucGGLineImpedance
    Friend WithEvents ucPTDemagnetizer As ucPTDemagnetizer

#End Region

    'Result Handling variables
    Private m_MyDatabase As STSPrint.MDDatabase.structDatabase
    Private m_ResultType As RESULT_TYPE
    ''' <summary>
    ''' Like the other Boolean flags here, this starts as False until code sets it.
    ''' </summary>
    Private m_IsSaving As Boolean
    ''' <summary>
    ''' m_FilePath starts as Nothing until a path is assigned. Code that reads it must allow for
    ''' that.
    ''' </summary>
    Private m_FilePath As String
    Private m_UnsavedChanges As Boolean
    Private m_ReadOnly As Boolean
    Private _lastSelectedCtlName As String
    Private m_IsShowingHeader As Boolean
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' m_FileType holds a FILE_TYPE value and starts as that enum's zero member.
    ''' </summary>
    Private m_FileType As FILE_TYPE

    ''' <summary>
    ''' LastCtrlVisible is Nothing until assigned. Any code that hides the previous control must
    ''' check for Nothing first.
    ''' </summary>
    Private LastCtrlVisible As Control

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures MyBase.Dispose still runs if disposing the components throws.
        ' Without it, the base form's handles and child controls would not be released.
        Try
            ' Components are released only when disposing is True, the explicit Dispose path. On
            ' the finalizer path, other managed objects may already be finalized. The Nothing
            ' check covers a form whose designer added no components to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Calling the base class last lets the form tear down its controls after its own
            ' component container is gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
