' Declares, as one part of a designer-generated partial class, the child controls and private
' state of a Windows Forms user control. The controls are WithEvents fields, so methods declared
' with Handles clauses can attach to their events, and Friend access lets any code in the same
' assembly reach them directly. The private state holds a loaded flag, a database structure, a
' header structure, two selected-tap indexes and a validity flag, and none of it is read or
' written in the declarations here.
Imports DPFormLibraryNS.FormFunctions
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.Functions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucPTHeader
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rdOptOLTCHV As System.Windows.Forms.RadioButton
    Friend WithEvents lblOLTCSwitchTime As System.Windows.Forms.Label
    Friend WithEvents txtOLTCModel As System.Windows.Forms.TextBox
    Friend WithEvents lblOLTCModel As System.Windows.Forms.Label
    ''' <summary>
    ''' The switch-time box is an Ext_Controls.Ext_Textbox rather than a plain TextBox, so any code
    ''' that reads it must use that type's members and not assume the standard TextBox behaviour
    ''' only.
    ''' </summary>
    Friend WithEvents txtOLTCSwitchTime As Ext_Controls.Ext_Textbox
    Friend WithEvents txtOLTCSN As System.Windows.Forms.TextBox
    Friend WithEvents txtOLTCManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents lblOLTCManufacturer As System.Windows.Forms.Label
    ''' <summary>
    ''' The OLTC tap grid is filled through the five OLTC columns declared below, and its rows can
    ''' be appended or deleted through the OLTC context menu items.
    ''' </summary>
    Friend WithEvents griOLTCTaps As System.Windows.Forms.DataGridView
    Friend WithEvents chkOLTCPresent As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' There are twelve bushing serial-number boxes, with suffixes 11 down to 0. The numeric suffix
    ''' is the only thing that tells them apart, so any code that maps a box to an index by name
    ''' depends on these exact names.
    ''' </summary>
    Friend WithEvents txtBushSN_11 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_10 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_9 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBushSN_0 As System.Windows.Forms.TextBox
    Friend WithEvents PnlPTConfiguration As System.Windows.Forms.Panel
    Friend WithEvents tbpgOIL As System.Windows.Forms.TabPage
    Friend WithEvents gboOil As System.Windows.Forms.GroupBox
    Friend WithEvents lblOilTdn As System.Windows.Forms.Label
    Friend WithEvents txtOilTdn As Ext_Controls.Ext_Textbox
    Friend WithEvents txtOilCn As Ext_Controls.Ext_Textbox
    Friend WithEvents lblOilCn As System.Windows.Forms.Label
    Friend WithEvents txtOilType As System.Windows.Forms.TextBox
    Friend WithEvents lblOilType As System.Windows.Forms.Label
    Friend WithEvents txtOilBDV As System.Windows.Forms.TextBox
    Friend WithEvents lblOilBDV As System.Windows.Forms.Label
    Friend WithEvents PnlAllTolerances As System.Windows.Forms.Panel
    Friend WithEvents PnlTolerancesTd As System.Windows.Forms.Panel
    ''' <summary>
    ''' The OLTC and DETC column sets have five columns each, in the same order: number, name,
    ''' voltage, a check box for whether the winding value is present, and the winding value itself.
    ''' </summary>
    Friend WithEvents colOLTCNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOLTCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOLTCVoltage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOLTCRWindPresent As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colOLTCRWind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDETCNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDETCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDETCVoltage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDETCRWindPresent As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDETCRWind As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' There are two context menus, each with one append item and one delete item, one set named
    ''' for DETC taps and one for OLTC taps. Because the fields are WithEvents, each item's Click
    ''' can be handled separately.
    ''' </summary>
    Friend WithEvents ctxMenuTapsDETC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTapsAppendDETC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTapsDeleteDETC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxMenuTapsOLTC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuTapsAppendOLTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTapsDeleteOLTC As System.Windows.Forms.ToolStripMenuItem

#Region "Declarations"

    'Public event to notify about the validation status of the user control

    'Flag to avoid running the logic multiple times when not necessary
    Private m_IsLoaded As Boolean

    'Main data structure to store the information that will be entered in this form during a session
    Private m_MyData As structDatabase

#End Region

#Region "Properties"

    ''' <summary>
    ''' These are private backing fields grouped under the Properties region. By language defaults
    ''' they start with the structure's members at their defaults, both selected-tap indexes at 0,
    ''' and m_IsValid at False until something assigns them.
    ''' </summary>
    Private m_PT_Header As struct_PT_HEADER
    Private m_OLTCSelectedTap As Integer
    Private m_DETCSelectedTap As Integer
    Private m_IsValid As Boolean

#End Region

End Class
