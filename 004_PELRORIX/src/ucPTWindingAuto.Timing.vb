' Turns the stored voltage and current waves of each winding measurement into a timed current
' curve and measures the switching interval on it, then lets the user adjust that measurement
' through a marker dialog. DecompressData unpacks the waves, scales them, passes them to the
' impedance and current-correction routines, and reads four marker indices on the resulting
' series. ResetMarker places those markers automatically whenever any of them is still -1.
' btnManageTimes_Click copies each measure's curve and markers into a frmTimingShifting dialog. On
' OK, ApplyTimingShiftingValues writes the edited markers back, using the same direction filters
' as DecompressData. The remaining handlers build help image file names from the current test
' settings and control zoom on the down and up plots, and the event handlers and marker-copy
' routines push their name onto gcNomProc on entry and hand errors to GestError.
Option Compare Text
Option Explicit On
Imports DPFormLibraryNS
Imports OxyPlot
Imports OxyPlot.Axes
Imports STSPrint.structures
Imports STSPrint

Imports CustomChart
Imports OxyPlot.Series
Imports OxyPlot.WindowsForms
Imports OxyPlot.Annotations

Partial Public Class ucPTWindingAuto
    Inherits System.Windows.Forms.UserControl


#Region "Data Processing"
    ''' <summary>
    ''' Works on a single measure and returns its results through ByRef: the four DeltaT fields of
    ''' item, plus one min/max pair of X values for the measure's phase and the chosen direction.
    ''' The other ten min/max arguments are left untouched, so a caller looping over measures can
    ''' collect all phases across calls. graphType selects which direction's measures are processed
    ''' and which marker array is read.
    ''' </summary>
    Private Sub DecompressData(ByVal graphType As structures.PTWINDING_DIRECTION_, ByRef item As STSPrint.structures.struct_PTWinding_Measures, _
                               ByRef minPhaseADown As Double, ByRef minPhaseBDown As Double, ByRef minPhaseCDown As Double, _
                               ByRef maxPhaseADown As Double, ByRef maxPhaseBDown As Double, ByRef maxPhaseCDown As Double, _
                               ByRef minPhaseAUp As Double, ByRef minPhaseBUp As Double, ByRef minPhaseCUp As Double, _
                               ByRef maxPhaseAUp As Double, ByRef maxPhaseBUp As Double, ByRef maxPhaseCUp As Double)

        ' Every early exit below leaves these at -1, which marks a measure that has no timing
        ' result.
        item.DeltaT1 = -1
        item.DeltaT2 = -1
        item.DeltaT3 = -1
        item.DeltaTTotal = -1

        ' Measures with no direction (NONE_, NONEDOWN_) never get timing values.
        If (item.TestDir = structures.PTWINDING_DIRECTION_.NONE_) Or (item.TestDir = structures.PTWINDING_DIRECTION_.NONEDOWN_) Then Exit Sub

        'filter data selection
        If ((graphType = structures.PTWINDING_DIRECTION_.DOWN_) And (item.TestDir = structures.PTWINDING_DIRECTION_.UP_)) Or _
           (IsNothing(item.WaveCurrentValues) OrElse item.WaveCurrentValues.Length = 0) Then
            ' The down graph ignores up measures, and the up graph ignores down ones
            ' below. A missing or empty current wave skips the measure in
            ' either case.
            Exit Sub
        End If
        If ((graphType = structures.PTWINDING_DIRECTION_.UP_) And (item.TestDir = structures.PTWINDING_DIRECTION_.DOWN_)) Or _
           (IsNothing(item.WaveCurrentValues) OrElse item.WaveCurrentValues.Length = 0) Then
            Exit Sub
        End If

        'decompress data
        Dim decompTension() As Byte
        Dim decompCorrente() As Byte


        ' A stored divisor of zero becomes 2 and is written back to the measure, so later calls
        ' also see 2. The 12500 / FFT_Length step further down needs a non-zero value.
        Dim FFT_Length As Integer = item.WaveDivisor
        If FFT_Length = 0 Then
            FFT_Length = 2
            item.WaveDivisor = FFT_Length
        End If

        Dim voltage() As Integer
        Dim current() As Integer

        'Ricevo il vettore Lungo 2 volte in termini di tempo (grande 4 volte come byte)
        decompTension = Decompress(item.WaveVoltageValues)
        ' Reinterprets the decompressed bytes as 32-bit integers by copying them raw. For example,
        ' 4000 bytes give ReDim voltage(999), which holds 1000 samples.
        ReDim voltage(Buffer.ByteLength(decompTension) / 4 - 1)
        Buffer.BlockCopy(decompTension, 0, voltage, 0, Buffer.ByteLength(decompTension))

        decompCorrente = Decompress(item.WaveCurrentValues)
        ReDim current(Buffer.ByteLength(decompCorrente) / 4 - 1)
        Buffer.BlockCopy(decompCorrente, 0, current, 0, Buffer.ByteLength(decompCorrente))

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        'PHV: Calculates and draw voltage and current data using a moving window and a FFT
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim imp(), ts(), voltsFFT(), currFFT() As Double
        Dim curr(), cor_curr(), cor_current() As Double
        Dim c As Integer

        'filter data
        Dim n As Integer
        Dim nn As Integer
        ' The voltage sample count sets the length of every working array, including those later
        ' filled from the current wave.
        nn = voltage.Length
        ReDim ts(nn - 1)
        ReDim voltsFFT(nn - 1)
        ReDim currFFT(nn - 1)
        ReDim imp(nn - 1)
        ReDim curr(nn - 1)
        ReDim cor_curr(nn - 1)

        c = 0
        ' Both listed ranges scale identically: raw values are divided by 1,000,000, and the
        ' current is made positive and floored at 0.0001. So a raw current of 50 gives 0.00005,
        ' which is raised to 0.0001, and no sample is zero. For any other range the two arrays
        ' keep their default zeros.
        Select Case m_DummyData.TestRange
            Case CommonEnums.RANGE_OUTPUTS.DC_6A_, CommonEnums.RANGE_OUTPUTS.DC_400A_
                For n = 0 To nn - 1
                    voltsFFT(n) = voltage(n) / 1000000
                    currFFT(n) = Math.Abs(current(n)) / 1000000
                    If currFFT(n) < 0.0001 Then currFFT(n) = 0.0001
                Next
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                For n = 0 To nn - 1
                    voltsFFT(n) = voltage(n) / 1000000
                    currFFT(n) = Math.Abs(current(n)) / 1000000
                    If currFFT(n) < 0.0001 Then currFFT(n) = 0.0001

                Next
        End Select
        '''''''''''''''''''''''''''''''''''''''''
        'calculates the impedance
        '''''''''''''''''''''''''''''''''''''''''
        CalculateImpedanceWithMovingFFT(FFT_Length, voltsFFT, currFFT, imp, ts, cor_curr, curr)

        ' cor_current is the target of both correction branches and is sized to nn before either
        ' call fills it.
        ReDim cor_current(nn - 1)
        Dim fft_flag = True

        ' CheckFFTUse decides which current array feeds the correction: cor_curr from the FFT
        ' path, or curr otherwise. Both branches use the first impedance value, imp(0).
        If CheckFFTUse(fft_flag, FFT_Length, currFFT) Then
            'inserire qui il vettore di resistenze, se abilitato l'uso della FFT nella correzione della corrente
            CalculateCorrectedCurrent(cor_curr, cor_current, imp(0))
        Else
            CalculateCorrectedCurrent(curr, cor_current, imp(0))
        End If

        '''''''''''''''''''''''''''''
        'create the serie with the corrected current
        '''''''''''''''''''''''''''''
        Dim p As DataPoint
        Dim serieCorrente = New List(Of DataPoint)
        '''''''''''''''''''''''''''''

        Dim cont As Integer = 0
        'draw data
        Dim res As Double
        Dim appp_cir As Integer

        ' Sets the time step of the plotted series. Assigning 12500 / FFT_Length to an Integer
        ' rounds it, so FFT_Length 2 gives 6250 and FFT_Length 3 gives 4167 (4166.67 rounded).
        ' Point k then sits at X = k / appp_cir * 1000, so with 6250 the sample at index 6250
        ' lands at X = 1000.
        appp_cir = 12500 / FFT_Length

        ' Adds one point per corrected current sample, in order, so a marker value is both a list
        ' index and a sample index.
        For Each res In cor_current
            p = New DataPoint(cont / (appp_cir) * 1000, res)
            serieCorrente.Add(p)
            cont += 1
        Next

        '''''''''''''''''''''''''''''
        'calculate the time shift with the step 3
        Select Case graphType
            Case structures.PTWINDING_DIRECTION_.DOWN_
                ' A -1 in any slot means the markers were never set for this measure, so all four
                ' are placed again from the curve. Otherwise the stored or user-edited indices are
                ' used as they are.
                If item.TimingShiftingMarkerDown.Any(Function(x) x = -1) Then
                    'ricalcola gli indici di esempio in caso di nuove misure
                    ResetMarker(item.TimingShiftingMarkerDown, serieCorrente)
                End If
                ' Markers 0 and 1 bound the transition, and their X values become the min and max
                ' for this measure's phase. Phases outside A, B and C set nothing here but still
                ' get their deltas.
                Select Case item.Phase
                    Case structures.PT_PHASE_.PHASE_A
                        minPhaseADown = serieCorrente(item.TimingShiftingMarkerDown(0)).X
                        maxPhaseADown = serieCorrente(item.TimingShiftingMarkerDown(1)).X
                    Case structures.PT_PHASE_.PHASE_B
                        minPhaseBDown = serieCorrente(item.TimingShiftingMarkerDown(0)).X
                        maxPhaseBDown = serieCorrente(item.TimingShiftingMarkerDown(1)).X
                    Case structures.PT_PHASE_.PHASE_C
                        minPhaseCDown = serieCorrente(item.TimingShiftingMarkerDown(0)).X
                        maxPhaseCDown = serieCorrente(item.TimingShiftingMarkerDown(1)).X
                End Select
                'calculate the time shifting Rise time
                item.DeltaT1 = serieCorrente(item.TimingShiftingMarkerDown(2)).X - serieCorrente(item.TimingShiftingMarkerDown(0)).X
                'calculate the time shifting Mayor time
                item.DeltaT2 = serieCorrente(item.TimingShiftingMarkerDown(3)).X - serieCorrente(item.TimingShiftingMarkerDown(2)).X
                'calculate the time shifting Mayor time
                item.DeltaT3 = serieCorrente(item.TimingShiftingMarkerDown(1)).X - serieCorrente(item.TimingShiftingMarkerDown(3)).X
                ' Marker order along the curve is start 0, quarter 2, three-quarter 3, end 1, so
                ' DeltaT1 + DeltaT2 + DeltaT3 equals DeltaTTotal. Example: X values 10, 20, 40 and
                ' 50 for markers 0, 2, 3 and 1 give deltas of 10, 20 and 10, and a total of 40.
                item.DeltaTTotal = serieCorrente(item.TimingShiftingMarkerDown(1)).X - serieCorrente(item.TimingShiftingMarkerDown(0)).X
            ' Follows the same steps as the down case, but reads (and if needed resets)
            ' TimingShiftingMarkerUp and fills the Up min/max pair.
            Case structures.PTWINDING_DIRECTION_.UP_
                If item.TimingShiftingMarkerUp.Any(Function(x) x = -1) Then
                    'ricalcola gli indici di esempio in caso di nuove misure
                    ResetMarker(item.TimingShiftingMarkerUp, serieCorrente)
                End If
                Select Case item.Phase
                    Case structures.PT_PHASE_.PHASE_A
                        minPhaseAUp = serieCorrente(item.TimingShiftingMarkerUp(0)).X
                        maxPhaseAUp = serieCorrente(item.TimingShiftingMarkerUp(1)).X
                    Case structures.PT_PHASE_.PHASE_B
                        minPhaseBUp = serieCorrente(item.TimingShiftingMarkerUp(0)).X
                        maxPhaseBUp = serieCorrente(item.TimingShiftingMarkerUp(1)).X
                    Case structures.PT_PHASE_.PHASE_C
                        minPhaseCUp = serieCorrente(item.TimingShiftingMarkerUp(0)).X
                        maxPhaseCUp = serieCorrente(item.TimingShiftingMarkerUp(1)).X
                End Select
                'calculate the time shifting Rise time
                item.DeltaT1 = serieCorrente(item.TimingShiftingMarkerUp(2)).X - serieCorrente(item.TimingShiftingMarkerUp(0)).X
                'calculate the time shifting Mayor time
                item.DeltaT2 = serieCorrente(item.TimingShiftingMarkerUp(3)).X - serieCorrente(item.TimingShiftingMarkerUp(2)).X
                'calculate the time shifting Mayor time
                item.DeltaT3 = serieCorrente(item.TimingShiftingMarkerUp(1)).X - serieCorrente(item.TimingShiftingMarkerUp(3)).X
                item.DeltaTTotal = serieCorrente(item.TimingShiftingMarkerUp(1)).X - serieCorrente(item.TimingShiftingMarkerUp(0)).X
        End Select


        '''''''''''''''''''''''''''''

    End Sub

    ''' <summary>
    ''' Places four markers on a curve. Marker 1 goes at the lowest-Y point and marker 0 at the
    ''' highest-Y point before it. Markers 2 and 3 go at the points whose X is nearest to 25% and
    ''' 75% of the way from marker 0 to marker 1. markers is written in place and must already have
    ''' at least four slots.
    ''' </summary>
    Private Sub ResetMarker(ByRef markers() As Integer, ByVal serie As List(Of OxyPlot.DataPoint))
        ' An empty series leaves every marker unchanged, including any -1.
        If Not (serie.Any) Then Exit Sub 'break condition

        'Recupero il tempo a metà tra la fine della partenza ed il tempo della salita
        Dim tMax = serie.OrderBy(Function(k) k.Y).FirstOrDefault
        ' Despite its name, tMax is the minimum: ordering by Y ascending and taking the first
        ' gives the lowest point, and the earliest one on ties because OrderBy is stable. The
        ' stored index is that of the first point with the same X, which differs only when X
        ' values repeat.
        markers(1) = serie.IndexOf(serie.Where(Function(x) x.X = tMax.X).FirstOrDefault)

        ' Only points before the minimum are considered. LastOrDefault after an ascending sort
        ' picks the highest Y among them, and the latest one among equal highs.
        Dim lastBefore = serie.Take(serie.IndexOf(tMax)).OrderBy(Function(k) k.Y).LastOrDefault
        markers(0) = serie.IndexOf(serie.Where(Function(x) x.X = lastBefore.X).FirstOrDefault)

        ' serieFing is the stretch from marker 0 up to, but not including, marker 1. Example:
        ' marker 0 at index 100 with X 10 and marker 1 at index 300 with X 50 give indices 100 to
        ' 299, and tMid = 10 + 40 * 0.25 = 20.
        Dim serieFing = serie.Skip(serie.IndexOf(lastBefore)).Take(Math.Abs(serie.IndexOf(tMax) - serie.IndexOf(lastBefore))).ToList
        Dim tMid = lastBefore.X + Math.Abs(tMax.X - lastBefore.X) * 0.25
        Dim tpMid = serieFing.OrderBy(Function(k) Math.Abs(k.X - tMid)).First
        markers(2) = serie.IndexOf(serie.Where(Function(x) x.X = tpMid.X).FirstOrDefault)

        serieFing = serie.Skip(serie.IndexOf(lastBefore)).Take(Math.Abs(serie.IndexOf(tMax) - serie.IndexOf(lastBefore))).ToList
        ' Searches the same stretch again for the point nearest 75% of the span; with the example
        ' above, tMid = 10 + 40 * 0.75 = 40. Ties in distance go to the earlier point.
        tMid = lastBefore.X + Math.Abs(tMax.X - lastBefore.X) * 0.75
        tpMid = serieFing.OrderBy(Function(k) Math.Abs(k.X - tMid)).First
        markers(3) = serie.IndexOf(serie.Where(Function(x) x.X = tpMid.X).FirstOrDefault)

    End Sub
