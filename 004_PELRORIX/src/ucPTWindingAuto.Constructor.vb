' Constructs the control by setting the last selected tap to 1, building its designer components,
' and creating the gcNomProc collection only when none exists yet.
Option Explicit On

Imports DataObjects.BaseClasses
Imports DataObjects.Testing
Imports DataObjects.TRX
Imports DPFormLibraryNS
Imports STSPRO.Forms
Imports DataObjects.Testing.Evaluation
Imports DataObjects.Testing.Graphing
Imports CustomChart
Imports DataObjects.UIs
Imports STSObjectInterfaces
Imports STSObjectInterfaces.Enums

Partial Public Class ucPTWindingAuto
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        m_LastSelectedTap = 1
        InitializeComponent()
        ' An existing gcNomProc collection is kept as is rather than replaced.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub

End Class
