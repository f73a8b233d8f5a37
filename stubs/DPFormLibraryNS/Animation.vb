' Stand-in for outside code that can't be had (animation settings of a third-party form library):
' the settings the designers give. The stand-ins show every change at once, so they only keep them.
Public Class Animation

    Public Property AnimateOnlyDifferences As Boolean = True
    Public Property BlindCoeff As PointF
    Public Property LeafCoeff As Single
    Public Property MaxTime As Single = 1.0F
    Public Property MinTime As Single
    Public Property MosaicCoeff As PointF
    Public Property MosaicShift As PointF
    Public Property MosaicSize As Integer
    Public Property Padding As Padding
    Public Property RotateCoeff As Single
    Public Property RotateLimit As Single
    Public Property ScaleCoeff As PointF
    Public Property SlideCoeff As PointF
    Public Property TimeCoeff As Single
    Public Property TransparencyCoeff As Single

End Class
