' Declares the designer-side half of a timing-shift form: twelve marker-value textboxes laid out
' as three phases (A, B, C) by four markers (A, B, C1, C2), plot zoom controls, and a four-entry
' OxyPlot color palette. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text

Imports OxyPlot

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTimingShifting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose; the container stays Nothing
            ' when the designer adds no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDeltaTapStart As System.Windows.Forms.Label
    Friend WithEvents txtPhaseAMarkerC2Value As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseAMarkerC1Value As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseAMarkerBValue As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseAMarkerAValue As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseBMarkerC2Value As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseBMarkerC1Value As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseBMarkerBValue As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseBMarkerAValue As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseCMarkerC2Value As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseCMarkerC1Value As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseCMarkerBValue As Ext_Controls.Ext_Textbox
    Friend WithEvents txtPhaseCMarkerAValue As Ext_Controls.Ext_Textbox
    Friend WithEvents cmbPlotZoomType As System.Windows.Forms.ComboBox
    Friend WithEvents btnPlotResetZoom As System.Windows.Forms.Button

    ''' <summary>
    ''' All four colors are fully opaque (alpha 255); the first is written in hex, the rest in
    ''' decimal.
    ''' </summary>
    Private colors As OxyPlot.OxyColor() = New OxyColor() {OxyColor.FromArgb(&HFF, &HED, &H1C, &H24), OxyColor.FromArgb(255, 255, 127, 39), OxyColor.FromArgb(255, 63, 72, 204), OxyColor.FromArgb(255, 163, 73, 164)}

    ''' <summary>
    ''' The colors field initializer runs before this body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()                   ' This call is required by the designer.
    End Sub

End Class
