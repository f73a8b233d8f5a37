' Stand-in for outside code that can't be had (a control animator of a third-party form library):
' it keeps the decoration set for each control and its animation settings; controls show and hide
' at once, without animation.
Imports System.ComponentModel

Public Enum AnimationType
    Transparent
End Enum

Public Enum DecorationType
    None
End Enum

Public Class StoyBoardForm
    Inherits Component

    Private ReadOnly m_Decorations As New Dictionary(Of Control, DecorationType)

    Public Property AnimationType As AnimationType
    Public Property Cursor As Cursor
    Public Property DefaultAnimation As New Animation
    Public Property MaxAnimationTime As Integer = 1500

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Sub SetDecoration(ByVal control As Control, ByVal decoration As DecorationType)
        m_Decorations(control) = decoration
    End Sub

End Class
