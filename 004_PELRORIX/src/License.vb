' Holds a serial number, a license number and two checked flags as plain settable properties,
' defaulting to empty text and False.
Option Compare Text
Option Explicit On
Option Strict On
Option Infer On

Public Class License

#Region "Class properties"

  Public Property SerialNumber As String = String.Empty

  Public Property LicenseNumber As String = String.Empty

  Public Property IsLicenseBaseChecked As Boolean = False

  Public Property IsLicensePTTanDeltaChecked As Boolean = False

#End Region


End Class
