''' <summary>
''' Blinks a picture box: turning IsFlashOn on starts a timer whose ticks toggle the picture's
''' visibility, and turning it off stops the timer and hides the picture.
''' </summary>
Public Class ucFlash
    Inherits System.Windows.Forms.UserControl

    Private _isFlashOn As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property IsFlashOn() As Boolean
        Get
            Return _isFlashOn
        End Get
        Set(ByVal value As Boolean)
            _isFlashOn = value
            If _isFlashOn Then
                tmrFlash.Start()
            Else
                tmrFlash.Stop()
                ' Hiding here leaves the control blank when off, so after the next start the first
                ' tick shows the picture.
                pctFlash.Visible = False
            End If
        End Set
    End Property

    Private Sub tmrFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFlash.Tick
        tmrFlash.Stop()
        pctFlash.Visible = Not pctFlash.Visible
        tmrFlash.Start()
    End Sub

End Class
