' The constructor zeroes the operation id, builds the designer controls, then creates
' Utilities.gcNomProc only if it is missing.
Option Compare Text

Partial Public Class ucCTHeader
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        dllIdOperation = 0
        InitializeComponent()
        ' An existing collection is kept, so its entries survive each new instance.
        If Utilities.gcNomProc Is Nothing Then
            Utilities.gcNomProc = New Collection()
        End If
    End Sub

End Class
