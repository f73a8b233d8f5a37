Imports System.Math

Partial Public Class ucCTExcitation
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Starts at 1 before the operator has picked any tap, so code that reads it before a selection
    ''' gets 1, not 0.
    ''' </summary>
    Private m_LastSelectedTap As Integer = 1
    ''' <summary>
    ''' InitializeComponent must run first, because any later setup that touches a control would
    ''' otherwise hit a field that is still Nothing.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then gcNomProc = New Collection
    End Sub

End Class
