' Stand-in for outside code that can't be had (a navigation bar of a third-party library): the
' bands, their client areas, their events and layout styles, only the members the program calls.
Imports System.ComponentModel

Public Enum NaviLayoutStyle
    VisualStudio2012
    OneColumn
End Enum

Public Class NaviBandEventArgs
    Inherits EventArgs

    Public Sub New(ByVal newActiveBand As NaviBand)
        Me.NewActiveBand = newActiveBand
    End Sub

    Public ReadOnly Property NewActiveBand As NaviBand
    ' Set by a handler to keep the active band.
    Public Property Canceled As Boolean
End Class

' The panel of a band that holds its controls; it fills the band.
Public Class NaviBandClientArea
    Inherits Panel

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

' One page of the bar: the bar shows it while it is active and draws a button for it.
Public Class NaviBand
    Inherits Control

    Private m_LargeImage As Image
    Private m_SmallImage As Image

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
        ClientArea = New NaviBandClientArea With {.Dock = DockStyle.Fill}
        Controls.Add(ClientArea)
    End Sub

    Public ReadOnly Property ClientArea As NaviBandClientArea

    Public Property LayoutStyle As NaviLayoutStyle

    Public Property LargeImage As Image
        Get
            Return m_LargeImage
        End Get
        Set(ByVal value As Image)
            m_LargeImage = value
            Parent?.Invalidate()
        End Set
    End Property

    Public Property SmallImage As Image
        Get
            Return m_SmallImage
        End Get
        Set(ByVal value As Image)
            m_SmallImage = value
            Parent?.Invalidate()
        End Set
    End Property

    ' The bar draws the text on the band's button and in its header.
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Parent?.Invalidate()
    End Sub

End Class
