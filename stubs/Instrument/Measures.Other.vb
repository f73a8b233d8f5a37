' Stand-in for the test instrument, a device that is not rebuilt: what it measures in the
' voltage-transformer, tan delta, manual, resistance and ground-grid tests not handled in Measures.vb.

Partial Public Module Measures

    ''' <summary>
    ''' As Measure, for the voltage-transformer, tan delta, manual, resistance and ground-grid tests; False for a test it does not simulate.
    ''' </summary>
    Private Function MeasureOther(ByVal module_ As MODULE_ID, ByRef db As MDDatabase.structDatabase, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        Select Case module_
            Case MODULE_ID.GG_EARTHRESISTANCE
                If db.GG_EarthResistance Is Nothing OrElse db.GG_EarthResistance.Length = 0 Then Return False
                If Not EarthResistance(db.GG_EarthResistance(0), GGNominal(db), fraction) Then Return False
                db.GG_EarthResistance(0).Evaluation.execution = executed
            Case MODULE_ID.GG_SOILRESISTIVITY
                If db.GG_SoilResistivity Is Nothing OrElse db.GG_SoilResistivity.Length = 0 Then Return False
                If Not SoilResistivity(db.GG_SoilResistivity(0), GGNominal(db), fraction) Then Return False
                db.GG_SoilResistivity(0).Evaluation.execution = executed
            Case MODULE_ID.RESISTANCE, MODULE_ID.CB_RESISTANCE, MODULE_ID.GG_RESISTANCE
                Dim t As struct_RESISTANCE = db.GetFirstTest(module_) ' a default one (no current) when none was sent
                If Not Resistance(t, If(module_ = MODULE_ID.GG_RESISTANCE, GGNominal(db), 0), fraction) Then Return False
                t.Evaluation.execution = executed
                db.SaveTest(module_, t)
            Case MODULE_ID.VT_RATIO_ELECTRONICS
                If db.VT_RatioElec Is Nothing OrElse db.VT_RatioElec.Length = 0 Then Return False
                If Not VTRatio(db.VT_RatioElec(0), VTHeader(db), fraction) Then Return False
                db.VT_RatioElec(0).Evaluation.execution = executed
            Case MODULE_ID.VT_BURDEN
                If db.VT_Burden Is Nothing OrElse db.VT_Burden.Length = 0 Then Return False
                If Not VTBurden(db.VT_Burden(0), VTHeader(db), fraction) Then Return False
                db.VT_Burden(0).Evaluation.execution = executed
            Case MODULE_ID.TANGENT_DELTAAUTO, MODULE_ID.CT_TANGENT_DELTAAUTO, MODULE_ID.VT_TANGENT_DELTAAUTO,
                 MODULE_ID.PT_TANGENT_DELTAAUTO, MODULE_ID.CB_TANGENT_DELTAAUTO
                Dim td As Object = db.GetFirstTest(module_)
                If td Is Nothing Then Return False
                Dim t As struct_TANDELTAAUTO = td
                If Not TanDelta(t, db, fraction) Then Return False
                db.SaveTest(module_, t)
            Case MODULE_ID.MANUAL_MEASURE, MODULE_ID.CT_MANUAL_MEASURE, MODULE_ID.VT_MANUAL_MEASURE,
                 MODULE_ID.PT_MANUAL_MEASURE, MODULE_ID.CB_MANUAL_MEASURE, MODULE_ID.GG_MANUAL_MEASURE
                Dim mm As Object = db.GetFirstTest(module_)
                If mm Is Nothing Then Return False
                Dim t As struct_MANMEASURE = mm
                If Not ManualMeasure(t, db, module_, fraction) Then Return False
                t.Evaluation.execution = executed
                db.SaveTest(module_, t)
            Case Else
                Return False
        End Select
        Return True
    End Function

    Private Function GGNominal(ByVal db As MDDatabase.structDatabase) As Double
        If db.GG_Header IsNot Nothing AndAlso db.GG_Header.Length > 0 Then Return db.GG_Header(0).NomResistance
        Return 0
    End Function

    Private Function VTHeader(ByVal db As MDDatabase.structDatabase) As struct_VT_HEADER
        If db.VT_Header IsNot Nothing AndAlso db.VT_Header.Length > 0 Then Return db.VT_Header(0)
        Return New struct_VT_HEADER
    End Function

    ''' <summary>
    ''' Earth resistance by fall of potential. The grid is a hemisphere with the header's resistance
    ''' Re (the test's nominal when the header gives none), as wide as the nearest probe; the current
    ''' electrode lies at D, where ResDistance is 61.8 % of the way, so that the potential probe at x
    ''' reads R(x) = Re + Re·a·(1/(D − x) − 1/x − 1/D), which is Re at ResDistance. Probes with no
    ''' distance set are placed evenly between grid and electrode. TestCurrent at TestFrequency goes
    ''' through the probes one after another as the run goes on; ResResistance is read off the
    ''' measured curve at ResDistance, ResError100 against the test's nominal.
    ''' </summary>
    Private Function EarthResistance(ByRef t As struct_GGEARTH_RESISTANCE, ByVal headerNominal As Double, ByVal fraction As Double) As Boolean
        Dim re As Double = If(headerNominal > 0, headerNominal, t.NomResistance)
        Dim d As Double = t.ResDistance * 2 / (Math.Sqrt(5) - 1)
        If re <= 0 OrElse d <= 0 OrElse t.TestCurrent <= 0 OrElse t.TestPoints Is Nothing OrElse t.TestPoints.Length = 0 Then Return False
        For k As Integer = 0 To t.TestPoints.Length - 1
            If t.TestPoints(k).Distance <= 0 Then t.TestPoints(k).Distance = d * (k + 1) / (t.TestPoints.Length + 1)
        Next
        Dim a As Double = t.TestPoints.Min(Function(p) p.Distance)
        If a <= 0 OrElse t.TestPoints.Max(Function(p) p.Distance) >= d Then Return False

        Dim measured As Integer = CInt(Math.Ceiling(fraction * t.TestPoints.Length))
        For k As Integer = 0 To measured - 1
            With t.TestPoints(k)
                Dim x As Double = .Distance
                .Frequency = t.TestFrequency
                .IMeas = t.TestCurrent
                .VMeas = .IMeas * (re + re * a * (1 / (d - x) - 1 / x - 1 / d))
                .Voltage = .VMeas
                .IPhase = 0
                .Z = .VMeas / .IMeas
                .R = .Z * Math.Cos(.IPhase * Math.PI / 180)
                .X = .Z * Math.Sin(.IPhase * Math.PI / 180)
                .Evaluate.execution = EXECUTION_.EXECUTED_
            End With
        Next

        ' the two measured points either side of ResDistance, the curve taken straight between them
        Dim done = t.TestPoints.Take(measured).OrderBy(Function(p) p.Distance).ToArray
        For k As Integer = 1 To done.Length - 1
            If done(k - 1).Distance <= t.ResDistance AndAlso t.ResDistance <= done(k).Distance Then
                Dim w As Double = (t.ResDistance - done(k - 1).Distance) / (done(k).Distance - done(k - 1).Distance)
                t.ResResistance = done(k - 1).R + w * (done(k).R - done(k - 1).R)
                If t.NomResistance > 0 Then t.ResError100 = 100 * (t.ResResistance - t.NomResistance) / t.NomResistance
                t.ResultValidity.EartRes.Validity = VALIDITY_.VALID_
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Soil resistivity by Wenner: homogeneous soil of the resistivity that gives a hemisphere as wide
    ''' as the smallest spacing the header's grid resistance, ρ = 2π·a_min·Re, so each spacing a reads
    ''' R = ρ/(2π·a) between the inner probes at TestVoltage and TestFrequency, and ρ = 2π·a·R back;
    ''' the spacings are measured one after another as the run goes on. ResResistivity is their mean.
    ''' </summary>
    Private Function SoilResistivity(ByRef t As struct_GGSOIL_RESISTIVITY, ByVal re As Double, ByVal fraction As Double) As Boolean
        If re <= 0 OrElse t.TestVoltage <= 0 OrElse t.TestPoints Is Nothing OrElse t.TestPoints.Length = 0 Then Return False
        Dim a As Double = t.TestPoints.Min(Function(p) p.Distance)
        If a <= 0 Then Return False
        Dim rho As Double = 2 * Math.PI * a * re

        Dim measured As Integer = CInt(Math.Ceiling(fraction * t.TestPoints.Length))
        For k As Integer = 0 To measured - 1
            With t.TestPoints(k)
                .Frequency = t.TestFrequency
                .Voltage = t.TestVoltage
                .VMeas = t.TestVoltage
                .R = rho / (2 * Math.PI * .Distance)
                .X = 0
                .Z = .R
                .IMeas = .VMeas / .Z
                .IPhase = 0
                .Rho = 2 * Math.PI * .Distance * .R
                .Evaluate.execution = EXECUTION_.EXECUTED_
            End With
        Next
        t.ResResistivity = t.TestPoints.Take(measured).Average(Function(p) p.Rho)
        Return True
    End Function

    ''' <summary>
    ''' Micro-ohm resistance: TestI (DC) through the object, which has the ground-grid header's
    ''' resistance, or the test's nominal where no header gives one; ResMeasuredRes = V/I and
    ''' ResMeasuredRes100 its deviation from the test's nominal in %.
    ''' </summary>
    Private Function Resistance(ByRef t As struct_RESISTANCE, ByVal headerNominal As Double, ByVal fraction As Double) As Boolean
        Dim r As Double = If(headerNominal > 0, headerNominal, t.NomResistance)
        If r <= 0 OrElse t.TestI <= 0 Then Return False
        t.MeasCurrentDC = t.TestI * fraction
        t.MeasVoltageDC = t.MeasCurrentDC * r
        t.ResMeasuredRes = t.MeasVoltageDC / t.MeasCurrentDC
        If t.NomResistance > 0 Then t.ResMeasuredRes100 = 100 * (t.ResMeasuredRes - t.NomResistance) / t.NomResistance
        t.ResultValidity.Resistance.Validity = VALIDITY_.VALID_
        Return True
    End Function

    ''' <summary>
    ''' VT burden: TestV on the secondary across the rated burden (the test's VA and power factor,
    ''' else the header's) at the rated secondary voltage; results as ucVTBurden.CalcResults works them out.
    ''' </summary>
    Private Function VTBurden(ByRef t As struct_VT_BURDEN, ByVal h As struct_VT_HEADER, ByVal fraction As Double) As Boolean
        Dim va As Double = If(t.NomVARating > 0, t.NomVARating, h.VARating)
        Dim pf As Double = If(t.NomVARating > 0, t.NomPowerFactor, h.PowerFactor)
        Dim rated As Double = Winding(t.NomVSecondary, t.NomVsecType)
        If va <= 0 OrElse rated <= 0 OrElse t.TestV <= 0 Then Return False
        If pf <= 0 OrElse pf > 1 Then pf = 1

        t.MeasVSecondary = t.TestV * fraction
        t.MeasISecondary = t.MeasVSecondary / (rated * rated / va)
        t.MeasISecondaryAngle = Math.Acos(pf) * 180 / Math.PI
        t.ResBurden = rated * rated / (t.MeasVSecondary / t.MeasISecondary)
        t.ResPowerFactor = Math.Cos(t.MeasISecondaryAngle * Math.PI / 180)
        t.ResultValidity.Burden.Validity = VALIDITY_.VALID_
        t.ResultValidity.PowerFactor.Validity = VALIDITY_.VALID_
        Return True
    End Function

    ''' <summary>
    ''' The capacitance and dissipation factor a tan delta test sees: the header's where the test
    ''' names one (CT C1/C2, VT C, CB A/B), else the test's nominal, else the set's nominal.
    ''' </summary>
    Private Function TDObject(ByVal db As MDDatabase.structDatabase, ByVal t As struct_TANDELTAAUTO, ByVal test As struct_TDTestsAuto, ByRef c As Double, ByRef df As Double) As Boolean
        c = 0
        Select Case test.TDCap
            Case TDCAPACITANCE.CT_C1_ : If db.CT_Header IsNot Nothing AndAlso db.CT_Header.Length > 0 Then c = db.CT_Header(0).Cn1 : df = db.CT_Header(0).Td1
            Case TDCAPACITANCE.CT_C2_ : If db.CT_Header IsNot Nothing AndAlso db.CT_Header.Length > 0 Then c = db.CT_Header(0).Cn2 : df = db.CT_Header(0).Td2
            Case TDCAPACITANCE.VT_C_ : If db.VT_Header IsNot Nothing AndAlso db.VT_Header.Length > 0 Then c = db.VT_Header(0).Cn1 : df = db.VT_Header(0).Td1
            Case TDCAPACITANCE.CB_A_ : If db.CB_Header IsNot Nothing AndAlso db.CB_Header.Length > 0 Then c = db.CB_Header(0).CnA : df = db.CB_Header(0).TdnA
            Case TDCAPACITANCE.CB_B_ : If db.CB_Header IsNot Nothing AndAlso db.CB_Header.Length > 0 Then c = db.CB_Header(0).CnB : df = db.CB_Header(0).TdnB
        End Select
        If c <= 0 Then c = test.Cnom : df = test.DFNom
        If c <= 0 Then c = t.Cnominal : df = t.DFNominal
        Return c > 0 AndAlso df >= 0
    End Function

    ''' <summary>
    ''' Tan delta: each test's capacitance C in parallel with the loss resistance Rp = 1/(ωC·DF), at each
    ''' detail's voltage and frequency, the details measured one after another as the run goes on (the
    ''' next one EXECUTING_). TdCalc/CosPhiCalc as ucTANDeltaAuto.RecalculateCompensationResults.
    ''' </summary>
    Private Function TanDelta(ByRef t As struct_TANDELTAAUTO, ByVal db As MDDatabase.structDatabase, ByVal fraction As Double) As Boolean
        If t.Tests Is Nothing Then Return False
        Dim total As Integer = t.Tests.Sum(Function(x) If(x.TestDetails Is Nothing, 0, x.TestDetails.Length))
        If total = 0 Then Return False
        Dim measured As Integer = CInt(Math.Ceiling(fraction * total))
        Dim n As Integer = 0
        For i As Integer = 0 To t.Tests.Length - 1
            Dim c, df As Double
            If t.Tests(i).TestDetails Is Nothing OrElse t.Tests(i).TestDetails.Length = 0 Then Continue For
            If Not TDObject(db, t, t.Tests(i), c, df) Then Return False
            For j As Integer = 0 To t.Tests(i).TestDetails.Length - 1
                With t.Tests(i).TestDetails(j)
                    If n < measured AndAlso .Voltage > 0 AndAlso .Frequency > 0 Then
                        Dim w As Double = 2 * Math.PI * .Frequency
                        .Vout = .Voltage
                        .Cp = c
                        .Rp = 1 / (w * c * df)
                        .Td = df
                        .CosPhi = df / Math.Sqrt(1 + df * df)
                        .phi = Math.Atan(1 / df) * 180 / Math.PI
                        .Iout = .Vout * w * c * Math.Sqrt(1 + df * df)
                        .Z = .Vout / .Iout
                        .Qf = 1 / df
                        .Loss = .Vout * .Vout / .Rp
                        .Loss10kV = .Loss * (10000 / .Vout) ^ 2
                        .Iout10kV = .Iout * 10000 / .Vout
                        .Rs = df / (w * c * (1 + df * df))
                        .Qtest = .Vout * .Vout * w * c
                        .Stest = .Vout * .Iout
                        .ITotal = .Iout
                        If t.Tests(i).UseCompensation Then
                            .TdCalc = Math.Tan((Math.PI / 2) - Math.Acos(.CosPhi * t.Tests(i).k))
                            .CosPhiCalc = .CosPhi * t.Tests(i).k
                        Else
                            .TdCalc = .Td
                            .CosPhiCalc = .CosPhi
                        End If
                        .Evaluation.execution = EXECUTION_.EXECUTED_
                    ElseIf n = measured Then
                        .Evaluation.execution = EXECUTION_.EXECUTING_
                    End If
                End With
                n += 1
            Next
            t.Tests(i).Evaluation.execution = If(t.Tests(i).TestDetails.All(Function(d) d.Evaluation.execution = EXECUTION_.EXECUTED_), EXECUTION_.EXECUTED_, EXECUTION_.EXECUTING_)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Manual measure: the output is set to OutputValue at its frequency; the first input reads it,
    ''' the second reads it through the object's ratio (CT: tap 1 primary over the rated secondary
    ''' current, VT: primary over secondary voltage, else 1), both in phase. One row a run, added
    ''' to the test's measures with the settings it ran with; the panel works out Calc1/Calc2.
    ''' </summary>
    Private Function ManualMeasure(ByRef t As struct_MANMEASURE, ByVal db As MDDatabase.structDatabase, ByVal module_ As MODULE_ID, ByVal fraction As Double) As Boolean
        If t.TestSettings.OutputValue <= 0 Then Return False
        Dim ratio As Double = 1
        If module_ = MODULE_ID.CT_MANUAL_MEASURE Then
            Dim h As struct_CT_HEADER = CTHeader(db)
            If h.Taps IsNot Nothing AndAlso h.Taps.Length > 0 AndAlso h.SecondaryCurrent > 0 AndAlso h.Taps(0).PrimaryCurrent > 0 Then ratio = h.Taps(0).PrimaryCurrent / h.SecondaryCurrent
        ElseIf module_ = MODULE_ID.VT_MANUAL_MEASURE Then
            Dim h As struct_VT_HEADER = VTHeader(db)
            If h.PrimaryVoltage > 0 AndAlso h.SecondaryVoltage > 0 Then ratio = Winding(h.PrimaryVoltage, h.VPrimType) / Winding(h.SecondaryVoltage, h.VSecType)
        End If

        ' the row of this run is the one past those the program sent (the test is EXECUTING_ from then on)
        If t.Evaluation.execution <> EXECUTION_.EXECUTING_ OrElse t.Measures Is Nothing Then
            Dim rows As Integer = If(t.Measures Is Nothing, 0, t.Measures.Length)
            ReDim Preserve t.Measures(rows)
            t.Measures(rows).Number = rows + 1
        End If
        With t.Measures(t.Measures.Length - 1)
            .TestSettings = t.TestSettings
            .Meas1.value = t.TestSettings.OutputValue * fraction
            .Meas1.phase = 0
            .Meas2.value = .Meas1.value / ratio
            .Meas2.phase = 0
        End With
        Return True
    End Function

End Module