#End Region

#Region "Graph"
    'Helper to get header for EXL export
    Private Function GetSheetRow(ByVal sheet As NPOI.SS.UserModel.ISheet, ByVal row As Integer) As NPOI.SS.UserModel.IRow
        Dim result As NPOI.SS.UserModel.IRow = Nothing

        ' Returns Nothing for a missing sheet. For a sheet that exists, it returns the existing
        ' row, or a new one created when the sheet has none at that index, so the caller gets a
        ' row it can write into.
        If IsNothing(sheet) Then Return result
        result = sheet.GetRow(row)
        If IsNothing(result) Then result = sheet.CreateRow(row)

        Return result
    End Function
    ''' <summary>
    ''' Builds the help image name from the test settings, resolves it through g_fMain and shows it
    ''' in FrmHelpImage. The two STCS image names are set only when the tap changer has STCS, and
    ''' stay empty otherwise.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucPTWindingAuto:btnHelp_Click")
        On Error GoTo Err_
        Dim ImgPath As String = "PT - Winding Resistance"
        ' Ranges other than DC_6A_ and DC_400A_ ignore winding side and group. With the 10V input
        ' the name becomes "PT - Winding Resistance booster 20A - 10V.jpg".
        If (m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.DC_6A_) And (m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.DC_400A_) Then
            ImgPath &= " booster 20A"

            ImgPath &= GetInputRangeSuffix()

            ImgPath &= ".jpg"
            ImgPath = g_fMain(ImgPath)
        Else
            ' The direct ranges add side, group, output and input suffixes. For example, LV, YN,
            ' 6A and 300V give "PT - Winding Resistance LV YN - 6A - 300V.jpg".
            ImgPath = g_fMain(String.Format("{0}{1}{2}{3}.jpg", ImgPath, GetSideAndGroup(), GetOutputRangeSuffix(), GetInputRangeSuffix()))
        End If

        Dim ImgPathStcs As String = String.Empty, ImgPathStcsPlus As String = String.Empty
        If m_DummyData.TapChanger.STCS Then
            ' For the STCS image the input suffix comes before the side, e.g. "PT - Winding
            ' Resistance con STCS - 10V_HV.jpg". The STCSP image uses only the side.
            ImgPathStcs = String.Format("PT - Winding Resistance con STCS{0}{1}.jpg", GetInputRangeSuffix(), GetSide())
            ImgPathStcsPlus = String.Format("PT - Winding Resistance con STCSP{0}.jpg", GetSide())

            ImgPathStcs = g_fMain(ImgPathStcs)
            ImgPathStcsPlus = g_fMain(ImgPathStcsPlus)
        End If

        Dim helpImage = New FrmHelpImage()
        helpImage.Filename = ImgPath
        helpImage.FilenameStcs = ImgPathStcs
        helpImage.FilenameStcsPlus = ImgPathStcsPlus
        helpImage.ShowDialog()

        GoTo Exit_Function
