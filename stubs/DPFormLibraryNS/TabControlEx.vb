' Stand-in for outside code that can't be had (an animated tab control of a third-party form
' library): a TabControl that keeps the animation settings it is given; pages change at once.
Public Class TabControlEx
    Inherits TabControl

    Public Property Animation As New Animation

End Class
