' Builds and refreshes a CustomChart plot of no-load current against tap position, for
' single-phase or three-phase records. PrepareChartPTNoLoadI sets the fixed look of the chart:
' colours, margins, grids, a fixed X axis, an automatic Y axis and a right-hand legend.
' RedrawGraphPTNoLoadI then clears the series and rebuilds one series per phase from the executed
' measurements only. It widens the X axis to fit the highest tap and repaints. The current
' record's SetReference flag decides whether the plotted values are the reference-voltage currents
' or the measured currents. Both routines push their name onto gcNomProc on entry, pop it on exit,
' and route runtime errors through GestError.
Option Strict Off
Option Explicit On

Imports CustomChart
Imports VB = Microsoft.VisualBasic
Imports BRIDALIN._Utility
Imports BRIDALIN.Enumerations
Imports BRIDALIN._Structures


Namespace STSPrint
''' <summary>
''' Keeps no state of its own. Both routines act only on the chart passed in and on the shared
''' globals gcNomProc, nGestError and Messages.
''' </summary>
Public Module MDPTNoLoadI


    ''' <summary>
    ''' Fills a new settings structure field by field and hands it to the chart in a single
    ''' assignment at the end. Any field not set here keeps its type's default.
    ''' </summary>
    Public Sub PrepareChartPTNoLoadI(ByRef chart As CustomChart.CustomChart)
        ' The name is pushed before On Error is armed, so the pop at EndSub always has a matching
        ' entry, whether the routine ends normally or through the handler.
        gcNomProc.Add("MDPTNoLoadI:PrepareChartPTNoLoadI", vbNullString)
        On Error GoTo ErrGest

        Dim chartSettings As CustomChart.CustomChart.struct_chart = New CustomChart.CustomChart.struct_chart

        chartSettings.BackColor = Color.White
        chartSettings.Borders.color = Color.DarkGray
        chartSettings.Borders.size = 2
        chartSettings.Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
        chartSettings.Borders.visible = True

        ' Sets equal four-pixel selection margins on every side.
        chartSettings.SelectionMargins.bottom = 4
        chartSettings.SelectionMargins.left = 4
        chartSettings.SelectionMargins.top = 4
        chartSettings.SelectionMargins.right = 4

        ' The plot area border uses the same colour as the plot area background, so the visible
        ' frame comes only from the outer DarkGray border set above.
        chartSettings.ChartArea.BackColor = Color.AntiqueWhite
        chartSettings.ChartArea.Borders.color = Color.AntiqueWhite
        chartSettings.ChartArea.Borders.size = 1
        chartSettings.ChartArea.Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
        chartSettings.ChartArea.Borders.visible = True
        ' Bottom, left, right and top cursors are all hidden, though left and top still get
        ' colour, position and size values.
        chartSettings.ChartArea.BottomCursor.visible = False
        chartSettings.ChartArea.HorizontalGrid.color = Color.LightGray
        chartSettings.ChartArea.HorizontalGrid.size = 1
        chartSettings.ChartArea.HorizontalGrid.style = Drawing2D.DashStyle.Dash
        chartSettings.ChartArea.HorizontalGrid.visible = True

        chartSettings.ChartArea.LeftCursor.color = Color.RoyalBlue
        chartSettings.ChartArea.LeftCursor.position = 0
        chartSettings.ChartArea.LeftCursor.size = 2
        chartSettings.ChartArea.LeftCursor.visible = False

        ' Of the four plot-area margins, the left one is the widest at 80.
        chartSettings.ChartArea.Margins.bottom = 40
        chartSettings.ChartArea.Margins.left = 80
        chartSettings.ChartArea.Margins.right = 50
        chartSettings.ChartArea.Margins.top = 10

        ' Markers take each series' own colour, with a blue one-pixel border and size 5 circles.
        chartSettings.ChartArea.Markers.useseriecolor = True
        chartSettings.ChartArea.Markers.color = Color.LightSkyBlue
        chartSettings.ChartArea.Markers.bordercolor = Color.Blue
        chartSettings.ChartArea.Markers.bordersize = 1
        chartSettings.ChartArea.Markers.shape = CustomChart.CustomChart.enum_markershape.CIRCLE_
        chartSettings.ChartArea.Markers.size = 5
        chartSettings.ChartArea.Markers.visible = True
        chartSettings.ChartArea.Markers.useseriecolor = True

        ' Copies LeftCursor.color, so it depends on that colour being assigned earlier. Here that
        ' gives RoyalBlue; moving this line above the cursor block would copy the default colour
        ' instead.
        chartSettings.ChartArea.Markers.selectedbordercolor = chartSettings.ChartArea.LeftCursor.color
        chartSettings.ChartArea.Markers.selectedcolor = Color.Orange
        chartSettings.ChartArea.Markers.selectedshowvalue = True
        ' Marker readouts show X as a whole tap number and Y with up to three decimals and the
        ' unit "A", matching the Y axis title.
        chartSettings.ChartArea.Markers.xvalueformat = "##0"
        chartSettings.ChartArea.Markers.yvalueformat = "##0.###"
        chartSettings.ChartArea.Markers.xvalueum = ""
        chartSettings.ChartArea.Markers.yvalueum = "A"

        chartSettings.ChartArea.RightCursor.visible = False
        chartSettings.ChartArea.TopCursor.color = Color.RoyalBlue
        chartSettings.ChartArea.TopCursor.position = 0
        chartSettings.ChartArea.TopCursor.size = 2
        chartSettings.ChartArea.TopCursor.visible = False

        chartSettings.ChartArea.VerticalGrid.color = Color.LightGray
        chartSettings.ChartArea.VerticalGrid.size = 1
        chartSettings.ChartArea.VerticalGrid.style = Drawing2D.DashStyle.Dash
        chartSettings.ChartArea.VerticalGrid.visible = True
        ' The X axis is manual here, from 0 to 21 with 10 ticks. RedrawGraphPTNoLoadI overwrites
        ' min, max and tick count on every redraw.
        chartSettings.ChartArea.XAxis.automatic = False
        chartSettings.ChartArea.XAxis.color = Color.DarkGray

        chartSettings.ChartArea.XAxis.logarithmic = False
        chartSettings.ChartArea.XAxis.majorticks.color = Color.DarkGray
        chartSettings.ChartArea.XAxis.majorticks.lenght = 5
        chartSettings.ChartArea.XAxis.majorticks.size = 2
        chartSettings.ChartArea.XAxis.majorticks.visible = True
        chartSettings.ChartArea.XAxis.maxvalue = 21

        chartSettings.ChartArea.XAxis.minorticks.color = Color.Gray
        chartSettings.ChartArea.XAxis.minorticks.lenght = 3
        chartSettings.ChartArea.XAxis.minorticks.size = 1
        chartSettings.ChartArea.XAxis.minorticks.visible = True
        chartSettings.ChartArea.XAxis.minvalue = 0
        chartSettings.ChartArea.XAxis.numbers.color = Color.Black
        chartSettings.ChartArea.XAxis.numbers.format = "##0"
        chartSettings.ChartArea.XAxis.numbers.visible = True
        chartSettings.ChartArea.XAxis.numticks = 10
        chartSettings.ChartArea.XAxis.size = 2

        ' Axis title backgrounds copy the outer BackColor, which is White because it was set
        ' first.
        chartSettings.ChartArea.XAxis.title.backcolor = chartSettings.BackColor
        chartSettings.ChartArea.XAxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        chartSettings.ChartArea.XAxis.title.forecolor = Color.Black
        chartSettings.ChartArea.XAxis.title.text = "Taps"
        chartSettings.ChartArea.XAxis.title.visible = True
        ' The Y axis scales automatically, so the 0 and 100 bounds given below are set but the
        ' automatic flag is on.
        chartSettings.ChartArea.Yaxis.automatic = True
        chartSettings.ChartArea.Yaxis.color = Color.DarkGray

        chartSettings.ChartArea.Yaxis.logarithmic = False
        chartSettings.ChartArea.Yaxis.majorticks.color = Color.DarkGray
        chartSettings.ChartArea.Yaxis.majorticks.lenght = 5
        chartSettings.ChartArea.Yaxis.majorticks.size = 2
        chartSettings.ChartArea.Yaxis.majorticks.visible = True
        chartSettings.ChartArea.Yaxis.maxvalue = 100

        chartSettings.ChartArea.Yaxis.minorticks.color = Color.Gray
        chartSettings.ChartArea.Yaxis.minorticks.lenght = 3
        chartSettings.ChartArea.Yaxis.minorticks.size = 1
        chartSettings.ChartArea.Yaxis.minorticks.visible = True
        chartSettings.ChartArea.Yaxis.minvalue = 0
        chartSettings.ChartArea.Yaxis.numbers.color = Color.Black
        chartSettings.ChartArea.Yaxis.numbers.format = "##0.###"
        chartSettings.ChartArea.Yaxis.numbers.visible = True
        chartSettings.ChartArea.Yaxis.numticks = 5
        chartSettings.ChartArea.Yaxis.size = 2
        chartSettings.ChartArea.Yaxis.title.backcolor = chartSettings.BackColor
        chartSettings.ChartArea.Yaxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        chartSettings.ChartArea.Yaxis.title.forecolor = Color.Black
        chartSettings.ChartArea.Yaxis.title.text = "Current (A)"
        chartSettings.ChartArea.Yaxis.title.visible = True

        ' The title text comes from entry 151 of the shared Messages table, but the title is
        ' hidden.
        chartSettings.GraphTitle.backcolor = chartSettings.BackColor
        chartSettings.GraphTitle.font = New Font("Tahoma", 9, FontStyle.Regular)
        chartSettings.GraphTitle.forecolor = Color.RoyalBlue
        chartSettings.GraphTitle.text = Messages(151)
        chartSettings.GraphTitle.visible = False
        ' The legend sits on the right with a black one-pixel border. It lists the series names A,
        ' B and C added by the redraw routine.
        chartSettings.Legend.visible = True
        chartSettings.Legend.backcolor = Color.White
        chartSettings.Legend.border.visible = True
        chartSettings.Legend.border.color = Color.Black
        chartSettings.Legend.border.size = 1
        chartSettings.Legend.border.style = CustomChart.CustomChart.BordStyle.SOLID_
        chartSettings.Legend.font = New Font("Tahoma", 10, FontStyle.Regular)
        chartSettings.Legend.position = CustomChart.CustomChart.enum_legendposition.RIGHT_
        chartSettings.Legend.size = 40

        ' Selection mode is turned off before the settings are applied to the chart.
        chartSettings.SelectionMode = False
        chart.ChartSettings = chartSettings

        ' Skips over the handler on a normal exit.
        GoTo EndSub
