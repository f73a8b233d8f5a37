' Stand-in for the test instrument, a device that is not rebuilt: what it measures in the
' power-transformer tests not handled in Measures.vb. The transformer is taken to be as its
' header says (winding resistances, nominal voltages, vector group, tap voltages).

Imports System.IO.Compression

Partial Public Module Measures

    ''' <summary>
    ''' The winding's time constant L/R the DC current rises with, in seconds; the measure is
    ''' taken once the current has settled to 0.1 % (ln 1000 time constants).
    ''' </summary>
    Private Const WINDING_TAU As Double = 0.1
    Private Const WAVE_SAMPLES As Integer = 400

    ''' <summary>
    ''' The core's magnetizing current at a winding's own voltage, per unit of its rated current,
    ''' and the angle it lags the voltage by (degrees).
    ''' </summary>
    Private Const NOLOAD_PU As Double = 0.005
    Private Const NOLOAD_ANGLE As Double = 80

    ''' <summary>
    ''' As Measure, for the power-transformer tests; False for a test it does not simulate.
    ''' </summary>
    Private Function MeasurePT(ByVal module_ As MODULE_ID, ByRef db As MDDatabase.structDatabase, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        If db.PT_Header Is Nothing OrElse db.PT_Header.Length = 0 Then Return False
        Dim h As struct_PT_HEADER = db.PT_Header(0)
        Select Case module_
            Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                If db.PT_WindingAuto Is Nothing OrElse db.PT_WindingAuto.Length = 0 Then Return False
                Return PTWindingAuto(db.PT_WindingAuto(0), h, fraction, executed)
            Case MODULE_ID.PT_WINDING_RESISTANCE
                If db.PT_Winding Is Nothing OrElse db.PT_Winding.Length = 0 OrElse Not PTWinding(db.PT_Winding(0), h, fraction) Then Return False
                db.PT_Winding(0).Evaluation.execution = executed
                Return True
            Case MODULE_ID.PT_RATIO
                If db.PT_RatioTap Is Nothing OrElse db.PT_RatioTap.Length = 0 Then Return False
                Return PTRatio(db.PT_RatioTap(0), h, fraction, executed)
            Case MODULE_ID.PT_MAGNETICUNBALANCE
                If db.PT_MagneticUnbalance Is Nothing OrElse db.PT_MagneticUnbalance.Length = 0 Then Return False
                Return PTMagneticUnbalance(db.PT_MagneticUnbalance(0), fraction, executed)
            Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                If db.PT_ShortZ Is Nothing OrElse db.PT_ShortZ.Length = 0 Then Return False
                Return PTShortZ(db.PT_ShortZ(0), h, fraction, executed)
            Case MODULE_ID.PT_NO_LOAD_CURRENT
                If db.PT_NoLoadI Is Nothing OrElse db.PT_NoLoadI.Length = 0 Then Return False
                Return PTNoLoad(db.PT_NoLoadI(0), h, fraction, executed)
            Case MODULE_ID.PT_VECTORGROUP
                If db.PT_VectorGroup Is Nothing OrElse db.PT_VectorGroup.Length = 0 OrElse Not PTVectorGroup(db.PT_VectorGroup(0), h, fraction) Then Return False
                db.PT_VectorGroup(0).Evaluation.execution = executed
                db.PT_VectorGroup(0).Evaluation2.execution = executed
                Return True
            Case MODULE_ID.PT_DEMAGNETIZER
                If db.PT_Demagnetizer Is Nothing OrElse db.PT_Demagnetizer.Length = 0 OrElse Not PTDemagnetizer(db.PT_Demagnetizer(0), h, fraction) Then Return False
                db.PT_Demagnetizer(0).Evaluation.execution = executed
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The DC resistance of one winding of a side between the terminals a measure connects: the
    ''' header's winding resistance (a tap's own when the tap changer on that side gives one),
    ''' twice that between two star phases, 2/3 of it across a delta.
    ''' </summary>
    Private Function PTResistance(ByVal h As struct_PT_HEADER, ByVal side As PT_WINDING_SIDE, ByVal tap As Integer, ByVal phase As PT_PHASE_) As Double
        Dim r As Double
        Dim delta As Boolean
        Select Case side
            Case PT_WINDING_SIDE.HV_ : r = h.RWindHV : delta = h.PtConfiguration.VectorGroup.Primary = Combos.GROUP_PRIMARY_.D_
            Case PT_WINDING_SIDE.LV_ : r = h.RWindLV : delta = h.PtConfiguration.VectorGroup.Secondary = Combos.GROUP_SECONDARY_.d_
            Case Else : r = h.RWindT : delta = h.PtConfiguration.VectorGroup.Tertiary = Combos.GROUP_TERTIARY_.d_
        End Select
        For Each changer In {New With {.On = h.OLTCpresent, .Side = h.OLTCside, .Taps = h.OLTCtaps},
                             New With {.On = h.DETCpresent, .Side = h.DETCside, .Taps = h.DETCtaps}}
            If changer.On AndAlso changer.Side = side AndAlso changer.Taps IsNot Nothing Then
                For Each t In changer.Taps
                    If t.Number = tap AndAlso t.RWindPresent AndAlso t.RWind > 0 Then r = t.RWind
                Next
            End If
        Next
        If delta Then Return r * 2 / 3
        If phase >= PT_PHASE_.PHASE_AB Then Return 2 * r
        Return r
    End Function

    ''' <summary>
    ''' A resistance brought to the reference temperature, as General.CorrectResultsWithTemperature
    ''' does it (1 + alpha (tref - tmeas), alpha per degree Celsius).
    ''' </summary>
    Private Function Compensated(ByVal r As Double, ByVal material As PT_MATERIAL_, ByVal tmeas As Double, ByVal tref As Double, ByVal unit As TEMP_TYPE) As Double
        If unit = TEMP_TYPE.FAHRENHEIT_ Then
            tmeas = (tmeas - 32) * 5 / 9
            tref = (tref - 32) * 5 / 9
        End If
        Return r * (1.0 + If(material = PT_MATERIAL_.CU_, 0.00393, 0.004) * (tref - tmeas))
    End Function

    ''' <summary>
    ''' Samples (Int32, micro-units) as the device sends a wave: a zip archive with one entry.
    ''' </summary>
    Private Function ZippedWave(ByVal samples() As Integer) As Byte()
        Dim raw(samples.Length * 4 - 1) As Byte
        Buffer.BlockCopy(samples, 0, raw, 0, raw.Length)
        Using stream As New MemoryStream
            Using archive As New ZipArchive(stream, ZipArchiveMode.Create, True)
                Using entry = archive.CreateEntry("wave").Open()
                    entry.Write(raw, 0, raw.Length)
                End Using
            End Using
            Return stream.ToArray
        End Using
    End Function

    ''' <summary>
    ''' Automatic winding resistance: each measure of the test (its phases) gets TestI from a DC
    ''' source at constant voltage R·I through the winding, the current rising with WINDING_TAU;
    ''' the waves cover twice the settling time, with a tap change halfway when the tap changer is driven. Results as ucPTWindingAuto computes them (Rcomp,
    ''' ErrorR = Rcomp - Rnom); ripple and slope from the last tenth of the waves. With the tap
    ''' changer driven (STCS) the measures carry the direction of the tap run.
    ''' </summary>
    Private Function PTWindingAuto(ByRef t As struct_PT_WINDINGAUTO, ByVal h As struct_PT_HEADER, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        If t.Measures Is Nothing OrElse t.TestI <= 0 Then Return False
        Dim settle As Double = WINDING_TAU * Math.Log(1000)
        For i As Integer = 0 To t.Measures.Length - 1
            Dim r As Double = PTResistance(h, t.WindingSide, t.Tap, t.Measures(i).Phase)
            If r <= 0 Then Return False
            With t.Measures(i)
                .Itest = t.TestI
                .IDC = t.TestI * fraction
                .VDC = .IDC * r
                .Rmeas = .VDC / .IDC
                .Rcomp = If(t.TempCompensation, Compensated(.Rmeas, t.Material, t.TempAmbientTemp, t.TempReferenceTemp, t.TempType), .Rmeas)
                .ErrorR = .Rcomp - .Rnom
                If .Rnom > 0 Then .Dev100 = 100 * .ErrorR / .Rnom
                .Time = settle * fraction
                ' measures go in pairs a phase: with the tap changer driven (STCS) the first runs
                ' the taps up, the second down when both directions are asked for
                If t.TapChanger.STCS Then
                    .TestDir = If(i Mod 2 = 0, PTWINDING_DIRECTION_.UP_, If(t.TapChanger.BothDirections, PTWINDING_DIRECTION_.DOWN_, PTWINDING_DIRECTION_.NONEDOWN_))
                Else
                    .TestDir = If(i Mod 2 = 0, PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_)
                End If

                ' a tap change (the header's switch time, ms) once the current has settled: the
                ' current sags while the diverter passes its transition resistors
                Dim switching As Double = If(t.TapChanger.STCS, h.OLTCSwitchTime / 1000, 0)
                Dim v(WAVE_SAMPLES - 1), c(WAVE_SAMPLES - 1) As Integer
                For n As Integer = 0 To WAVE_SAMPLES - 1
                    Dim time As Double = 2 * settle * n / WAVE_SAMPLES
                    Dim sag As Double = If(time >= settle AndAlso time < settle + switching, 0.5 * Math.Sin(Math.PI * (time - settle) / switching), 0)
                    c(n) = CInt(.IDC * (1 - Math.Exp(-time / WINDING_TAU)) * (1 - sag) * 1000000.0)
                    v(n) = CInt(.VDC * 1000000.0)
                Next
                Dim tail As Integer = WAVE_SAMPLES \ 10
                Dim a As Integer = WAVE_SAMPLES - tail, z As Integer = WAVE_SAMPLES - 1
                .Ripple = 100 * (c.Skip(a).Max - c.Skip(a).Min) / c(z)
                ' the resistance's change over the tail (V/I), in % a second
                .Slope = 100 * (v(a) / c(a) - v(z) / c(z)) / (v(z) / c(z)) / (2 * settle * (z - a) / WAVE_SAMPLES)
                .WaveDivisor = 2
                .WaveCurrentValues = ZippedWave(c)
                .WaveVoltageValues = ZippedWave(v)
                .ResultValidity.Resistance.Validity = VALIDITY_.VALID_
                .Evaluate.execution = executed
            End With
        Next
        Return True
    End Function

    ''' <summary>
    ''' Winding resistance by hand (one winding, no side in the test): the header's HV winding
    ''' (a tap's own resistance on a tap changer there), else the test's nominal resistance;
    ''' TestI through it. The compensated value as General.CorrectResultsWithTemperature gives it.
    ''' </summary>
    Private Function PTWinding(ByRef t As struct_CT_WINDING, ByVal h As struct_PT_HEADER, ByVal fraction As Double) As Boolean
        Dim r As Double = PTResistance(h, PT_WINDING_SIDE.HV_, t.Tap, PT_PHASE_.PHASE_A)
        If r <= 0 Then r = t.NomResistance
        If r <= 0 OrElse t.TestI <= 0 Then Return False
        t.MeasCurrentDC = t.TestI * fraction
        t.MeasVoltageDC = t.MeasCurrentDC * r
        t.ResMeasuredRes = t.MeasVoltageDC / t.MeasCurrentDC
        t.ResCompensatedRes = If(t.TempCompensation, Compensated(t.ResMeasuredRes, t.Material, t.TempAmbientTemp, t.TempReferenceTemp, t.TempType), t.ResMeasuredRes)
        t.ResTime = WINDING_TAU * Math.Log(1000) * fraction
        t.ResultValidity.Resistance.Validity = VALIDITY_.VALID_
        Return True
    End Function

    ''' <summary>
    ''' The voltage across one phase winding of a side at a tap: the tap changer's tap voltage on
    ''' that side, else the header's nominal voltage; over root 3 for a three-phase star or
    ''' zigzag winding, all of it across a delta.
    ''' </summary>
    Private Function PTVoltage(ByVal h As struct_PT_HEADER, ByVal side As PT_WINDING_SIDE, ByVal tap As Integer) As Double
        Dim v As Double = If(side = PT_WINDING_SIDE.HV_, h.PtConfiguration.PrimaryVoltage, If(side = PT_WINDING_SIDE.LV_, h.PtConfiguration.SecondaryVoltage, h.PtConfiguration.TertiaryVoltage))
        For Each changer In {New With {.On = h.OLTCpresent, .Side = h.OLTCside, .Taps = h.OLTCtaps},
                             New With {.On = h.DETCpresent, .Side = h.DETCside, .Taps = h.DETCtaps}}
            If changer.On AndAlso changer.Side = side AndAlso changer.Taps IsNot Nothing Then
                For Each t In changer.Taps
                    If t.Number = tap AndAlso t.Voltage > 0 Then v = t.Voltage
                Next
            End If
        Next
        Dim delta As Boolean = If(side = PT_WINDING_SIDE.HV_, h.PtConfiguration.VectorGroup.Primary = Combos.GROUP_PRIMARY_.D_,
                                  If(side = PT_WINDING_SIDE.LV_, h.PtConfiguration.VectorGroup.Secondary = Combos.GROUP_SECONDARY_.d_, h.PtConfiguration.VectorGroup.Tertiary = Combos.GROUP_TERTIARY_.d_))
        If h.PtConfiguration.PTPhase = PT_PHASES.THREE_ AndAlso Not delta Then Return v / Math.Sqrt(3)
        Return v
    End Function

    ''' <summary>
    ''' Ratio per tap: TestV on each HV phase winding, the other side's winding answers through
    ''' the turns ratio of the taps tested, in phase. Results as ucPTRatioTap shows them
    ''' (Ratio = VPrim / VSec, Err100 against the test's nominal ratio).
    ''' </summary>
    Private Function PTRatio(ByRef t As struct_PT_RATIO, ByVal h As struct_PT_HEADER, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        Dim primary As Double = PTVoltage(h, PT_WINDING_SIDE.HV_, t.TapPrimary)
        Dim other As Double = If(t.RatioType = PT_RATIOTYPE.HV_T_, PTVoltage(h, PT_WINDING_SIDE.T_, t.TapTertiary), PTVoltage(h, PT_WINDING_SIDE.LV_, t.TapSecondary))
        If t.Measures Is Nothing OrElse primary <= 0 OrElse other <= 0 OrElse t.TestV <= 0 Then Return False
        For i As Integer = 0 To t.Measures.Length - 1
            With t.Measures(i)
                .VPrim = t.TestV * fraction
                .VSec = .VPrim * other / primary
                .FiVSec = 0
                .Ratio = .VPrim / .VSec
                If t.NomRatio > 0 Then .Err100 = 100 * (.Ratio - t.NomRatio) / t.NomRatio
                .ResultValidity.Ratio.Validity = VALIDITY_.VALID_
                .ResultValidity.Polarity.Validity = VALIDITY_.VALID_
                .Evaluation.execution = executed
            End With
        Next
        Return True
    End Function

    ''' <summary>
    ''' Vector group: TestV between HV terminals R-S, the other side's R-S answers at the
    ''' header's line voltage ratio, turned by the header's clock number (30 degrees an hour);
    ''' the second measure (R-T) lies 60 degrees further. The connection and the clock number
    ''' are read back from what was measured.
    ''' </summary>
    Private Function PTVectorGroup(ByRef t As struct_PT_VECTORGROUP, ByVal h As struct_PT_HEADER, ByVal fraction As Double) As Boolean
        Dim tertiary As Boolean = t.VectorGroupType = PTVECTORGROUP_WINDING.HV_T_
        Dim other As Double = If(tertiary, h.PtConfiguration.TertiaryVoltage, h.PtConfiguration.SecondaryVoltage)
        If h.PtConfiguration.PrimaryVoltage <= 0 OrElse other <= 0 OrElse t.TestV <= 0 Then Return False
        Dim g = h.PtConfiguration.VectorGroup
        Dim clock As Integer = If(tertiary, g.NumberTertiary, g.NumberSecondary)
        Dim ratio As Double = h.PtConfiguration.PrimaryVoltage / other

        t.MeasGenVRS1 = t.TestV * fraction
        t.MeasMeasVRS1 = t.MeasGenVRS1 / ratio
        t.MeasMeasVRS1Fi = (clock * 30) Mod 360
        t.MeasGenVRS2 = t.TestV * fraction
        t.MeasMeasVRT2 = t.MeasGenVRS2 / ratio
        t.MeasMeasVRT2Fi = (clock * 30 + 60) Mod 360
        t.ResKa = t.MeasGenVRS1 / t.MeasMeasVRS1
        t.ResKb = t.MeasGenVRS2 / t.MeasMeasVRT2
        t.ResPhaseDisplacement = CInt(Math.Round(t.MeasMeasVRS1Fi / 30)) Mod 12
        t.ResConnection = g.Primary.ToString.TrimEnd("_"c) & If(tertiary, g.Tertiary.ToString, g.Secondary.ToString).TrimEnd("_"c) & t.ResPhaseDisplacement
        Return True
    End Function

    ''' <summary>
    ''' Demagnetizer: TestI through the chosen winding (its header resistance), reversed and
    ''' brought down step by step to zero; the samples of the reversals go back as the set of
    ''' that winding and phase, with its flag (both at 3 · winding + phase: HV A-C, LV A-C, T A-C).
    ''' </summary>
    Private Function PTDemagnetizer(ByRef t As struct_PT_DEMAGNETIZER, ByVal h As struct_PT_HEADER, ByVal fraction As Double) As Boolean
        Dim r As Double = PTResistance(h, t.TestWinding, 0, t.TestPhase)
        If r <= 0 OrElse t.TestI <= 0 Then Return False
        Dim steps As Integer = CInt(Math.Ceiling(10 * fraction))
        Dim current(steps - 1), voltage(steps - 1), time(steps - 1) As Double
        For n As Integer = 0 To steps - 1
            current(n) = t.TestI * (1 - n / 10) * If(n Mod 2 = 0, 1, -1)
            voltage(n) = current(n) * r
            time(n) = (n + 1) * WINDING_TAU * Math.Log(1000)
        Next
        t.MeasCurrentDC = Math.Abs(current(steps - 1))
        t.MeasVoltageDC = Math.Abs(voltage(steps - 1))
        t.ResMeasuredRes = t.MeasVoltageDC / t.MeasCurrentDC
        t.ResTime = time(steps - 1)
        Dim index As Integer = CInt(t.TestWinding) * 3 + Math.Min(CInt(t.TestPhase), 2)
        If t.DemagnetizeSamples Is Nothing OrElse t.DemagnetizeSamples.Length < 9 Then ReDim Preserve t.DemagnetizeSamples(8)
        t.DemagnetizeSamples(index) = New structResistances With {.CurrentMeas = current, .VoltageMeas = voltage, .TimeOfMeas = time, .Count = steps}
        If t.ResTestExecuted Is Nothing OrElse t.ResTestExecuted.Length < 9 Then ReDim Preserve t.ResTestExecuted(8)
        If fraction >= 1 Then t.ResTestExecuted(index) = True
        Return True
    End Function

    ''' <summary>
    ''' No-load current: each measure's voltage (Vout, else TestVoltage) on a phase winding of the
    ''' side and tap tested; the magnetizing current is NOLOAD_PU of the winding's rated current
    ''' (the header's power over its phase windings) at the winding's voltage, in proportion to
    ''' the voltage, lagging by NOLOAD_ANGLE. Results as ucPTNoLoadI works them out
    ''' (UpdateMeasuresWithVReference).
    ''' </summary>
    Private Function PTNoLoad(ByRef t As struct_PT_NOLOADI, ByVal h As struct_PT_HEADER, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        Dim winding As Double = PTVoltage(h, t.WindingSide, t.Tap)
        Dim phases As Integer = If(h.PtConfiguration.PTPhase = PT_PHASES.THREE_, 3, 1)
        If t.Measures Is Nothing OrElse winding <= 0 OrElse h.PtConfiguration.NominalPower <= 0 Then Return False
        Dim rated As Double = h.PtConfiguration.NominalPower / phases / winding
        For i As Integer = 0 To t.Measures.Length - 1
            With t.Measures(i)
                Dim v As Double = If(.Vout > 0, .Vout, t.TestVoltage)
                If v <= 0 Then Return False
                .VoutMis = v * fraction
                .IoutMis = rated * NOLOAD_PU * .VoutMis / winding
                .FiIout = NOLOAD_ANGLE
                .Frequency = t.TestFrequency
                Dim cos As Double = Math.Cos(.FiIout * Math.PI / 180)
                .IoutAtVRef = .IoutMis * t.ReferenceV / .VoutMis
                .WattLoss = .IoutMis * .VoutMis * cos
                .WattLossAtVRef = .IoutAtVRef * t.ReferenceV * cos
                .Reactance = .VoutMis / .IoutMis * Math.Sin(.FiIout * Math.PI / 180)
                .evaluation.execution = executed
            End With
        Next
        Return True
    End Function

    ''' <summary>
    ''' Short-circuit impedance: the energized side (HV for HV-LV and HV-T, LV otherwise) at the
    ''' tested tap's voltage V; the header's per-cent impedance gives the star impedance
    ''' Zpu/100 · V²/S, its load loss (W) the resistance P · V²/S². A per-phase measure sees it
    ''' at Zpu1ph, a three-phase one between two lines twice it at Zpu3ph; the reactance follows
    ''' the measure's frequency. TestVoltage drives it, held to MaxCurrent. Results as
    ''' ucPTShortZ works them out (CalcResults), and the per-cent rows (CalcMeasures), one a
    ''' connection measured at the nominal frequency: Zk% = 100 · Zk · S/V² (half that between
    ''' two lines), Xk% = √(Zk%² - (100 · loss/S)²), against the header's Zpu and the reactance
    ''' its load loss leaves.
    ''' </summary>
    Private Function PTShortZ(ByRef t As struct_PT_SHORTZ, ByVal h As struct_PT_HEADER, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        Dim hv As Boolean = t.ShortZType = PTSHORTZ_TYPE.HV_LV_ OrElse t.ShortZType = PTSHORTZ_TYPE.HV_T_
        Dim side As PT_WINDING_SIDE = If(hv, PT_WINDING_SIDE.HV_, PT_WINDING_SIDE.LV_)
        Dim v As Double = PTVoltage(h, side, If(hv, t.TapPrimary, t.TapSecondary))
        If h.PtConfiguration.PTPhase = PT_PHASES.THREE_ AndAlso Not (If(hv, h.PtConfiguration.VectorGroup.Primary = Combos.GROUP_PRIMARY_.D_, h.PtConfiguration.VectorGroup.Secondary = Combos.GROUP_SECONDARY_.d_)) Then v *= Math.Sqrt(3)
        Dim s As Double = h.PtConfiguration.NominalPower
        If t.Measures Is Nothing OrElse v <= 0 OrElse s <= 0 OrElse t.TestVoltage <= 0 Then Return False
        For i As Integer = 0 To t.Measures.Length - 1
            With t.Measures(i)
                Dim three As Boolean = .meastype >= PTSHORTZ_MEASTYPE.THREEPHASE_A_
                Dim lines As Double = If(three, 2, 1)
                Dim z As Double = lines * If(three, h.Zpu3ph, h.Zpu1ph) / 100 * v * v / s
                Dim r As Double = lines * If(three, h.WLoss3ph, h.WLoss1ph) * v * v / (s * s)
                If z <= r Then Return False
                Dim x As Double = Math.Sqrt(z * z - r * r)
                If .frequency > 0 AndAlso t.NominalFrequency > 0 Then x *= .frequency / t.NominalFrequency
                z = Math.Sqrt(r * r + x * x)
                .currentmeas = Math.Min(t.TestVoltage / z, If(t.MaxCurrent > 0, t.MaxCurrent, Double.MaxValue)) * fraction
                .voltagemeas = .currentmeas * z
                .FiVac = Math.Atan2(x, r) * 180 / Math.PI
                .ZkMeas = .voltagemeas / .currentmeas
                .RkMeas = .ZkMeas * Math.Cos(.FiVac * Math.PI / 180)
                .Rkcalc = .RkMeas * If(t.Compensate, t.k, 1)
                .Xk = .ZkMeas * Math.Sin(.FiVac * Math.PI / 180)
                .Zkcalc = Math.Sqrt(.Rkcalc ^ 2 + .Xk ^ 2)
                .WattLoss = .RkMeas * .currentmeas ^ 2
                If .frequency > 0 Then .Lk = .Xk / (2 * Math.PI * .frequency)
                .evaluation.execution = executed
            End With
        Next
        Dim rows As New Dictionary(Of PTSHORTZ_MEASTYPE, struct_shortzcalcmeasures)
        For Each m In t.Measures
            If m.evaluation.execution <> EXECUTION_.EXECUTED_ OrElse m.frequency <> t.NominalFrequency Then Continue For
            Dim three As Boolean = m.meastype >= PTSHORTZ_MEASTYPE.THREEPHASE_A_
            Dim row As New struct_shortzcalcmeasures With {.number = 1, .meastype = m.meastype, .ZkNom100 = If(three, h.Zpu3ph, h.Zpu1ph), .Zk100 = 100 * m.Zkcalc * s / (v * v) / If(three, 2, 1)}
            row.Xk100 = Math.Sqrt(row.Zk100 ^ 2 - (100 * m.WattLoss / s) ^ 2)
            row.XkNom100 = Math.Sqrt(row.ZkNom100 ^ 2 - (100 * If(three, h.WLoss3ph, h.WLoss1ph) / s) ^ 2)
            row.DevZk100 = 100 * (row.Zk100 - row.ZkNom100) / row.ZkNom100
            row.DevXk100 = 100 * (row.Xk100 - row.XkNom100) / row.XkNom100
            row.evaluation.execution = EXECUTION_.EXECUTED_
            rows(m.meastype) = row
        Next
        t.CalcMeasures = rows.Values.ToArray
        Return True
    End Function

    ''' <summary>
    ''' The share of an energized limb's flux that passes another limb of a three-limb core, by
    ''' the reluctance of the paths (one limb pitch to a neighbour, two to the far outer limb):
    ''' 2/3 and 1/3 from an outer limb, 1/2 each way from the middle one.
    ''' </summary>
    Private Function FluxShare(ByVal energized As Integer, ByVal other As Integer) As Double
        If energized = 1 Then Return 0.5
        Return If(Math.Abs(energized - other) = 1, 2 / 3, 1 / 3)
    End Function

    ''' <summary>
    ''' Magnetic unbalance: each measure energizes the tested phase (TestType: A, B, C) at its
    ''' voltage and reads what the next phase picks up, then the other way round; each pick-up in
    ''' per cent of the voltage applied, the unbalance their difference, also in per cent of the
    ''' larger one.
    ''' </summary>
    Private Function PTMagneticUnbalance(ByRef t As struct_PT_MAGNETICUNBALANCE, ByVal fraction As Double, ByVal executed As EXECUTION_) As Boolean
        If t.Measures Is Nothing OrElse t.Measures.Length = 0 Then Return False
        Dim a As Integer = Math.Min(CInt(t.TestType), 2)
        Dim b As Integer = (a + 1) Mod 3
        For i As Integer = 0 To t.Measures.Length - 1
            With t.Measures(i)
                Dim v As Double = If(.testvoltage > 0, .testvoltage, t.TestV)
                If v <= 0 Then Return False
                .measvtest1 = v * fraction
                .measv1 = .measvtest1 * FluxShare(a, b)
                .measvtest2 = v * fraction
                .measv2 = .measvtest2 * FluxShare(b, a)
                .measv1unbalance = 100 * .measv1 / .measvtest1
                .measv2unbalance = 100 * .measv2 / .measvtest2
                .unbalance = Math.Abs(.measv1unbalance - .measv2unbalance)
                .unbalance100 = 100 * .unbalance / Math.Max(.measv1unbalance, .measv2unbalance)
                .execution1.execution = executed
                .execution2.execution = executed
                .evaluation.execution = executed
            End With
        Next
        Return True
    End Function

End Module
