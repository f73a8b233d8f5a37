' Stand-in for the test instrument, a device that is not rebuilt: what it measures. The object
' under test is taken to be as its header describes it, so each value follows from the settings
' in the database the program sent (SEND_TEST), never from fixed numbers. Tests not listed here
' end with "Test Error: Stopped before conclusion" and no values.

Public Module Measures

    ''' <summary>
    ''' An alert the device raises instead of running (read by GET_ALERT, as DecodeErrorMessage decodes it).
    ''' </summary>
    Public Class Alert
        Public MessageType As ErrorEnums.MESSAGE_TYPE
        Public Code As Integer
        Public Icon As Byte ' 2 error, 1 information, 0 warning
    End Class

    ''' <summary>
    ''' Settings the device refuses at RUN_TEST. CT ratio: burden measurement shares the 3/300VAC
    ''' input with a current clamp unless the clamp is on the 10A input (PROGRAM_ERRORS 1 says so).
    ''' </summary>
    Public Function Check(ByVal module_ As MODULE_ID, ByVal db As MDDatabase.structDatabase) As Alert
        If module_ = MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE AndAlso db.CT_RatioI IsNot Nothing AndAlso db.CT_RatioI.Length > 0 Then
            With db.CT_RatioI(0)
                If .ResMeasureBurden AndAlso .MeasCurrentClamp.Enabled AndAlso .MeasCurrentClamp.Output <> CLAMP_OUTPUT.ACDC_10A_ Then
                    Return New Alert With {.MessageType = ErrorEnums.MESSAGE_TYPE.PROGRAM_ERRORS, .Code = 1, .Icon = 0}
                End If
            End With
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes into the test (element 0 of its array) the values measured once the output has
    ''' ramped to fraction (0 to 1) of the test setting; at 1 the test is marked executed.
    ''' False when the test is not simulated or its settings leave nothing to measure.
    ''' </summary>
    Public Function Measure(ByVal module_ As MODULE_ID, ByRef db As MDDatabase.structDatabase, ByVal fraction As Double) As Boolean
        Select Case module_
            Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                If db.CT_RatioI Is Nothing OrElse db.CT_RatioI.Length = 0 Then Return False
                Dim t As struct_CT_RATIOI = db.CT_RatioI(0)
                If Not CTRatioI(t, Header(db), fraction) Then Return False
                If fraction >= 1 Then t.Evaluation.execution = EXECUTION_.EXECUTED_
                db.CT_RatioI(0) = t
                Return True
        End Select
        Return False
    End Function

    Private Function Header(ByVal db As MDDatabase.structDatabase) As struct_CT_HEADER
        If db.CT_Header IsNot Nothing AndAlso db.CT_Header.Length > 0 Then Return db.CT_Header(0)
        Return New struct_CT_HEADER
    End Function

    ''' <summary>
    ''' The CT's turns ratio: the test's tap primary over the header's secondary current, or the
    ''' test's own nominal currents when the header does not give them.
    ''' </summary>
    Public Function CTRatio(ByVal h As struct_CT_HEADER, ByVal tap As Integer, ByVal nomPrimary As Double, ByVal nomSecondary As Double) As Double
        If h.Taps IsNot Nothing AndAlso h.SecondaryCurrent > 0 Then
            For Each t In h.Taps
                If t.Number = tap AndAlso t.PrimaryCurrent > 0 Then Return t.PrimaryCurrent / h.SecondaryCurrent
            Next
        End If
        If nomSecondary > 0 Then Return nomPrimary / nomSecondary
        Return 0
    End Function

    ''' <summary>
    ''' CT ratio by current: TestI injected on the primary, the secondary current through the
    ''' ratio, in phase (normal polarity); the secondary voltage across the header's burden
    ''' (VA at the rated secondary current, at its power factor) when burden is measured.
    ''' Results as the panel computes them from the measures.
    ''' </summary>
    Private Function CTRatioI(ByRef t As struct_CT_RATIOI, ByVal h As struct_CT_HEADER, ByVal fraction As Double) As Boolean
        Dim ratio As Double = CTRatio(h, t.Tap, t.NomIPrimary, t.NomISecondary)
        If ratio <= 0 OrElse t.TestI <= 0 Then Return False

        t.MeasIPrimary = t.TestI * fraction
        t.MeasISecondary = t.MeasIPrimary / ratio
        t.MeasISecondaryAngle = 0
        t.ResRatio = t.MeasIPrimary / t.MeasISecondary
        If t.NomIRatio > 0 Then
            t.ResErrorPer100 = 100 * (t.ResRatio - t.NomIRatio) / t.NomIRatio
            t.ResCurrentErrorPer100 = 100 * (t.NomIRatio - t.ResRatio) / t.ResRatio
        End If
        t.ResCorrectedISec = t.MeasISecondary * t.NomIPrimary / t.MeasIPrimary
        t.ResPolarity = POLARITY_.OK_
        t.ResultValidity.Ratio.Validity = VALIDITY_.VALID_
        t.ResultValidity.Polarity.Validity = VALIDITY_.VALID_

        If t.ResMeasureBurden AndAlso h.SecondaryCurrent > 0 Then
            Dim impedance As Double = h.Burden / (h.SecondaryCurrent * h.SecondaryCurrent)
            Dim powerFactor As Double = If(h.PowerFactor > 0 AndAlso h.PowerFactor <= 1, h.PowerFactor, 1)
            t.ResMeasVSecondary = t.MeasISecondary * impedance
            t.ResMeasVSecondaryAngle = Math.Acos(powerFactor) * 180 / Math.PI
            t.ResBurden = t.NomISecondary * (t.ResMeasVSecondary * t.NomISecondary / t.MeasISecondary)
            t.ResPowerFactor = powerFactor
            t.ResultValidity.Burden.Validity = VALIDITY_.VALID_
            t.ResultValidity.PowerFactor.Validity = VALIDITY_.VALID_
        End If
        Return True
    End Function

End Module
