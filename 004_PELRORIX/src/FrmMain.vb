' Declares part of the main window form: its toolbar, menu, navigation-band and button controls,
' public flags for license and instrument state, private working fields, and entry points into a
' native library for Ethernet adapter lookup, scanning and capture. Option Compare Text makes the
' form's string comparisons case-insensitive. The native functions all return integers and take
' adapter numbers, file paths and ids as plain values. Dispose frees the designer's component
' container before the base form is torn down.
Option Compare Text

Imports STSPRO.Ports
Imports STSClass
Imports STSPRO.Test
Imports DPNavigationBar
Imports STSPRO.Globals
Imports STSPrint
Imports System.Runtime.InteropServices
Imports System.Threading
Imports STSClass.DPQueue
Imports System.ComponentModel
Imports Utilities
Imports STSToolX.Utility
Imports STSToolX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses elsewhere in the partial class attach
    ''' to their events.
    ''' </summary>
    Friend WithEvents sbBtnConnect As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuTCHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTCHeader_Upload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTstripHeaderUpl As System.Windows.Forms.ToolStripButton
    Friend WithEvents NavigationCT As DPNavigationBar.NaviBand
    Friend WithEvents ClientArea As DPNavigationBar.NaviBandClientArea
    Friend WithEvents NavigationVT As DPNavigationBar.NaviBand
    Friend WithEvents NavigationPT As DPNavigationBar.NaviBand
    Friend WithEvents NavigationCB As DPNavigationBar.NaviBand
    Friend WithEvents pbCB As System.Windows.Forms.PictureBox
    Friend WithEvents pbPT As System.Windows.Forms.PictureBox
    Friend WithEvents pbVT As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripStatusDevice As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CTAddNew As System.Windows.Forms.Button
    Friend WithEvents CBAddNew As System.Windows.Forms.Button
    Friend WithEvents PTAddNew As System.Windows.Forms.Button
    Friend WithEvents VTAddNew As System.Windows.Forms.Button
    Friend WithEvents pbCT As System.Windows.Forms.PictureBox
    Friend WithEvents NavigationTD As DPNavigationBar.NaviBand
    Friend WithEvents NavigationResistance As DPNavigationBar.NaviBand
    Friend WithEvents NavigationManualMeasure As DPNavigationBar.NaviBand
    Friend WithEvents NavigationReactor As DPNavigationBar.NaviBand
    Friend WithEvents ReactorAddNew As System.Windows.Forms.Button
    Friend WithEvents pbReactor As System.Windows.Forms.PictureBox
    Friend WithEvents MNAddNew As System.Windows.Forms.Button
    Friend WithEvents pbMN As System.Windows.Forms.PictureBox
    Friend WithEvents TDAddNew As System.Windows.Forms.Button
    Friend WithEvents pbTD As System.Windows.Forms.PictureBox
    Friend WithEvents GGAddNew As System.Windows.Forms.Button
    Friend WithEvents pbGG As System.Windows.Forms.PictureBox
    Friend WithEvents mnuLanguagesTUR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTreeSTB As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuLanguagesBUL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLanguagesCroatian As ToolStripMenuItem
    Friend WithEvents mnuFileSave As ToolStripMenuItem
    Friend WithEvents btnTstripSave As ToolStripButton

    ''' <summary>
    ''' These fields are public, so any code holding the form can read or change them directly.
    ''' </summary>
    Public m_FormIsClosing As Boolean
    Public isBaseLicenseValid As Boolean
    Public isPTTanDeltaLicenseValid As Boolean
    ''' <summary>
    ''' These values are held as Integer rather than Boolean, so callers compare them against
    ''' numbers and not True or False.
    ''' </summary>
    Public instrumentModel As Integer
    Public isTDConnected As Integer
    Public tdDiagnosticError As Integer
    '//Private classes
    Private _isLoaded As Boolean

    Private _fileIdx As Integer
    Private _cbGuid As String
    Private _ctGuid As String
    Private _ptGuid As String
    Private _vtGuid As String
    Private _translations As LanguagesManager
    Private cSTSPrint As STSPrint.clsPrint
    Private plantSTB As FrmPlant
    Private _resourcesFilename As String
    Private m_IsTicking As Boolean

#Region "Etnernet eth_802_3c"
    ''' <summary>
    ''' The native library is loaded on the first call, not at startup, so a missing file in the
    ''' Libraries folder only shows up as a DllNotFoundException when one of these functions is
    ''' first used. With no CharSet given, String arguments are marshalled as ANSI char pointers.
    ''' </summary>
    <DllImport("Libraries\bellatro_iec81850_9_2_le.dll", EntryPoint:="eth_get_adapt", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function eth_get_adapt(ByVal filename As String) As Integer
    End Function

    ''' <summary>
    ''' Cdecl must match how the native export was built, or the stack is left unbalanced after each
    ''' call.
    ''' </summary>
    <DllImport("Libraries\bellatro_iec81850_9_2_le.dll", EntryPoint:="eth_scan", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function eth_scan(ByVal adapt_num As Integer, ByVal filename As String, ByVal scanTime As Integer) As Integer
    End Function

    ''' <summary>
    ''' The native side looks up the operation by the integer id passed in.
    ''' </summary>
    <DllImport("Libraries\bellatro_iec81850_9_2_le.dll", EntryPoint:="eth_operation_completion", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function eth_operation_completion(ByVal idOperation As Integer) As Integer
    End Function

    ''' <summary>
    ''' The capture takes an adapter number, an input file, a device id, and separate output and log
    ''' file paths.
    ''' </summary>
    <DllImport("Libraries\bellatro_iec81850_9_2_le.dll", EntryPoint:="eth_start_capture", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function eth_start_capture(ByVal adapt_num As Integer, ByVal filename As String, ByVal deviceId As Integer, ByVal outFilename As String, ByVal logFilename As String) As Integer
    End Function

    ''' <summary>
    ''' Takes no arguments, so no adapter or capture is named when stopping.
    ''' </summary>
    <DllImport("Libraries\bellatro_iec81850_9_2_le.dll", EntryPoint:="eth_stopcapture", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function eth_stopcapture() As Integer
    End Function
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, where managed components must
        ' not be touched, so only the True path releases them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own window resources are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