ErrGest:
        ' GestError returns an action code. 0 exits, 1 retries the failing statement and 2
        ' continues after it. Any other value also falls through to EndSub.
        nGestError = GestError(False)
        If nGestError = 0 Then GoTo EndSub
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next

EndSub:
        ' Pops the name pushed on entry, keeping the gcNomProc stack balanced.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Replaces all series with points built from the stored records in PTNoLoadI plus, under some
    ''' conditions, the current record, then repaints at once. The forceredraw parameter is not read
    ''' in this body.
    ''' </summary>
    Public Sub RedrawGraphPTNoLoadI(ByRef chart As CustomChart.CustomChart, CurrentPTNoLoadI As structures.struct_PT_NOLOADI, CurrentTapIdx As Integer, PTNoLoadI As structures.struct_PT_NOLOADI(), Optional forceredraw As Boolean = False)
        Dim i As Integer
        ' Phases A, B and C use entries 0, 1 and 2 of this palette: Red, Yellow and Blue.
        Dim colori() As Color = {Color.Red, Color.Yellow, Color.Blue, Color.Brown, Color.Violet, Color.Green}
        Dim colorIndex As Integer

        ' Pushed before On Error so the matching pop at EndSub stays balanced.
        gcNomProc.Add("MDPTNoLoadI:RedrawGraph", vbNullString)
        On Error GoTo ErrGest

        With chart
            ' Clearing first stops repeated calls from stacking duplicate series.
            .RemoveAllSeries()
            ' Axis edits are made on ca and applied by assigning it back to .ChartArea at the end
            ' of each phase case. Each call restarts the X range at 0 to 2 and only widens it from
            ' there.
            Dim ca As CustomChart.CustomChart.struct_chartArea = .ChartArea
            ca.XAxis.minvalue = 0
            ca.XAxis.maxvalue = 2
            ' One flag from the current record picks the value for every plotted point, stored
            ' records included. True selects IoutAtVRef and False selects IoutMis.
            Dim Areference As Boolean = CurrentPTNoLoadI.SetReference

            ' Phase values other than ONE_ and THREE_ match no case. The series stay cleared,
            ' nothing is added, and the chart is still repainted.
            Select Case CurrentPTNoLoadI.ptConfiguration.PTPhase
                Case PT_PHASES.ONE_
                    ' Both arrays start as Nothing and stay Nothing when no executed measurement
                    ' is found. Later steps test for that before sorting or plotting.
                    Dim Taps() As Double = Nothing
                    Dim Values() As Double = Nothing
                    If PTNoLoadI IsNot Nothing Then
                        For i = 0 To PTNoLoadI.Length - 1
                            ' Only measurements whose execution state is EXECUTED_ become points.
                            ' Any other state is skipped entirely.
                            If PTNoLoadI(i).Measures(0).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                ' Both arrays grow in step, one element at a time, so Taps(k) and
                                ' Values(k) always describe the same point.
                                ReDim Preserve Taps(UboundArray(Taps, 0) + 1)
                                ReDim Preserve Values(UboundArray(Values, 0) + 1)
                                Taps(Taps.Length - 1) = PTNoLoadI(i).Tap
                                If Areference Then
                                    Values(Values.Length - 1) = PTNoLoadI(i).Measures(0).IoutAtVRef
                                Else
                                    Values(Values.Length - 1) = PTNoLoadI(i).Measures(0).IoutMis
                                End If
                            End If
                        Next
                        ' The current record is added on top of the stored ones only when
                        ' CurrentTapIdx is negative and its phase measurement was executed. Any
                        ' other index value plots the stored records alone.
                        If CurrentTapIdx < 0 AndAlso CurrentPTNoLoadI.Measures(0).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                            ReDim Preserve Taps(UboundArray(Taps, 0) + 1)
                            ReDim Preserve Values(UboundArray(Values, 0) + 1)
                            Taps(Taps.Length - 1) = CurrentPTNoLoadI.Tap
                            If Areference Then
                                Values(Values.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                            Else
                                Values(Values.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                            End If
                        End If
                        ' Array.Sort with two arrays sorts the taps ascending and moves each value
                        ' with its tap, so the line runs left to right and the last tap is the
                        ' largest. For example, taps {5,1,3} with values {0.2,0.05,0.1} become
                        ' {1,3,5} with {0.05,0.1,0.2}.
                        If Taps IsNot Nothing Then Array.Sort(Taps, Values)
                    Else
                        ' With no stored array, at most one point is possible: the current record,
                        ' whatever CurrentTapIdx is. That is why no sort is needed on this path.
                        If CurrentPTNoLoadI.Measures(0).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                            ReDim Preserve Taps(UboundArray(Taps, 0) + 1)
                            ReDim Preserve Values(UboundArray(Values, 0) + 1)
                            Taps(Taps.Length - 1) = CurrentPTNoLoadI.Tap
                            If Areference Then
                                Values(Values.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                            Else
                                Values(Values.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                            End If
                        End If
                    End If

                    ' The series is only built when at least one point exists.
                    If Taps IsNot Nothing Then
                        Dim s As New CustomChart.CustomChart.struct_serie
                        colorIndex = 0
                        s.color = colori(colorIndex)
                        s.name = "A"
                        s.index = 0
                        s.numberofelements = Taps.Length
                        s.selected = False
                        s.selectedcolor = Color.Yellow
                        s.selectedpointidx = 0
                        s.selectedsize = 3
                        s.size = 1
                        ' Clone gives the series its own arrays, separate from these local
                        ' buffers.
                        s.xvalues = CType(Taps.Clone, Double())
                        s.yvalues = CType(Values.Clone, Double())
                        s.visible = True

                        s.kneepoint.visible = False
                        .AddSerie(s)

                        ' Because the taps are sorted, the last element is the highest tap. For
                        ' example, a highest tap of 5 raises the maximum to 6, while taps of 1 or
                        ' less leave it at 2.
                        If ca.XAxis.maxvalue < Taps(Taps.Length - 1) + 1 Then
                            ca.XAxis.maxvalue = Taps(Taps.Length - 1) + 1
                        End If
                    End If
                    ' The tick count is set to the same number as the axis maximum, for example 6
                    ' when the maximum is 6.
                    ca.XAxis.numticks = ca.XAxis.maxvalue
                    ' Writes the edited axis back so the new range and ticks take effect.
                    .ChartArea = ca
                ' Each phase gets its own tap and value lists because each phase's measurement is
                ' checked on its own. A tap can therefore appear in A but be missing from B or C.
                Case PT_PHASES.THREE_
                    Dim TapsA() As Double = Nothing
                    Dim TapsB() As Double = Nothing
                    Dim TapsC() As Double = Nothing
                    Dim ValuesA() As Double = Nothing
                    Dim ValuesB() As Double = Nothing
                    Dim ValuesC() As Double = Nothing
                    If PTNoLoadI IsNot Nothing Then
                        For i = 0 To PTNoLoadI.Length - 1

                            ' Measures(0) feeds phase A, Measures(1) feeds phase B and Measures(2)
                            ' feeds phase C. The same execution check applies to each phase
                            ' separately.
                            If PTNoLoadI(i).Measures(0).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                ReDim Preserve TapsA(UboundArray(TapsA, 0) + 1)
                                ReDim Preserve ValuesA(UboundArray(ValuesA, 0) + 1)
                                TapsA(TapsA.Length - 1) = PTNoLoadI(i).Tap
                                If Areference Then
                                    ValuesA(ValuesA.Length - 1) = PTNoLoadI(i).Measures(0).IoutAtVRef
                                Else
                                    ValuesA(ValuesA.Length - 1) = PTNoLoadI(i).Measures(0).IoutMis
                                End If
                            End If

                            If PTNoLoadI(i).Measures(1).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                ReDim Preserve TapsB(UboundArray(TapsB, 0) + 1)
                                ReDim Preserve ValuesB(UboundArray(ValuesB, 0) + 1)
                                TapsB(TapsB.Length - 1) = PTNoLoadI(i).Tap
                                If Areference Then
                                    ValuesB(ValuesB.Length - 1) = PTNoLoadI(i).Measures(1).IoutAtVRef
                                Else
                                    ValuesB(ValuesB.Length - 1) = PTNoLoadI(i).Measures(1).IoutMis
                                End If
                            End If

                            If PTNoLoadI(i).Measures(2).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                ReDim Preserve TapsC(UboundArray(TapsC, 0) + 1)
                                ReDim Preserve ValuesC(UboundArray(ValuesC, 0) + 1)
                                TapsC(TapsC.Length - 1) = PTNoLoadI(i).Tap
                                If Areference Then
                                    ValuesC(ValuesC.Length - 1) = PTNoLoadI(i).Measures(2).IoutAtVRef
                                Else
                                    ValuesC(ValuesC.Length - 1) = PTNoLoadI(i).Measures(2).IoutMis
                                End If
                            End If
                        Next
                        ' Same rule as the single-phase case: a negative CurrentTapIdx adds the
                        ' current record, one phase at a time, wherever that phase's measurement
                        ' was executed.
                        If CurrentTapIdx < 0 Then
                            If CurrentPTNoLoadI.Measures(0).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                ReDim Preserve TapsA(UboundArray(TapsA, 0) + 1)
                                ReDim Preserve ValuesA(UboundArray(ValuesA, 0) + 1)
                                TapsA(TapsA.Length - 1) = CurrentPTNoLoadI.Tap
                                If Areference Then
                                    ValuesA(ValuesA.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                                Else
                                    ValuesA(ValuesA.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                                End If
                            End If
                            If CurrentPTNoLoadI.Measures(1).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                ReDim Preserve TapsB(UboundArray(TapsB, 0) + 1)
                                ReDim Preserve ValuesB(UboundArray(ValuesB, 0) + 1)
                                TapsB(TapsB.Length - 1) = CurrentPTNoLoadI.Tap
                                If Areference Then
                                    ValuesB(ValuesB.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutAtVRef
                                Else
                                    ValuesB(ValuesB.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutMis
                                End If
                            End If
                            If CurrentPTNoLoadI.Measures(2).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                ReDim Preserve TapsC(UboundArray(TapsC, 0) + 1)
                                ReDim Preserve ValuesC(UboundArray(ValuesC, 0) + 1)
                                TapsC(TapsC.Length - 1) = CurrentPTNoLoadI.Tap
                                If Areference Then
                                    ValuesC(ValuesC.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutAtVRef
                                Else
                                    ValuesC(ValuesC.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutMis
                                End If
                            End If
                        End If
                        ' Each phase is sorted on its own, and an empty phase is skipped.
                        If TapsA IsNot Nothing Then Array.Sort(TapsA, ValuesA)
                        If TapsB IsNot Nothing Then Array.Sort(TapsB, ValuesB)
                        If TapsC IsNot Nothing Then Array.Sort(TapsC, ValuesC)
                    Else
                        ' With no stored array, each phase holds at most the current record's
                        ' point.
                        If CurrentPTNoLoadI.Measures(0).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                            ReDim Preserve TapsA(UboundArray(TapsA, 0) + 1)
                            ReDim Preserve ValuesA(UboundArray(ValuesA, 0) + 1)
                            TapsA(TapsA.Length - 1) = CurrentPTNoLoadI.Tap
                            If Areference Then
                                ValuesA(ValuesA.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                            Else
                                ValuesA(ValuesA.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                            End If
                        End If
                        If CurrentPTNoLoadI.Measures(1).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                            ReDim Preserve TapsB(UboundArray(TapsB, 0) + 1)
                            ReDim Preserve ValuesB(UboundArray(ValuesB, 0) + 1)
                            TapsB(TapsB.Length - 1) = CurrentPTNoLoadI.Tap
                            If Areference Then
                                ValuesB(ValuesB.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutAtVRef
                            Else
                                ValuesB(ValuesB.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutMis
                            End If
                        End If
                        If CurrentPTNoLoadI.Measures(2).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                            ReDim Preserve TapsC(UboundArray(TapsC, 0) + 1)
                            ReDim Preserve ValuesC(UboundArray(ValuesC, 0) + 1)
                            TapsC(TapsC.Length - 1) = CurrentPTNoLoadI.Tap
                            If Areference Then
                                ValuesC(ValuesC.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutAtVRef
                            Else
                                ValuesC(ValuesC.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutMis
                            End If
                        End If
                    End If

                    ' Series index, name and palette entry follow the phase: 0 with "A", 1 with
                    ' "B" and 2 with "C".
                    If TapsA IsNot Nothing Then
                        Dim s As New CustomChart.CustomChart.struct_serie
                        colorIndex = 0
                        s.color = colori(colorIndex)
                        s.name = "A"
                        s.index = 0
                        s.numberofelements = TapsA.Length
                        s.selected = False
                        s.selectedcolor = Color.Yellow
                        s.selectedpointidx = 0
                        s.selectedsize = 3
                        s.size = 1
                        s.xvalues = CType(TapsA.Clone, Double())
                        s.yvalues = CType(ValuesA.Clone, Double())
                        s.visible = True

                        s.kneepoint.visible = False
                        .AddSerie(s)

                        ' These checks only ever raise the maximum. After all three, it equals the
                        ' largest last tap plus one across the phases, but never less than 2.
                        If ca.XAxis.maxvalue < TapsA(TapsA.Length - 1) + 1 Then
                            ca.XAxis.maxvalue = TapsA(TapsA.Length - 1) + 1
                        End If
                    End If
                    ' Phase B series, built the same way as A with index 1 and the second palette
                    ' colour.
                    If TapsB IsNot Nothing Then
                        Dim s As New CustomChart.CustomChart.struct_serie
                        colorIndex = 1
                        s.color = colori(colorIndex)
                        s.name = "B"
                        s.index = 1
                        s.numberofelements = TapsB.Length
                        s.selected = False
                        s.selectedcolor = Color.Yellow
                        s.selectedpointidx = 0
                        s.selectedsize = 3
                        s.size = 1
                        s.xvalues = CType(TapsB.Clone, Double())
                        s.yvalues = CType(ValuesB.Clone, Double())
                        s.visible = True

                        s.kneepoint.visible = False
                        .AddSerie(s)

                        If ca.XAxis.maxvalue < TapsB(TapsB.Length - 1) + 1 Then
                            ca.XAxis.maxvalue = TapsB(TapsB.Length - 1) + 1
                        End If
                    End If
                    ' Phase C series, with index 2 and the third palette colour.
                    If TapsC IsNot Nothing Then
                        Dim s As New CustomChart.CustomChart.struct_serie
                        colorIndex = 2
                        s.color = colori(colorIndex)
                        s.name = "C"
                        s.index = 2
                        s.numberofelements = TapsC.Length
                        s.selected = False
                        s.selectedcolor = Color.Yellow
                        s.selectedpointidx = 0
                        s.selectedsize = 3
                        s.size = 1
                        s.xvalues = CType(TapsC.Clone, Double())
                        s.yvalues = CType(ValuesC.Clone, Double())
                        s.visible = True

                        s.kneepoint.visible = False
                        .AddSerie(s)

                        If ca.XAxis.maxvalue < TapsC(TapsC.Length - 1) + 1 Then
                            ca.XAxis.maxvalue = TapsC(TapsC.Length - 1) + 1
                        End If
                    End If
                    ' Ticks again follow the final maximum, which is then written back with the
                    ' area.
                    ca.XAxis.numticks = ca.XAxis.maxvalue
                    .ChartArea = ca
            End Select

            ' Paints straight away on a Graphics object from the control, over its full client
            ' rectangle, and disposes that object once Redraw returns.
            Dim g As Graphics = chart.CreateGraphics
            .Redraw(New System.Windows.Forms.PaintEventArgs(g, New Rectangle(0, 0, chart.Width, chart.Height)), True)
            g.Dispose()
        End With

        GoTo EndSub
ErrGest:
        ' Same action codes as in PrepareChartPTNoLoadI: 0 exits, 1 retries and 2 continues. Other
        ' values fall through to EndSub.
        nGestError = GestError(False)
        If nGestError = 0 Then GoTo EndSub
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next
EndSub:
        ' Pops the name pushed on entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

End Module
End Namespace
