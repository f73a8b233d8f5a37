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
                Dim nominal As Double = 0
                If db.GG_Header IsNot Nothing AndAlso db.GG_Header.Length > 0 Then nominal = db.GG_Header(0).NomResistance
                If Not EarthResistance(db.GG_EarthResistance(0), nominal, fraction) Then Return False
                db.GG_EarthResistance(0).Evaluation.execution = executed
            Case Else
                Return False
        End Select
        Return True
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

End Module
