' Declares two enumerations: tree icon kinds, and the four marker types A, B, C1 and C2.
Option Compare Text

Public Class Enums
    Public Enum IconsTree
        Substation
        Line
        HeaderCB
        HeaderCT
        HeaderGG
        HeaderPT
        HeaderVT
        Dates
        File
    End Enum

    Public Enum MarkerTypes
        A
        B
        C1
        C2
    End Enum

End Class