' GestError's answer decides the path: 1 retries the failing statement, 2 resumes at the statement
' after it, and 0 falls through to Exit_Function. The other routines in this file that push onto
' gcNomProc use the same pattern.
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume '    'Riprova
            Case 2 : Resume Next  'Continua
            Case 0 : '          'Esci
        End Select
Exit_Function:
        ' Removes the last entry of gcNomProc, which is the name added on entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Returns the underscore-prefixed side suffix used in the STCS file names. The T_ side gives
    ''' "_T", and any other side gives an empty string.
    ''' </summary>
    Private Function GetSide() As String
        Dim side As String = String.Empty
        Select Case Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)
            Case PT_WINDING_SIDE.HV_
                side = "_HV"
            Case PT_WINDING_SIDE.LV_
                side = "_LV"
            Case PT_WINDING_SIDE.T_
                side = "_T"
        End Select
        Return side
    End Function

    ''' <summary>
    ''' Returns the space-separated suffix for the direct-range help image: " HV" or " LV", followed
    ''' by " D", " Y" or " YN", e.g. " HV D". The T_ side adds no side text, so it yields only the
    ''' group, such as " Y".
    ''' </summary>
    Private Function GetSideAndGroup() As String
        Dim side As String = ""
        Select Case Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)
            Case PT_WINDING_SIDE.HV_
                side = " HV"
            Case PT_WINDING_SIDE.LV_
                side = " LV"
            Case PT_WINDING_SIDE.T_
        End Select

        Select Case Combos.GetOutputGroupPrimary(cmbGroup.SelectedIndex)
            Case Combos.GROUP_PRIMARY_.D_
                side &= " D"
            Case Combos.GROUP_PRIMARY_.Y_
                side &= " Y"
            Case Combos.GROUP_PRIMARY_.YN_
                side &= " YN"
        End Select

        Return side
    End Function

    ''' <summary>
    ''' Returns the output range suffix; every range other than DC_6A_ and DC_400A_ maps to "
    ''' booster 20A".
    ''' </summary>
    Private Function GetOutputRangeSuffix() As String
        Dim retVal As String = ""

        Select Case m_DummyData.TestRange
            Case CommonEnums.RANGE_OUTPUTS.DC_6A_ : retVal = " - 6A"
            Case CommonEnums.RANGE_OUTPUTS.DC_400A_ : retVal = " - 400A"
            Case Else
                retVal = " booster 20A"
        End Select

        Return retVal
    End Function

    ''' <summary>
    ''' Only DC_10V_ and AC_V1_300V_ add a suffix. Any other input range gives an empty string, so
    ''' the file name then has no voltage part.
    ''' </summary>
    Private Function GetInputRangeSuffix() As String
        Dim retVal As String = String.Empty
        If m_DummyData.InputRange = CommonEnums.RANGE_INPUTS.DC_10V_ Then
            retVal = " - 10V"
        ElseIf m_DummyData.InputRange = CommonEnums.RANGE_INPUTS.AC_V1_300V_ Then
            retVal = " - 300V"
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' One handler serves both buttons: the sender's Name selects the Up graph only for
    ''' btnManageTimesUp, and Down otherwise. The dialog receives one series and one marker set per
    ''' phase, and changes are written back only when it closes with OK.
    ''' </summary>
    Private Sub btnManageTimes_Click(sender As Object, e As EventArgs) Handles btnManageTimesDown.Click, btnManageTimesUp.Click
        gcNomProc.Add("ucPTWindingAuto:btnManageTimes_Click")
        On Error GoTo Err_
        If m_DummyData.Measures Is Nothing Then Exit Sub

        Dim graphType = MDDatabase.OLTCGraphTypes.Down
        If TryCast(sender, Button).Name = "btnManageTimesUp" Then
            graphType = MDDatabase.OLTCGraphTypes.Up
        End If

        Dim wndTimes = New frmTimingShifting()
        For Each item In m_DummyData.Measures
            ' GetDataPoints gives the curve for this measure and direction. Measures with no
            ' points get neither a series nor markers in the dialog.
            Dim dataPoints = GetDataPoints(item, graphType, Nothing)

            If dataPoints.Any Then
                Dim lineSeries = New LineSeries
                lineSeries.Title = DecodePhase(item.Phase)
                lineSeries.CanTrackerInterpolatePoints = False
                For Each datap In dataPoints
                    lineSeries.Points.Add(datap)
                Next

                Dim index As Integer = 0

                ' The dialog has one slot per phase, so a later measure of the same phase replaces
                ' the earlier measure's series and markers.
                Select Case item.Phase
                    Case PT_PHASE_.PHASE_A
                        wndTimes.SeriePhaseA = lineSeries
                    Case PT_PHASE_.PHASE_B
                        wndTimes.SeriePhaseB = lineSeries
                    Case PT_PHASE_.PHASE_C
                        wndTimes.SeriePhaseC = lineSeries
                End Select

                ' Copies this measure's stored marker indices for the chosen direction into the
                ' dialog's array for its phase.
                CopyMarkerValues(graphType, item, wndTimes)
            End If
        Next

        If wndTimes.ShowDialog = Windows.Forms.DialogResult.OK Then
            'update markers
            ApplyTimingShiftingValues(graphType, wndTimes)
        End If
        GoTo Exit_Function
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume '    'Riprova
            Case 2 : Resume Next  'Continua
            Case 0 : '          'Esci
        End Select
