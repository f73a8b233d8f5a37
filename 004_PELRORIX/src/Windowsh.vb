' Declares the Win32 WM_CLOSE window message code as a shared constant.
Option Compare Text
Option Strict Off
Option Explicit On

Public Module Windowsh

  Public Const WM_CLOSE As Integer = &H10

End Module
