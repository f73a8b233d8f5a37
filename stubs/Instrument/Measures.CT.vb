' Stand-in for the test instrument, a device that is not rebuilt: what it measures in the
' current-transformer tests not handled in Measures.vb (and the VT withstand, which shares the
' CT withstand's test). The CT is taken to be as its header and the test's nominal values
' describe it; results are worked out with the panels' own formulas.

Partial Public Module Measures

    ''' <summary>
    ''' As Measure, for the current-transformer tests; False for a test it does not simulate.
    ''' </summary>
    Private Function MeasureCT(ByVal module_ As MODULE_ID, ByRef db As MDDatabase.structDatabase, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        Select Case module_
            Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                If db.CT_Winding Is Nothing OrElse db.CT_Winding.Length = 0 OrElse Not CTWinding(db.CT_Winding(0), fraction) Then Return False
                db.CT_Winding(0).Evaluation.execution = executed
            Case MODULE_ID.CT_VOLTAGE_WITHSTAND
                If db.CT_Withstand Is Nothing OrElse db.CT_Withstand.Length = 0 OrElse Not Withstand(db.CT_Withstand(0), CTHeader(db).Cn1, fraction) Then Return False
                db.CT_Withstand(0).Evaluation.execution = executed
            Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                If db.VT_Withstand Is Nothing OrElse db.VT_Withstand.Length = 0 OrElse db.VT_Header Is Nothing OrElse db.VT_Header.Length = 0 Then Return False
                If Not Withstand(db.VT_Withstand(0), db.VT_Header(0).Cn1, fraction) Then Return False
                db.VT_Withstand(0).Evaluation.execution = executed
            Case MODULE_ID.CT_EXCITATION_CURVE
                If db.CT_Excitation Is Nothing OrElse db.CT_Excitation.Length = 0 OrElse Not CTExcitation(db.CT_Excitation(0), CTHeader(db), fraction) Then Return False
                db.CT_Excitation(0).Evaluation.execution = executed
            Case MODULE_ID.CT_LOW_POWER_RATIO
                If db.CT_LowPower Is Nothing OrElse db.CT_LowPower.Length = 0 OrElse Not CTLowPower(db.CT_LowPower(0), CTHeader(db), fraction) Then Return False
                db.CT_LowPower(0).Evaluation.execution = executed
            Case MODULE_ID.CT_ROGOWSKY_RATIO
                If db.CT_Rogowski Is Nothing OrElse db.CT_Rogowski.Length = 0 OrElse Not CTRogowski(db.CT_Rogowski(0), CTHeader(db), fraction, executed) Then Return False
                db.CT_Rogowski(0).Evaluation.execution = executed
            Case MODULE_ID.CT_POLARITY_BY_IMPULSES
                ' Current pulses on the primary; the operator reads the polarity on the detector at
                ' each point, so the device sends back no values.
                Return db.CT_Polarity IsNot Nothing AndAlso db.CT_Polarity.Length > 0 AndAlso db.CT_Polarity(0).TestCurrent > 0
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Winding resistance: NomResistance is the winding at the reference temperature, so at the
    ''' ambient temperature it reads R·(K + ambient)/(K + reference), K the material's temperature
    ''' constant (copper 235, aluminium 225, °C); compensation brings it back to the reference.
    ''' </summary>
    Private Function CTWinding(ByRef t As struct_CT_WINDING, ByVal fraction As Double) As Boolean
        If t.TestI <= 0 OrElse t.NomResistance <= 0 Then Return False
        Dim k As Double = If(t.Material = PT_MATERIAL_.CU_, 235, 225)
        Dim ambient As Double = t.TempAmbientTemp, reference As Double = t.TempReferenceTemp
        If t.TempType = TEMP_TYPE.FAHRENHEIT_ Then
            ambient = (ambient - 32) * 5 / 9
            reference = (reference - 32) * 5 / 9
        End If
        Dim r As Double = t.NomResistance
        If t.TempCompensation Then r = t.NomResistance * (k + ambient) / (k + reference)

        t.MeasCurrentDC = t.TestI * fraction
        t.MeasVoltageDC = t.MeasCurrentDC * r
        t.ResMeasuredRes = t.MeasVoltageDC / t.MeasCurrentDC
        t.ResCompensatedRes = If(t.TempCompensation, t.ResMeasuredRes * (k + reference) / (k + ambient), t.ResMeasuredRes)
        t.ResTime = t.Tmax * fraction
        t.ResultValidity.Resistance.Validity = VALIDITY_.VALID_
        Return True
    End Function

    ''' <summary>
    ''' Withstand: TestVoltage across the insulation, whose capacitance is the header's Cn1, held
    ''' for TestTime; the current is V·2πf·C.
    ''' </summary>
    Private Function Withstand(ByRef t As struct_CT_WITHSTAND, ByVal capacitance As Double, ByVal fraction As Double) As Boolean
        If t.TestVoltage <= 0 OrElse t.TestFrequency <= 0 OrElse capacitance <= 0 Then Return False
        t.MeasVoltageAC = t.TestVoltage
        t.MeasCurrentAC = t.TestVoltage * 2 * Math.PI * t.TestFrequency * capacitance
        t.ResMaxCurrent = t.MeasCurrentAC
        t.ResImpedance = t.MeasVoltageAC / t.MeasCurrentAC
        t.ResTime = t.TestTime * fraction
        t.ResultValidity.Current.Validity = VALIDITY_.VALID_
        Return True
    End Function

    ''' <summary>
    ''' The excitation current at a voltage for a CT whose knee is at (vk, ik): linear up to the
    ''' knee, then rising so that 10% more voltage takes 50% more current, as the knee point
    ''' definition has it.
    ''' </summary>
    Private Function ExcitationCurrent(ByVal v As Double, ByVal vk As Double, ByVal ik As Double) As Double
        If v <= vk Then Return ik * v / vk
        Return ik * Math.Pow(v / vk, Math.Log(1.5) / Math.Log(1.1))
    End Function

    ''' <summary>
    ''' Excitation curve of the header's tap: in chart mode the voltage ramps in ten steps to
    ''' TestVmax, or to where the current reaches TestImax; in table mode each test point's
    ''' voltage is applied. The knee found is the header's when the ramp passes it.
    ''' </summary>
    Private Function CTExcitation(ByRef t As struct_CT_EXCITATION, ByVal h As struct_CT_HEADER, ByVal fraction As Double) As Boolean
        If h.Taps Is Nothing Then Return False
        Dim number As Integer = t.Tap
        Dim tap = h.Taps.FirstOrDefault(Function(x) x.Number = number)
        Dim vk As Double = tap.VoltageKnee, ik As Double = tap.CurrentKnee
        If vk <= 0 OrElse ik <= 0 Then Return False

        Dim last As Double = 0
        If t.TestMode = CTEXC_TEST_MODE.TEST_TABLE_ Then
            If t.TestPoints Is Nothing OrElse t.TestPoints.Length = 0 Then Return False
            Dim done As Integer = CInt(Math.Ceiling(t.TestPoints.Length * fraction))
            For i As Integer = 0 To done - 1
                With t.TestPoints(i)
                    .VMis = Math.Min(.Voltage, t.TestVmax)
                    .IMis = ExcitationCurrent(.VMis, vk, ik)
                    If .INom <> 0 Then .Err100 = Math.Abs(.INom - .IMis) / .INom * 100
                    .Evaluation.execution = EXECUTION_.EXECUTED_
                    last = .VMis
                End With
            Next
        Else
            If t.TestVmax <= 0 OrElse t.TestImax <= 0 Then Return False
            Dim top As Double = t.TestVmax
            If ExcitationCurrent(top, vk, ik) > t.TestImax Then
                top = If(t.TestImax <= ik, vk * t.TestImax / ik, vk * Math.Pow(t.TestImax / ik, Math.Log(1.1) / Math.Log(1.5)))
            End If
            Dim steps As Integer = CInt(Math.Ceiling(10 * fraction))
            Dim x(steps - 1), y(steps - 1) As Double
            For i As Integer = 0 To steps - 1
                y(i) = top * (i + 1) / 10
                x(i) = ExcitationCurrent(y(i), vk, ik)
            Next
            t.XValues = New List(Of Double()) From {x}
            t.YValues = New List(Of Double()) From {y}
            last = y(steps - 1)
        End If

        t.MeasVoltage = last
        t.MeasCurrent = ExcitationCurrent(last, vk, ik)
        Dim knee As New struct_CT_RESKNEE With {.KneeValid = last >= vk}
        If knee.KneeValid Then
            knee.ResVKnee = vk
            knee.ResIKnee = ik
            knee.ResIAtVKnee = ExcitationCurrent(t.NomVKnee, vk, ik)
        End If
        t.CurrentKnee = knee
        t.ResKnee = New List(Of struct_CT_RESKNEE) From {knee}
        t.ResultValidity.KneeVoltage.Validity = If(knee.KneeValid, VALIDITY_.VALID_, VALIDITY_.NOT_VALID_)
        t.ResultValidity.KneeCurrent.Validity = t.ResultValidity.KneeVoltage.Validity
        Return True
    End Function

    ''' <summary>
    ''' Low-power CT: TestI on the primary, the secondary voltage in phase at the test's nominal
    ''' ratio (NomVSecondary at NomIPrimary). Results as ucCTLowPower's CalcResults computes them.
    ''' </summary>
    Private Function CTLowPower(ByRef t As struct_CT_LOWPOWER, ByVal h As struct_CT_HEADER, ByVal fraction As Double) As Boolean
        If t.TestI <= 0 OrElse t.NomIPrimary <= 0 OrElse t.NomVSecondary <= 0 Then Return False
        t.MeasIPrimary = t.TestI * fraction
        t.MeasVSecondary = t.MeasIPrimary * t.NomVSecondary / t.NomIPrimary
        t.MeasVSecondaryAngle = 0
        t.ResRatio = t.MeasIPrimary / t.MeasVSecondary
        If t.NomRatio <> 0 Then t.ResErrorPer100 = 100.0 * (t.ResRatio - t.NomRatio) / t.NomRatio
        t.ResCorrectedVSec = t.MeasVSecondary * t.NomIPrimary / t.MeasIPrimary
        t.ResultValidity.Ratio.Validity = VALIDITY_.VALID_
        t.ResultValidity.Polarity.Validity = VALIDITY_.VALID_
        t.ResPolarity = If(Math.Abs(t.MeasVSecondaryAngle) < h.Tolerances.TolPolarity, POLARITY_.OK_, POLARITY_.KO_)
        Return True
    End Function

    ''' <summary>
    ''' Rogowski coil: its voltage follows dI/dt, NomVSecondary at NomIPrimary and NomFrequency,
    ''' 90° ahead of the current. Results as ucCTRogowski's CalcResults computes them; in stability
    ''' mode each measure row is run with its own current and frequency.
    ''' </summary>
    Private Function CTRogowski(ByRef t As struct_CT_ROGOWSKI, ByVal h As struct_CT_HEADER, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        If t.TestI <= 0 OrElse t.TestFrequency <= 0 OrElse t.NomIPrimary <= 0 OrElse t.NomVSecondary <= 0 OrElse t.NomFrequency <= 0 Then Return False
        Dim nomI As Double = t.NomIPrimary, nomV As Double = t.NomVSecondary, nomF As Double = t.NomFrequency
        Dim coil = Function(i As Double, f As Double) nomV * (i / nomI) * (f / nomF)
        Dim corrected = Function(v As Double, i As Double, f As Double) v * nomI / i * (nomF / f)

        t.MeasIPrimary = t.TestI * fraction
        t.MeasVSecondary = coil(t.MeasIPrimary, t.TestFrequency)
        t.MeasVSecondaryAngle = 90
        t.CorrectedIPrim = t.NomIPrimary
        t.CorrectedVSec = corrected(t.MeasVSecondary, t.MeasIPrimary, t.TestFrequency)
        t.ResVSecErrorPer100 = 100 * (t.CorrectedVSec - t.NomVSecondary) / t.NomVSecondary
        t.ResultValidity.VoltageError.Validity = VALIDITY_.VALID_
        t.ResultValidity.Polarity.Validity = VALIDITY_.VALID_
        t.ResPolarity = If(Math.Abs(t.MeasVSecondaryAngle - 90) < h.Tolerances.TolPolarity, POLARITY_.OK_, POLARITY_.KO_)

        If t.MeasType = CTROGOWSKI_MEASTYPE.STABILITY_ AndAlso t.Measures IsNot Nothing Then
            For n As Integer = 0 To t.Measures.Length - 1
                With t.Measures(n)
                    If .Current <= 0 OrElse .Frequency <= 0 Then Continue For
                    .IPrim = .Current * fraction
                    .VSec = coil(.IPrim, .Frequency)
                    .FiVSec = 90
                    .RatioA = t.NomIPrimary
                    .RatioB = corrected(.VSec, .IPrim, .Frequency)
                    .VErr100 = 100 * (.RatioB - t.NomVSecondary) / t.NomVSecondary
                    .Polarity = t.ResPolarity
                    .Evaluation.execution = executed
                End With
            Next
        End If
        Return True
    End Function

End Module