Exit_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Writes the dialog's per-phase markers back into every measure that the chosen graph shows.
    ''' The skip rules match those in DecompressData, so the measures updated are the same ones
    ''' whose timing is computed from these markers.
    ''' </summary>
    Private Sub ApplyTimingShiftingValues(ByVal graphType As MDDatabase.OLTCGraphTypes, ByVal wndTimes As frmTimingShifting)
        gcNomProc.Add("ucPTWindingAuto:ApplyTimingShiftingValues")
        On Error GoTo Err_
        Dim index As Integer
        For Each item In m_DummyData.Measures
            If (item.TestDir = structures.PTWINDING_DIRECTION_.NONE_) Or (item.TestDir = structures.PTWINDING_DIRECTION_.NONEDOWN_) Then Continue For

            'filter data selection

            If (graphType = MDDatabase.OLTCGraphTypes.Down And item.TestDir = PTWINDING_DIRECTION_.UP_) Or _
               (IsNothing(item.WaveCurrentValues) OrElse item.WaveCurrentValues.Length = 0) Then
                Continue For
            End If
            If (graphType = MDDatabase.OLTCGraphTypes.Up And item.TestDir = PTWINDING_DIRECTION_.DOWN_) Or _
               (IsNothing(item.WaveCurrentValues) OrElse item.WaveCurrentValues.Length = 0) Then
                Continue For
            End If

            index = 0
            ' Down writes into TimingShiftingMarkerDown and Up into TimingShiftingMarkerUp. Phases
            ' other than A, B and C are left as they are.
            If graphType = MDDatabase.OLTCGraphTypes.Down Then
                Select Case item.Phase
                    Case PT_PHASE_.PHASE_A
                        CopyMarkerValuesIntoMeasure(item.TimingShiftingMarkerDown, wndTimes.MarkersPhaseA)
                    Case PT_PHASE_.PHASE_B
                        CopyMarkerValuesIntoMeasure(item.TimingShiftingMarkerDown, wndTimes.MarkersPhaseB)
                    Case PT_PHASE_.PHASE_C
                        CopyMarkerValuesIntoMeasure(item.TimingShiftingMarkerDown, wndTimes.MarkersPhaseC)
                End Select
            Else
                Select Case item.Phase
                    Case PT_PHASE_.PHASE_A
                        CopyMarkerValuesIntoMeasure(item.TimingShiftingMarkerUp, wndTimes.MarkersPhaseA)
                    Case PT_PHASE_.PHASE_B
                        CopyMarkerValuesIntoMeasure(item.TimingShiftingMarkerUp, wndTimes.MarkersPhaseB)
                    Case PT_PHASE_.PHASE_C
                        CopyMarkerValuesIntoMeasure(item.TimingShiftingMarkerUp, wndTimes.MarkersPhaseC)
                End Select
            End If
        Next

        GoTo Exit_Function
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume '    'Riprova
            Case 2 : Resume Next  'Continua
            Case 0 : '          'Esci
        End Select
Exit_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Copies markers element by element into the measure's existing array, so the array object
    ''' stays the same and only its contents change. measureMarkers must have at least as many slots
    ''' as markers, and a longer target keeps its extra values.
    ''' </summary>
    Private Sub CopyMarkerValuesIntoMeasure(ByRef measureMarkers() As Integer, ByVal markers() As Integer)
        gcNomProc.Add("ucPTWindingAuto:ApplyMarkerValues")
        On Error GoTo Err_

        Dim index As Integer = 0
        For index = 0 To markers.GetUpperBound(0)
            measureMarkers(index) = markers(index)
        Next
        GoTo Exit_Function
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume '    'Riprova
            Case 2 : Resume Next  'Continua
            Case 0 : '          'Esci
        End Select
