' Event handlers of a winding test control recalculate results when the reference temperature or
' the nominal resistance is confirmed, and they rebuild the Down and Up tap-changer graphs when
' their source combo changes. A graph is built in two steps. InitializeOLTCGraph creates a fresh
' OxyPlot model with axes. LoadOLCTGraph then adds one line series per measure, and it reads axis
' titles from that model, so it must run second. Each series comes from GetDataPoints, which
' decompresses the stored voltage and current waveforms, scales them, runs a sliding
' Hanning-windowed single-bin DFT and returns either current or impedance against sample time. The
' code shares m_DummyData (measures and test range), m_IsLoaded (skips handlers during loading),
' m_DSPMeasures (DFT work buffers) and gcNomProc (procedure-name stack used by the error handler).
Option Compare Text

Imports STSPrint
Imports STSPrint.Utilities
Imports STSPrint.Descriptions
Imports STSPrint.CommonEnums
Imports STSPrint.structures
Imports STSPrint.MDDatabase
Imports STSPrint.MDMessages
Imports System.IO

Imports OxyPlot
Imports OxyPlot.Series
Imports OxyPlot.Axes
Imports OxyPlot.Annotations
Imports System.Math
Imports System.Buffer

Partial Public Class ucPTWindingAuto
    Inherits System.Windows.Forms.UserControl


    Private Sub txtTempReferenceTemp_Validated(sender As Object, e As EventArgs) Handles txtTempReferenceTemp.Validated
        ' From manual input or loading of preferences

        If m_IsLoaded = False Then
            ' Validated also fires while preferences are loaded, so nothing is recalculated until
            ' the control reports itself loaded.
            Exit Sub
        End If

        RecalculateResults()

    End Sub

    Private Sub txtNomResistance_Validated(sender As Object, e As EventArgs) Handles txtNomResistance.Validated
        ' From manual input or loading of preferences

        If m_IsLoaded = False Then
            Exit Sub
        End If

        ' Saving first copies the edited text into m_DummyData.NomResistance, which the next call
        ' reads.
        SaveControlValues()

        ' Reset manually inserted Rnominal 
        ResetMeasuresRNominal(m_DummyData, m_DummyData.NomResistance)

        ' Refreshes the controls so the new nominal values of the reset measures appear at once.
        UpdateUI(m_DummyData)
    End Sub

    Private Sub ResetMeasuresRNominal(ByRef Item As STSPrint.structures.struct_PT_WINDINGAUTO, NomResistance As Double)

        ' Only measures that are not executed or whose result is undetermined take the new nominal
        ' value. Measures with a result keep the Rnom they were evaluated with.
        For n = 0 To m_DummyData.Measures.GetUpperBound(0)

            Dim phase = m_DummyData.Measures(n).Phase

            If m_DummyData.Measures(n).Evaluate.execution = EXECUTION_.NOT_EXECUTED_ Or m_DummyData.Measures(n).Evaluate.execution = EXECUTION_.UNDETERMINED_ Then
                m_DummyData.Measures(n).Rnom = NomResistance
            End If

        Next

    End Sub

    Private Sub tbcMeasures_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcMeasures.SelectedIndexChanged

        ' Tab 2 holds the Down graph and tab 3 the Up graph. Giving the plot focus lets it receive
        ' mouse-wheel and keyboard zoom right away.
        Select Case tbcMeasures.SelectedIndex
            Case 2
                plotDown.Focus()
            Case 3
                plotUp.Focus()
        End Select

    End Sub

    Private Sub cmbPlotDownSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlotDownSource.SelectedIndexChanged

        If m_IsLoaded = False Then
            Exit Sub
        End If

        ' A source change also changes the Y-axis title, so the model is rebuilt before the series
        ' are loaded again.
        InitializeOLTCGraph(OLTCGraphTypes.Down)
        LoadOLCTGraph(OLTCGraphTypes.Down)

        plotDown.Focus()

    End Sub

    Private Sub cmbPlotUpSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlotUpSource.SelectedIndexChanged

        If m_IsLoaded = False Then
            Exit Sub
        End If

        InitializeOLTCGraph(OLTCGraphTypes.Up)
        LoadOLCTGraph(OLTCGraphTypes.Up)

        plotUp.Focus()

    End Sub

    Private Sub InitializeOLTCGraph(graphType As OLTCGraphTypes)

        gcNomProc.Add("ucPTWindingAuto:InitializeOLTCGraph")

        ' Any runtime error jumps to Err_Renamed, where GestError decides the outcome. Result 1
        ' retries the failing statement, 2 continues after it, and 0 falls through to the exit,
        ' which pops this name from gcNomProc.
        On Error GoTo Err_Renamed

        Dim cmbZoom As ComboBox = Nothing
        Dim pltView As OxyPlot.WindowsForms.Plot = Nothing

        If graphType = OLTCGraphTypes.Down Then
            pltView = plotDown
            cmbZoom = cmbPlotDownZoomType
        Else
            pltView = plotUp
            cmbZoom = cmbPlotUpZoomType
        End If


        Dim xAxis As LinearAxis
        Dim xIsZoom As Boolean = True
        Dim yAxis As LinearAxis
        Dim yIsZoom As Boolean = True

        ' Zoom combo index 0 lets only the X axis zoom and index 1 lets only the Y axis zoom. Any
        ' other index leaves both axes zoomable.
        Select Case cmbZoom.SelectedIndex
            Case 0
                xIsZoom = True
                yIsZoom = False
            Case 1
                xIsZoom = False
                yIsZoom = True
        End Select

        With pltView

            ' A new model is assigned on every call, which discards the previous axes and series.
            .Model = New PlotModel With {.PlotType = PlotType.XY, .Background = OxyColor.FromRgb(255, 255, 255), .TextColor = OxyColor.FromRgb(0, 0, 0)}

            xAxis = New LinearAxis With {.Title = ReportMessages(912), .Position = OxyPlot.Axes.AxisPosition.Bottom, .FontSize = 12, .TitleFontWeight = 700, .MajorGridlineStyle = OxyPlot.LineStyle.Solid, .MinorGridlineStyle = OxyPlot.LineStyle.Solid, .IsZoomEnabled = xIsZoom}
            .Model.Axes.Add(xAxis)


            yAxis = New LinearAxis With {.Position = OxyPlot.Axes.AxisPosition.Left, .FontSize = 12, .TitleFontWeight = 700, .MajorGridlineStyle = OxyPlot.LineStyle.Solid, .MinorGridlineStyle = OxyPlot.LineStyle.Solid, .StringFormat = "0.0##E0", .IsZoomEnabled = yIsZoom}
            ' Source index 0 plots current, so that axis gets the current title. Any other index
            ' plots impedance.
            If graphType = OLTCGraphTypes.Down Then
                If cmbPlotDownSource.SelectedIndex = 0 Then
                    yAxis.Title = ReportMessages(913)
                Else
                    yAxis.Title = ReportMessages(770)
                End If
            Else
                If cmbPlotUpSource.SelectedIndex = 0 Then
                    yAxis.Title = ReportMessages(913)
                Else
                    yAxis.Title = ReportMessages(770)
                End If
            End If

            .Model.Axes.Add(yAxis)
            .Model.LegendFontSize = 12
            .Model.LegendFontWeight = 700
            .Model.LegendPlacement = OxyPlot.LegendPlacement.Outside
        End With

        GoTo Exit_Renamed

Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

