' Stand-in for the test instrument, a device that is not rebuilt: what it measures in the
' current-transformer tests not handled in Measures.vb.

Partial Public Module Measures

    ''' <summary>
    ''' As Measure, for the current-transformer tests; False for a test it does not simulate.
    ''' </summary>
    Private Function MeasureCT(ByVal module_ As MODULE_ID, ByRef db As MDDatabase.structDatabase, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        Return False
    End Function

End Module
