Namespace STSPrint
''' <summary>
''' Date and time patterns of the current culture, read at each use so a culture change applies.
''' </summary>
Public Module MDGlobalization

    Public ReadOnly Property ShortDatePattern As String
        Get
            Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        End Get
    End Property

    Public ReadOnly Property ShortTimePattern As String
        Get
            Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
        End Get
    End Property

End Module
End Namespace