Exit_Renamed:
        ' Removes the last entry of the procedure-name collection, undoing the Add made on entry
        ' on both the normal and the error path.
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub LoadOLCTGraph(graphType As OLTCGraphTypes)

        gcNomProc.Add("ucPTWindingAuto:LoadOLCTGraph")

        On Error GoTo Err_Renamed

        Dim pltView As OxyPlot.WindowsForms.Plot = Nothing

        If graphType = OLTCGraphTypes.Down Then
            pltView = plotDown
        Else
            pltView = plotUp
        End If

        ' When both STCS and SkipOLTC are set, the series are cleared and the graph stays empty.
        If m_DummyData.TapChanger.STCS And m_DummyData.TapChanger.SkipOLTC Then

            ' Clear series

            pltView.Model.Series.Clear()

            GoTo Exit_Renamed

        End If

        If m_DummyData.Measures Is Nothing Then
            GoTo Exit_Renamed
        End If

        For Each measure As structures.struct_PTWinding_Measures In m_DummyData.Measures

            ' The same source combo is passed for both graph types. GetDataPoints only checks it
            ' for Nothing and then reads the combo that matches graphType.
            Dim dataPoints As List(Of DataPoint) = GetDataPoints(measure, graphType, cmbPlotDownSource)

            If dataPoints.Any Then

                ' In the OxyPlot tracker format, {0} is the series title, {2} is the X value with
                ' three decimals and {4} is the Y value in the same exponent format as the Y axis.
                Dim trackerText As String = ReportMessages(766) + ": {0}" + System.Environment.NewLine _
                    + pltView.Model.Axes(0).Title + ": {2:F3}" + System.Environment.NewLine _
                    + pltView.Model.Axes(1).Title + ": {4:0.0##E0}"

                ' Each series is named by its phase letter. Phases other than A, B and C get an
                ' empty title.
                Dim pointSer As New OxyPlot.Series.LineSeries() With {.Title = DecodePhase(measure.Phase), .CanTrackerInterpolatePoints = False, .TrackerFormatString = trackerText}

                For Each point As DataPoint In dataPoints
                    pointSer.Points.Add(point)
                Next

                pltView.Model.Series.Add(pointSer)

            End If

        Next

        GoTo Exit_Renamed

