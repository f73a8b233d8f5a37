' Holds per-winding last-selected tap indices, fixed lists of vector-group code strings, and a
' constructor that ensures the shared Utilities.gcNomProc collection exists; Option Compare Text
' makes string comparisons case-insensitive.
Option Compare Text

Imports System.Collections.ObjectModel
Imports System.Windows.Forms
Imports STSPRO.ModuleCommon


Partial Public Class ucPTRatioTap
    Inherits UserControl

#Region " Variables "
    Dim m_HVLastSelectedTap As Integer = 1
    Dim m_LVLastSelectedTap As Integer = 1
    Dim m_TLastSelectedTap As Integer = 1
    Dim k1() As String = {"DD0", "DD2", "DD4", "DD6", "DD8", "DD10", "DZ0", "DZ2", "DZ4", "DZ6", "DZ8", "DZ10", "YNYN0", "YNY0", "YYN0", "YY0", "YNYN6", "YNY6", "YYN6", "YY6"}
    Dim kSQRT3() As String = {"DYN1", "DYN5", "DYN7", "DYN11", "YZN1", "YZN5", "YZN7", "YZN11"}
    Dim kSQRT3_2() As String = {"DY1", "DY5", "DY7", "DY11", "YZ1", "YZ5", "YZ7", "YZ11", "YD1", "YD5", "YD7", "YD11"}
    Dim k15() As String = {"DZN0", "DZN2", "DZN4", "DZN6", "DZN8", "DZN10"}
    Dim k1_SQRT3() As String = {"YND1", "YND5", "YND7", "YND11"}

#End Region

    Public Sub New()
        InitializeComponent()
        ' The collection is created only when absent, so later instances of this control keep
        ' entries added by earlier ones.
        If Utilities.gcNomProc Is Nothing Then
            Utilities.gcNomProc = New Collection()
        End If
    End Sub

End Class
