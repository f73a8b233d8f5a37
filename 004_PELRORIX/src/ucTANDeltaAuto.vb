' Declares a Windows Forms user control: its input boxes, labels, two sets of grid columns, a
' refresh menu item, and export and help buttons. It also holds the state the control keeps
' between calls: a load flag, test-type data, test records, counters, indexes, spreadsheet cell
' styles and a result form. Option Compare Text makes string comparisons in this file, such as =
' and Like, ignore letter case. Dispose frees the component container and then always passes
' control to the base control.
Option Compare Text

Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.common
Imports STSPrint.Peripherals

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance moves any Handles-bound event
    ''' handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents txtCnominal As Ext_Controls.Ext_Textbox
    Friend WithEvents lblCnominal As System.Windows.Forms.Label
    Friend WithEvents lblDFNominal As System.Windows.Forms.Label
    Friend WithEvents txtK As Ext_Controls.Ext_Textbox
    ''' <summary>
    ''' Columns prefixed colTDTH make up one grid column set, and those prefixed colTDTD make up
    ''' another; the DataGridViewImageColumn entries show an image in each cell instead of text.
    ''' </summary>
    Friend WithEvents colTDTHNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colTDTHTDType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHTDCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHSweep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHVoltage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHFrequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHUseNominal As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colTDTHCNom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHDFNom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHUseCompensation As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colTDTHK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTHEvaluated As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ctxMenuRefreshK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' Second column set, with one text column per measured or calculated value and image columns
    ''' for the executed and evaluated states.
    ''' </summary>
    Friend WithEvents colTDTDNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDExecuted As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colTDTDVoltage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDFrequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDVout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDIout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDCp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDTd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDTdCalc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDCosPhi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDCosPhiCalc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDRp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDQf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDLoss As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDLoss10kV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDIout10kV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDLs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDRs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDPhi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDQtest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDStest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDITotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTDTDEvaluated As System.Windows.Forms.DataGridViewImageColumn

    ''' <summary>
    ''' Starts as False; a Boolean field needs no explicit initialisation.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_LastSelectedTestType As TDTESTTYPE
    ''' <summary>
    ''' Array fields stay Nothing until they are assigned, so code must check for Nothing before
    ''' reading Length or indexing.
    ''' </summary>
    Private m_TestTypeIdxs As TDTESTTYPE()
    Private m_MyData As structDatabase
    ''' <summary>
    ''' Also Nothing until it is assigned, the same as the other array fields here.
    ''' </summary>
    Private m_TANDeltaAuto() As struct_TANDELTAAUTO
    Private m_DummyData As struct_TANDELTAAUTO
    Private m_PTConf As PT_CONFIGURATION
    Private m_CurrentTDTestsAuto() As struct_TDTestsAuto
    ''' <summary>
    ''' These Integer fields start at 0, which is also a valid array index, so an unset index cannot
    ''' be told apart from the first element.
    ''' </summary>
    Private m_LastTDTestAutoNumber As Integer
    Private m_TestPlanIndex As Integer
    Private windingSideIndex As Integer


    ''' <summary>
    ''' NPOI cell styles belong to the workbook that created them, so these styles are only valid on
    ''' cells of that same workbook.
    ''' </summary>
    Private headerStyle As NPOI.SS.UserModel.ICellStyle
    Private headerData As NPOI.SS.UserModel.ICellStyle
    Private headerDataEsp As NPOI.SS.UserModel.ICellStyle
    Private detailHeader As NPOI.SS.UserModel.ICellStyle
    Private detailData As NPOI.SS.UserModel.ICellStyle
    Private detailDataEsp As NPOI.SS.UserModel.ICellStyle
    Private esponential As NPOI.SS.UserModel.ICellStyle
    ''' <summary>
    ''' Remains Nothing until a result form is assigned to it.
    ''' </summary>
    Private m_FormResult As FrmResult

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so the managed container is
        ' left alone; components can also be Nothing if no component was ever added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called on every path so the base UserControl can release its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