Err_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

Exit_Renamed:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Function GetDataPoints(item As structures.struct_PTWinding_Measures, graphType As OLTCGraphTypes, Optional cmbPlotDownSource As ComboBox = Nothing) As List(Of DataPoint)

        Dim arrVoltage() As Integer
        Dim arrCurrent() As Integer
        Dim arrVoltageInA() As Double
        Dim arrCurrentInA() As Double
        Dim arrOffsetV() As Double
        Dim arrOffsetI() As Double
        Dim arrImpedanceFFT() As Double
        Dim arrImpedanceLoading() As Double
        Dim arrLength As Integer

        Dim points As New List(Of DataPoint)

        ' Measures with no test direction produce no points on either graph.
        If (item.TestDir = PTWINDING_DIRECTION_.NONE_) Or (item.TestDir = PTWINDING_DIRECTION_.NONEDOWN_) Then
            Return points
        End If

        ' The Down graph skips UP_ measures and the Up graph skips DOWN_ ones. Missing or empty
        ' current data yields no points.
        If ((graphType = OLTCGraphTypes.Down) And (item.TestDir = PTWINDING_DIRECTION_.UP_)) _
            Or (IsNothing(item.WaveCurrentValues) OrElse item.WaveCurrentValues.Length = 0) Then
            Return points
        End If

        If ((graphType = OLTCGraphTypes.Up) And (item.TestDir = PTWINDING_DIRECTION_.DOWN_)) _
            Or (IsNothing(item.WaveCurrentValues) OrElse item.WaveCurrentValues.Length = 0) Then
            Return points
        End If

        ' A divisor of 0 would break the sample-rate arithmetic below, so 2 is used instead.
        Dim divisor As Integer = item.WaveDivisor
        If divisor = 0 Then
            divisor = 2
            item.WaveDivisor = divisor
        End If

        Dim tempBytes() As Byte = Decompress(item.WaveVoltageValues)
        ' The decompressed bytes are reinterpreted as 32-bit integers. For example, 4000 bytes
        ' give 1000 samples, and BlockCopy fills them in the machine's byte order.
        arrLength = CInt(ByteLength(tempBytes) / 4)
        arrVoltage = CType(Array.CreateInstance(GetType(Integer), arrLength), Integer())
        BlockCopy(tempBytes, 0, arrVoltage, 0, ByteLength(tempBytes))

        tempBytes = Decompress(item.WaveCurrentValues)
        arrLength = CInt(ByteLength(tempBytes) / 4)
        arrCurrent = CType(Array.CreateInstance(GetType(Integer), arrLength), Integer())
        BlockCopy(tempBytes, 0, arrCurrent, 0, ByteLength(tempBytes))


        ' All work arrays are sized from the voltage sample count, so the current data must have
        ' at least that many samples.
        Dim maxIndex As Integer = arrVoltage.Length

        ReDim arrCurrentInA(maxIndex - 1)
        ReDim arrImpedanceLoading(maxIndex - 1)
        ReDim arrOffsetV(maxIndex - 1)
        ReDim arrOffsetI(maxIndex - 1)
        ReDim arrVoltageInA(maxIndex - 1)
        ReDim arrImpedanceFFT(maxIndex - 1)

        Select Case m_DummyData.TestRange

            'Waveform Measurement
            Case RANGE_OUTPUTS.DC_6A_,
                 RANGE_OUTPUTS.DC_400A_
                For i As Integer = 0 To (maxIndex - 1)
                    ' Raw integers are divided by 1,000,000. Current is taken as an absolute value
                    ' and clamped to at least 0.0001, so the later divisions by current never
                    ' divide by zero.
                    arrVoltageInA(i) = arrVoltage(i) / 1000000
                    arrCurrentInA(i) = Math.Abs(arrCurrent(i)) / 1000000
                    If arrCurrentInA(i) < 0.0001 Then arrCurrentInA(i) = 0.0001
                Next

            'Waveform Factor Test
            Case RANGE_OUTPUTS.EXT_3000A_
                For i As Integer = 0 To (maxIndex - 1)
                    arrVoltageInA(i) = arrVoltage(i) / 1000000
                    arrCurrentInA(i) = Math.Abs(arrCurrent(i)) / 1000000
                    If arrCurrentInA(i) < 0.0001 Then arrCurrentInA(i) = 0.0001
                Next

        End Select


        ' Calculate back the Impedances from the resulting current array
        ' and calculate the fit deviations of the phasors
        CalculateImpedanceWithMovingFFT(divisor, arrVoltageInA, arrCurrentInA, arrOffsetV, arrOffsetI, arrImpedanceFFT, arrImpedanceLoading)

        Dim arrIcorrected() As Double
        Dim arrIplot() As Double
        Dim arrImpedanceCorrected() As Double
        ReDim arrIcorrected(maxIndex - 1)
        ReDim arrIplot(maxIndex - 1)
        ReDim arrImpedanceCorrected(maxIndex - 1)

        ' When the start of the current trace varies enough, the DFT-smoothed current level is
        ' plotted. Otherwise the scaled raw current is used.
        If CheckFFTUse(True, divisor, arrCurrentInA) Then
            arrIplot = arrOffsetI
            ' arrOffsetV(0) is the windowed voltage level of the first full window, copied back to
            ' index 0. It serves as one constant voltage for every corrected value.
            CalculateCorrectedCurrent(arrImpedanceFFT, arrIcorrected, arrOffsetV(0))
            CalculateCorrectedImpedance(arrImpedanceCorrected, arrIplot, arrOffsetV(0))
        Else
            arrIplot = arrCurrentInA
            CalculateCorrectedCurrent(arrImpedanceLoading, arrIcorrected, arrOffsetV(0))
            CalculateCorrectedImpedance(arrImpedanceCorrected, arrIplot, arrOffsetV(0))
        End If

        ' Current is plotted by default when no combo is passed. Source index 0 selects current
        ' and any other index selects impedance.
        Dim bPlotCurrent As Boolean = True
        If Not IsNothing(cmbPlotDownSource) Then
            Select Case graphType
                Case OLTCGraphTypes.Down
                    If cmbPlotDownSource.SelectedIndex = 0 Then
                        bPlotCurrent = True
                    Else
                        bPlotCurrent = False
                    End If
                Case OLTCGraphTypes.Up
                    If cmbPlotUpSource.SelectedIndex = 0 Then
                        bPlotCurrent = True
                    Else
                        bPlotCurrent = False
                    End If
            End Select

        End If


        Dim seqNo As Integer = 0

        ' y is the number of samples per 1000 X units. For example, divisor 2 gives y = 6250, so
        ' sample 625 plots at X = 625 / 6250 * 1000 = 100.
        Dim y As Integer = 12500 / divisor

        If bPlotCurrent Then

            For Each curVal As Double In arrIplot
                Dim point As New OxyPlot.DataPoint(seqNo / y * 1000, curVal)
                points.Add(point)
                seqNo = seqNo + 1
            Next

        Else

            For Each impVal As Double In arrImpedanceCorrected
                Dim point As New OxyPlot.DataPoint(seqNo / y * 1000, impVal)
                points.Add(point)
                seqNo = seqNo + 1
            Next

        End If

        Return points

    End Function

    Private Function CheckFFTUse(automaticFiltering As Boolean, divisor As Integer, arrIDbl() As Double) As Boolean
        CheckFFTUse = True

        If automaticFiltering Then

            ' Examines the first 2% of the 12500 / divisor samples, for example 125 samples for
            ' divisor 2.
            Dim count As Double = 0.02 * (12500 / divisor)
            Dim max As Double = Double.MinValue
            Dim min As Double = Double.MaxValue

            For ct As Integer = 0 To count - 1
                If arrIDbl(ct) > max Then
                    max = arrIDbl(ct)
                End If
                If arrIDbl(ct) < min Then
                    min = arrIDbl(ct)
                End If
            Next

            ' The spread is measured relative to the first sample. For example, values between
            ' 0.50 and 0.54 give 0.04 / 0.50 = 0.08, which is below 0.1, so the raw current is
            ' used instead of the DFT level.
            If ((max - min) / arrIDbl(0)) < 0.1 Then
                CheckFFTUse = False
            End If

        End If
    End Function

    Private Function DecodePhase(phase As structures.PT_PHASE_) As String

        DecodePhase = String.Empty

        Select Case phase
            Case PT_PHASE_.PHASE_A
                DecodePhase = "A"
            Case PT_PHASE_.PHASE_B
                DecodePhase = "B"
            Case PT_PHASE_.PHASE_C
                DecodePhase = "C"
        End Select

    End Function

    Public Sub ApplyHanning(ByVal signal() As Double, ByRef hanning() As Double)

        Dim i As Integer
        Dim l As Integer = signal.Length

        For i = 0 To l - 1
            ' Uses the periodic Hann window 0.5 * (1 - cos(2πi/l)), where l is the input length.
            ' The output array must be at least as long as the input.
            hanning(i) = 0.5 * signal(i) * (1 - Cos(2 * PI * i / l))
        Next

    End Sub

    Public Sub CalcDFTOneline(ByVal idxspectrum As Integer, ByVal inreal() As Double, ByVal inimag() As Double, ByRef outreal() As Double, ByRef outimag() As Double)

        Dim n As Integer
        Dim l As Integer = inreal.Length
        n = idxspectrum

        Dim sre As Double = 0 : Dim sim As Double = 0

        For i As Integer = 0 To l - 1
            ' Computes only bin n of the DFT as Σ (re + j·im) · e^(-j2πin/l), expanded into real
            ' and imaginary sums. Cost is linear in the window length, and only index n of each
            ' output array is written.
            sre = sre + inreal(i) * Cos(2 * PI * i * n / l) + inimag(i) * Sin(2 * PI * i * n / l)
            sim = sim + -inreal(i) * Sin(2 * PI * i * n / l) + inimag(i) * Cos(2 * PI * i * n / l)
        Next

        outreal(n) = sre
        outimag(n) = sim

    End Sub

    Private Sub CalculateCorrectedCurrent(impedance() As Double, ByRef arrIcorrected() As Double, vdc As Double)

        If impedance Is Nothing Then
            arrIcorrected = Nothing
            Exit Sub
        End If

        For i As Integer = 0 To impedance.Length - 1
            ' Each output is vdc divided by the impedance at the same index. The output array must
            ' already be at least as long as the impedance array.
            arrIcorrected(i) = vdc / impedance(i)
        Next

    End Sub

    Private Sub CalculateCorrectedImpedance(ByRef impedance() As Double, current() As Double, vdc As Double)

        If current Is Nothing Then
            impedance = Nothing
            Exit Sub
        End If

        For i As Integer = 0 To current.Length - 1
            ' Mirrors CalculateCorrectedCurrent: each impedance is vdc divided by the current at
            ' the same index, and a Nothing current gives a Nothing result.
            impedance(i) = vdc / current(i)
        Next

    End Sub

    Private Sub CalculateImpedanceWithMovingFFT(divisor As Integer, voltage() As Double, current() As Double, ByRef offsetv() As Double, ByRef offsetI() As Double, ByRef impedanceFFT() As Double, ByRef impedance() As Double)

        Dim testSpeed As Double = 73.2
        ' The window length depends on a speed constant that is 76.0 when SW_Version is at most
        ' 119 and 73.2 otherwise.
        If m_MyData.SwInfo.SW_Version <= 119 Then testSpeed = 76.0

        ' Window length N = 2 / (testSpeed / (12500 / divisor)). With divisor 2 and speed 73.2
        ' this is 2 / (73.2 / 6250) ≈ 170.8, stored as 171. With speed 76.0 it is about 164.5,
        ' stored as 164.
        Dim N As Integer = 2 / (testSpeed / (12500 / divisor)) 'length of fft

        ' The imaginary input buffers are only re-dimensioned here and never filled, so they stay
        ' zero and the DFT input is purely real.
        ReDim m_DSPMeasures.arrInImagIin(N - 1)
        ReDim m_DSPMeasures.arrInImagVin(N - 1)
        ReDim m_DSPMeasures.arrInRealIin(N - 1)
        ReDim m_DSPMeasures.arrInRealVin(N - 1)
        ReDim m_DSPMeasures.arrOutImagIin(N - 1)
        ReDim m_DSPMeasures.arrOutImagVin(N - 1)
        ReDim m_DSPMeasures.arrOutRealIin(N - 1)
        ReDim m_DSPMeasures.arrOutRealVin(N - 1)
        Dim arrtmp(N - 1) As Double

        Dim ct As Integer
        Dim ucomplex As Complex
        Dim icomplex As Complex
        Dim i As Integer
        Dim ii As Integer

        ii = 0

        i = 4
        ' With bin ii = 0, the scale factor i becomes 2. A constant input c then gives a Hann sum
        ' of c·N/2, and multiplying by 2/N returns magnitude |c|, the window's average level.
        If ii = 0 Then i = 2

        ' Tacking from zero to length -1
        For ct = 0 To (voltage.Length - 1)

            ' Sample ct gets the result of the window covering samples ct - N through ct - 1.
            ' Earlier indices have no full window yet.
            If ct >= N Then

                ' Take the subset and apply the Hanning windowing
                ' The result will be in arrInReal
                Array.Copy(voltage, ct - N, arrtmp, 0, N)
                ApplyHanning(arrtmp, m_DSPMeasures.arrInRealVin)

                Array.Copy(current, ct - N, arrtmp, 0, N)
                ApplyHanning(arrtmp, m_DSPMeasures.arrInRealIin)

                ' Calculating the DFT of the segment
                ' The result will be in arrOutReal and arrOutImag
                CalcDFTOneline(ii, m_DSPMeasures.arrInRealVin, m_DSPMeasures.arrInImagVin, m_DSPMeasures.arrOutRealVin, m_DSPMeasures.arrOutImagVin)
                CalcDFTOneline(ii, m_DSPMeasures.arrInRealIin, m_DSPMeasures.arrInImagIin, m_DSPMeasures.arrOutRealIin, m_DSPMeasures.arrOutImagIin)

                ' Transforming the real and imag part into a complex number
                ucomplex = New Complex(m_DSPMeasures.arrOutRealVin(ii) * i / N, m_DSPMeasures.arrOutImagVin(ii) * i / N)
                icomplex = New Complex(m_DSPMeasures.arrOutRealIin(ii) * i / N, m_DSPMeasures.arrOutImagIin(ii) * i / N)

                ' Calculating the magnitude of the fundamental
                offsetv(ct) = ucomplex.Magnitude
                offsetI(ct) = icomplex.Magnitude

            End If

        Next ct

        ' For the first N - 1 values the fft calculation are not kwown...
        For ct = 0 To (N - 1)
            ' The first N entries have no full window, so they take the value at index N. This
            ' requires more than N samples.
            offsetv(ct) = offsetv(N)
            offsetI(ct) = offsetI(N)
        Next ct

        For ct = 0 To UboundArray(offsetI, 0)
            ' impedanceFFT divides the two windowed levels. The second array divides the voltage
            ' level by the clamped raw current at each sample.
            impedanceFFT(ct) = offsetv(ct) / offsetI(ct)
            impedance(ct) = offsetv(ct) / current(ct)
        Next

    End Sub

    Public Function Decompress(ByRef data() As Byte) As Byte()

        Using zipped As New MemoryStream(data)
            Using unzipped As New MemoryStream
                Dim zip As New Resco.IO.Zip.ZipStream(zipped, "name", Resco.IO.Zip.ZipStreamMode.Read)
                Dim bytesRead As Integer = 0
                Dim buff() As Byte = New Byte(511) {}
                Do
                    ' Reads the decompressed stream in 512-byte chunks until Read returns 0. The
                    ' final zero-length Write is harmless.
                    bytesRead = zip.Read(buff, 0, buff.Length)
                    unzipped.Write(buff, 0, bytesRead)
                Loop While bytesRead > 0
                zip.Close()
                ReDim Decompress((unzipped.Length) - 1)
                ' GetBuffer can return an array larger than the written data, so exactly Length
                ' bytes are copied into the result.
                Array.Copy(unzipped.GetBuffer(), Decompress, unzipped.Length)
                Return Decompress
            End Using
        End Using

    End Function

End Class