Exit_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


    ''' <summary>
    ''' Only reads the measure: it chooses the measure's Down or Up marker array and fills the
    ''' dialog's array for the measure's phase, slot by slot. The dialog's array must be at least as
    ''' long as the measure's, and phases other than A, B and C copy nothing.
    ''' </summary>
    Private Sub CopyMarkerValues(ByVal graphType As MDDatabase.OLTCGraphTypes, ByVal measure As STSPrint.structures.struct_PTWinding_Measures, ByVal wndTimes As frmTimingShifting)
        gcNomProc.Add("ucPTWindingAuto:CopyMarkerValues")
        On Error GoTo Err_

        Dim measureMarkers = measure.TimingShiftingMarkerDown

        If graphType = MDDatabase.OLTCGraphTypes.Up Then
            measureMarkers = measure.TimingShiftingMarkerUp
        End If

        Dim counter As Integer = 0
        For Each marker In measureMarkers
            Select Case measure.Phase
                Case PT_PHASE_.PHASE_A
                    wndTimes.MarkersPhaseA(counter) = marker
                Case PT_PHASE_.PHASE_B
                    wndTimes.MarkersPhaseB(counter) = marker
                Case PT_PHASE_.PHASE_C
                    wndTimes.MarkersPhaseC(counter) = marker
            End Select
            counter += 1
        Next
        GoTo Exit_Function
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume '    'Riprova
            Case 2 : Resume Next  'Continua
            Case 0 : '          'Esci
        End Select
Exit_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Tab 2 holds the down plot and tab 3 the up plot; on any other tab the change has no effect.
    ''' Index 0 enables zoom on axis 0 only, 1 on axis 1 only, and 2 on both, while other indices
    ''' leave the axes unchanged.
    ''' </summary>
    Private Sub cmbPlotZoomType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlotDownZoomType.SelectedIndexChanged, cmbPlotUpZoomType.SelectedIndexChanged
        gcNomProc.Add("ucPTWindingAuto:cmbPlotZoomType_SelectedIndexChanged")
        On Error GoTo Err_

        Dim targetPlot As Plot = Nothing
        If tbcMeasures.SelectedIndex = 2 Then
            targetPlot = plotDown
        ElseIf tbcMeasures.SelectedIndex = 3 Then
            targetPlot = plotUp
        Else
            Exit Sub
        End If

        Dim cmbPlotZoomType As ComboBox = CType(sender, ComboBox)
        Select Case cmbPlotZoomType.SelectedIndex
            Case 0
                targetPlot.Model.Axes(0).IsZoomEnabled = True
                targetPlot.Model.Axes(1).IsZoomEnabled = False
            Case 1
                targetPlot.Model.Axes(0).IsZoomEnabled = False
                targetPlot.Model.Axes(1).IsZoomEnabled = True
            Case 2
                targetPlot.Model.Axes(0).IsZoomEnabled = True
                targetPlot.Model.Axes(1).IsZoomEnabled = True
        End Select

        GoTo Exit_Function
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume '    'Riprova
            Case 2 : Resume Next  'Continua
            Case 0 : '          'Esci
        End Select
Exit_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnPlotResetZoom_Click(sender As Object, e As EventArgs) Handles btnPlotDownResetZoom.Click, btnPlotUpResetZoom.Click
        gcNomProc.Add("ucPTWindingAuto:btnPlotResetZoom_Click")
        On Error GoTo Err_

        Dim targetPlot As Plot = Nothing
        If tbcMeasures.SelectedIndex = 2 Then
            targetPlot = plotDown
        ElseIf tbcMeasures.SelectedIndex = 3 Then
            targetPlot = plotUp
        Else
            Exit Sub
        End If

        ' Resets every axis of the plot on the current tab to its default range, and Refresh then
        ' redraws it.
        targetPlot.Model.ResetAllAxes()
        targetPlot.Refresh()

        GoTo Exit_Function
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume '    'Riprova
            Case 2 : Resume Next  'Continua
            Case 0 : '          'Esci
        End Select
Exit_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

End Class
