' Stand-in for the test instrument, a device that is not rebuilt: what it measures. The object
' under test is taken to be as its header describes it, so each value follows from the settings
' in the database the program sent (SEND_TEST), never from fixed numbers; results are worked out
' from the measures with the formulas the panels use. Tests not listed in Measure end with
' "Test Error: Stopped before conclusion" and no values.

Partial Public Module Measures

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
        Dim executed As EXECUTION_ = If(fraction >= 1, EXECUTION_.EXECUTED_, EXECUTION_.EXECUTING_)
        Select Case module_
            Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                If db.CT_RatioI Is Nothing OrElse db.CT_RatioI.Length = 0 Then Return False
                If Not CTRatioI(db.CT_RatioI(0), CTHeader(db), fraction) Then Return False
                db.CT_RatioI(0).Evaluation.execution = executed
            Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                If db.CT_RatioV Is Nothing OrElse db.CT_RatioV.Length = 0 Then Return False
                If Not CTRatioV(db.CT_RatioV(0), CTHeader(db), fraction) Then Return False
                db.CT_RatioV(0).Evaluation.execution = executed
            Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                If db.CT_BurdenSS Is Nothing OrElse db.CT_BurdenSS.Length = 0 Then Return False
                If Not CTBurden(db.CT_BurdenSS(0), CTHeader(db), fraction) Then Return False
                db.CT_BurdenSS(0).Evaluation.execution = executed
            Case MODULE_ID.VT_RATIO
                If db.VT_Ratio Is Nothing OrElse db.VT_Ratio.Length = 0 Then Return False
                Dim h As New struct_VT_HEADER
                If db.VT_Header IsNot Nothing AndAlso db.VT_Header.Length > 0 Then h = db.VT_Header(0)
                If Not VTRatio(db.VT_Ratio(0), h, fraction) Then Return False
                db.VT_Ratio(0).Evaluation.execution = executed
            Case Else
                ' The other tests, one file an object type (Measures.CT.vb, Measures.PT.vb, Measures.Other.vb).
                Return MeasureCT(module_, db, fraction, executed) OrElse MeasurePT(module_, db, fraction, executed) OrElse MeasureOther(module_, db, fraction, executed)
        End Select
        Return True
    End Function

    Private Function CTHeader(ByVal db As MDDatabase.structDatabase) As struct_CT_HEADER
        If db.CT_Header IsNot Nothing AndAlso db.CT_Header.Length > 0 Then Return db.CT_Header(0)
        Return New struct_CT_HEADER
    End Function

    ''' <summary>
    ''' The CT's turns ratio: the test's tap primary over the header's secondary current, or the
    ''' test's own nominal currents when the header does not give them.
    ''' </summary>
    Private Function CTRatio(ByVal h As struct_CT_HEADER, ByVal tap As Integer, ByVal nomPrimary As Double, ByVal nomSecondary As Double) As Double
        If h.Taps IsNot Nothing AndAlso h.SecondaryCurrent > 0 Then
            For Each t In h.Taps
                If t.Number = tap AndAlso t.PrimaryCurrent > 0 Then Return t.PrimaryCurrent / h.SecondaryCurrent
            Next
        End If
        If nomSecondary > 0 Then Return nomPrimary / nomSecondary
        Return 0
    End Function

    ''' <summary>
    ''' The header's burden as an impedance (VA at the rated secondary current) and its angle in
    ''' degrees (from the power factor, 1 when none is set). False when the header gives no burden.
    ''' </summary>
    Private Function Burden(ByVal h As struct_CT_HEADER, ByRef impedance As Double, ByRef angle As Double) As Boolean
        If h.SecondaryCurrent <= 0 OrElse h.Burden <= 0 Then Return False
        impedance = h.Burden / (h.SecondaryCurrent * h.SecondaryCurrent)
        angle = Math.Acos(If(h.PowerFactor > 0 AndAlso h.PowerFactor <= 1, h.PowerFactor, 1)) * 180 / Math.PI
        Return True
    End Function

    ''' <summary>
    ''' CT ratio by current: TestI injected on the primary, the secondary current through the
    ''' ratio, in phase (normal polarity); with burden measurement, the secondary voltage across
    ''' the header's burden. Results as ucCTRatioI computes them.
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

        Dim impedance, angle As Double
        If t.ResMeasureBurden AndAlso Burden(h, impedance, angle) Then
            t.ResMeasVSecondary = t.MeasISecondary * impedance
            t.ResMeasVSecondaryAngle = angle
            t.ResBurden = t.NomISecondary * (t.ResMeasVSecondary * t.NomISecondary / t.MeasISecondary)
            t.ResPowerFactor = Math.Cos(angle * Math.PI / 180)
            t.ResultValidity.Burden.Validity = VALIDITY_.VALID_
            t.ResultValidity.PowerFactor.Validity = VALIDITY_.VALID_
        End If
        Return True
    End Function

    ''' <summary>
    ''' CT ratio by voltage: TestV applied to the secondary, the primary voltage through the
    ''' ratio, in phase. Results as ucCTRatioV computes them.
    ''' </summary>
    Private Function CTRatioV(ByRef t As struct_CT_RATIOV, ByVal h As struct_CT_HEADER, ByVal fraction As Double) As Boolean
        Dim ratio As Double = CTRatio(h, t.Tap, t.NomIPrimary, t.NomISecondary)
        If ratio <= 0 OrElse t.TestV <= 0 Then Return False

        t.MeasVSecondary = t.TestV * fraction
        t.MeasVPrimary = t.MeasVSecondary / ratio
        t.MeasVPrimaryAngle = 0
        t.ResRatio = t.MeasVSecondary / t.MeasVPrimary
        If t.NomIRatio > 0 Then t.ResErrorPer100 = 100 * (t.ResRatio - t.NomIRatio) / t.NomIRatio
        t.ResActualISec = t.MeasVPrimary * t.NomIPrimary / t.MeasVSecondary
        t.ResPolarity = POLARITY_.OK_
        t.ResultValidity.Ratio.Validity = VALIDITY_.VALID_
        t.ResultValidity.Polarity.Validity = VALIDITY_.VALID_
        Return True
    End Function

    ''' <summary>
    ''' CT burden from the secondary side: TestI through the header's burden. Results as
    ''' ucCTBurdenSS computes them.
    ''' </summary>
    Private Function CTBurden(ByRef t As struct_CT_BURDEN, ByVal h As struct_CT_HEADER, ByVal fraction As Double) As Boolean
        Dim impedance, angle As Double
        If t.TestI <= 0 OrElse Not Burden(h, impedance, angle) Then Return False

        t.MeasISecondary = t.TestI * fraction
        t.MeasVSecondary = t.MeasISecondary * impedance
        t.MeasVSecondaryAngle = angle
        t.ResBurden = (t.NomISecondary ^ 2) * (t.MeasVSecondary / t.MeasISecondary)
        t.ResPowerFactor = Math.Cos(angle * Math.PI / 180)
        t.ResultValidity.Burden.Validity = VALIDITY_.VALID_
        t.ResultValidity.PowerFactor.Validity = VALIDITY_.VALID_
        Return True
    End Function

    ''' <summary>
    ''' A winding's voltage from a nominal value and its kind (phase-neutral: /√3, open delta: /3).
    ''' </summary>
    Private Function Winding(ByVal value As Double, ByVal kind As NOMINAL_VOLTAGE) As Double
        Select Case kind
            Case NOMINAL_VOLTAGE.LN_ : Return value / Math.Sqrt(3)
            Case NOMINAL_VOLTAGE.OD_ : Return value / 3
        End Select
        Return value
    End Function

    ''' <summary>
    ''' VT ratio: TestV applied to the primary, the secondary voltage through the windings' ratio
    ''' (the header's, else the test's nominal voltages), in phase. Results as ucVTRatio computes them.
    ''' </summary>
    Private Function VTRatio(ByRef t As struct_VT_RATIO, ByVal h As struct_VT_HEADER, ByVal fraction As Double) As Boolean
        Dim ratio As Double = 0
        If h.PrimaryVoltage > 0 AndAlso h.SecondaryVoltage > 0 Then
            ratio = Winding(h.PrimaryVoltage, h.VPrimType) / Winding(h.SecondaryVoltage, h.VSecType)
        ElseIf t.NomVPrimary > 0 AndAlso t.NomVSecondary > 0 Then
            ratio = Winding(t.NomVPrimary, t.NomVPrimType) / Winding(t.NomVSecondary, t.NomVSecType)
        End If
        If ratio <= 0 OrElse t.TestV <= 0 Then Return False

        t.MeasVPrimary = t.TestV * fraction
        t.MeasVSecondary = t.MeasVPrimary / ratio
        t.MeasVSecondaryAngle = 0
        t.ResRatio = t.MeasVPrimary / t.MeasVSecondary
        If t.NomVRatio > 0 Then t.ResErrorPer100 = 100 * (t.ResRatio - t.NomVRatio) / t.NomVRatio
        Dim primary As Double = If(t.NomVPrimType = NOMINAL_VOLTAGE.LN_, t.NomVPrimary / Math.Sqrt(3), If(t.NomVPrimType = NOMINAL_VOLTAGE.LL_, t.NomVPrimary, 0))
        Dim secondary As Double = t.MeasVSecondary * If(t.NomVSecType = NOMINAL_VOLTAGE.LN_, Math.Sqrt(3), If(t.NomVSecType = NOMINAL_VOLTAGE.OD_, 3, 1))
        t.ResCorrectedVSec = secondary * primary / t.MeasVPrimary
        t.ResPolarity = POLARITY_.OK_
        t.ResultValidity.Ratio.Validity = VALIDITY_.VALID_
        t.ResultValidity.Polarity.Validity = VALIDITY_.VALID_
        Return True
    End Function

End Module
