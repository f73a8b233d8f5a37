' Stand-in for outside code that can't be had (a flat combo box of a third-party form library):
' the program uses only what ComboBox has.
Public Class FlatComboBox
    Inherits ComboBox

    Public Sub New()
        FlatStyle = FlatStyle.Flat
    End Sub

End Class
