Option Compare Text

Imports System.Drawing.Drawing2D
Imports CustomChart.CustomChart
Imports STSPrint.structures

''' <summary>
''' Holds the tan-delta chart routines: PrepareChartTanDelta gives a CustomChart its default look
''' once, ClearGraph empties it, and RedrawGraphTanDelta rebuilds the single plotted series from a
''' test's results and repaints it.
''' </summary>
Public Module MDTanDelta
#Region "FUNCTIONS"
#Region "Charts"
    ''' <summary>
    ''' Used twice: as the chart area's right margin in pixels and as the X axis tick count, so
    ''' changing it moves the margin and changes the number of X ticks together.
    ''' </summary>
    Const CHART_AREA_DEFAULT_RIGHT_MARGIN = 10

    ''' <summary>
    ''' Fills one local struct_chart with every setting and hands it to the chart in a single
    ''' assignment at the end. The axis ranges, marker units and titles set here are only defaults,
    ''' because RedrawGraphTanDelta overwrites them for each sweep type.
    ''' </summary>
    Public Sub PrepareChartTanDelta(ByRef chart As CustomChart.CustomChart)
        ' gcNomProc records the running procedure for GestError. The name added here is removed at
        ' processexit, so every route out of the Sub must pass through that label.
        gcNomProc.Add("MDTanDelta:PrepareChartTanDelta")
        On Error GoTo errPrepareChartTanDelta

        Dim chartsct As New CustomChart.CustomChart.struct_chart
        chartsct.BackColor = Color.White
        chartsct.Borders.color = Color.DarkGray
        chartsct.Borders.size = 2
        chartsct.Borders.style = BordStyle.Line
        chartsct.Borders.visible = True
        chartsct.SelectionMargins.bottom = 4
        chartsct.SelectionMargins.left = 4
        chartsct.SelectionMargins.top = 4
        chartsct.SelectionMargins.right = 4

        chartsct.ChartArea.BackColor = Color.AntiqueWhite
        chartsct.ChartArea.Borders.color = Color.AntiqueWhite
        chartsct.ChartArea.Borders.size = 1
        chartsct.ChartArea.Borders.style = BordStyle.Line
        chartsct.ChartArea.Borders.visible = True
        chartsct.ChartArea.BottomCursor.visible = False
        chartsct.ChartArea.HorizontalGrid.color = Color.LightGray
        chartsct.ChartArea.HorizontalGrid.size = 1
        chartsct.ChartArea.HorizontalGrid.style = DashStyle.Dash
        chartsct.ChartArea.HorizontalGrid.visible = True
        chartsct.ChartArea.LeftCursor.color = Color.RoyalBlue
        chartsct.ChartArea.LeftCursor.position = 0
        chartsct.ChartArea.LeftCursor.size = 2
        chartsct.ChartArea.LeftCursor.visible = False
        chartsct.ChartArea.Margins.bottom = 40
        chartsct.ChartArea.Margins.left = 60
        chartsct.ChartArea.Margins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN
        chartsct.ChartArea.Margins.top = 30

        chartsct.ChartArea.Markers.useseriecolor = True
        chartsct.ChartArea.Markers.color = Color.LightSkyBlue
        chartsct.ChartArea.Markers.bordercolor = Color.Blue
        chartsct.ChartArea.Markers.bordersize = 1
        chartsct.ChartArea.Markers.shape = enum_markershape.CIRCLE
        chartsct.ChartArea.Markers.size = 5
        chartsct.ChartArea.Markers.visible = True
        chartsct.ChartArea.Markers.useseriecolor = True
        ' Copies the left cursor colour, so this line has to stay after the LeftCursor colour is
        ' set above.
        chartsct.ChartArea.Markers.selectedbordercolor = chartsct.ChartArea.LeftCursor.color
        chartsct.ChartArea.Markers.selectedcolor = Color.Orange
        chartsct.ChartArea.Markers.selectedshowvalue = True
        ' Format strings for the value shown beside a selected marker: X to one decimal and Y to
        ' three. The V and nF units below are defaults that RedrawGraphTanDelta replaces per
        ' sweep.
        chartsct.ChartArea.Markers.xvalueformat = "##0.#"
        chartsct.ChartArea.Markers.yvalueformat = "##0.###"
        chartsct.ChartArea.Markers.xvalueum = "V"
        chartsct.ChartArea.Markers.yvalueum = "nF"

        chartsct.ChartArea.RightCursor.visible = False
        chartsct.ChartArea.TopCursor.color = Color.RoyalBlue
        chartsct.ChartArea.TopCursor.position = 0
        chartsct.ChartArea.TopCursor.size = 2
        chartsct.ChartArea.TopCursor.visible = False
        chartsct.ChartArea.VerticalGrid.color = Color.LightGray
        chartsct.ChartArea.VerticalGrid.size = 1
        chartsct.ChartArea.VerticalGrid.style = DashStyle.Dash
        chartsct.ChartArea.VerticalGrid.visible = True

        ' X axis scaling is fixed at 0 to 14000 rather than automatic. RedrawGraphTanDelta resets
        ' the range to 0 to 500 for frequency sweeps.
        chartsct.ChartArea.XAxis.automatic = False
        chartsct.ChartArea.XAxis.color = Color.DarkGray
        chartsct.ChartArea.XAxis.logarithmic = False
        chartsct.ChartArea.XAxis.majorticks.color = Color.DarkGray
        chartsct.ChartArea.XAxis.majorticks.lenght = 5
        chartsct.ChartArea.XAxis.majorticks.size = 2
        chartsct.ChartArea.XAxis.majorticks.visible = True
        chartsct.ChartArea.XAxis.maxvalue = 14000
        chartsct.ChartArea.XAxis.minorticks.color = Color.Gray
        chartsct.ChartArea.XAxis.minorticks.lenght = 3
        chartsct.ChartArea.XAxis.minorticks.size = 1
        chartsct.ChartArea.XAxis.minorticks.visible = True
        chartsct.ChartArea.XAxis.minvalue = 0
        chartsct.ChartArea.XAxis.numbers.color = Color.Black
        chartsct.ChartArea.XAxis.numbers.format = "##0"
        chartsct.ChartArea.XAxis.numbers.visible = True
        chartsct.ChartArea.XAxis.numticks = CHART_AREA_DEFAULT_RIGHT_MARGIN
        chartsct.ChartArea.XAxis.size = 2
        chartsct.ChartArea.XAxis.title.backcolor = chartsct.BackColor
        chartsct.ChartArea.XAxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        chartsct.ChartArea.XAxis.title.forecolor = Color.Black
        chartsct.ChartArea.XAxis.title.text = ""
        chartsct.ChartArea.XAxis.title.visible = True

        ' The Y axis starts out automatic with a 0 to 100 placeholder range. RedrawGraphTanDelta
        ' switches it to manual and computes the range from the data.
        chartsct.ChartArea.Yaxis.automatic = True
        chartsct.ChartArea.Yaxis.color = Color.DarkGray
        chartsct.ChartArea.Yaxis.logarithmic = False
        chartsct.ChartArea.Yaxis.majorticks.color = Color.DarkGray
        chartsct.ChartArea.Yaxis.majorticks.lenght = 5
        chartsct.ChartArea.Yaxis.majorticks.size = 2
        chartsct.ChartArea.Yaxis.majorticks.visible = True
        chartsct.ChartArea.Yaxis.maxvalue = 100
        chartsct.ChartArea.Yaxis.minorticks.color = Color.Gray
        chartsct.ChartArea.Yaxis.minorticks.lenght = 3
        chartsct.ChartArea.Yaxis.minorticks.size = 1
        chartsct.ChartArea.Yaxis.minorticks.visible = True
        chartsct.ChartArea.Yaxis.minvalue = 0
        chartsct.ChartArea.Yaxis.numbers.color = Color.Black
        chartsct.ChartArea.Yaxis.numbers.format = "##0.###"
        chartsct.ChartArea.Yaxis.numbers.visible = True
        chartsct.ChartArea.Yaxis.numticks = 5
        chartsct.ChartArea.Yaxis.size = 2
        chartsct.ChartArea.Yaxis.title.backcolor = chartsct.BackColor
        chartsct.ChartArea.Yaxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        chartsct.ChartArea.Yaxis.title.forecolor = Color.Black
        chartsct.ChartArea.Yaxis.title.text = ""
        chartsct.ChartArea.Yaxis.title.visible = True

        ' Title text stays empty until RedrawGraphTanDelta writes the sweep description.
        chartsct.GraphTitle.backcolor = chartsct.BackColor
        chartsct.GraphTitle.font = New Font("Tahoma", 9, FontStyle.Regular)
        chartsct.GraphTitle.forecolor = Color.RoyalBlue
        chartsct.GraphTitle.text = ""
        chartsct.GraphTitle.visible = True

        chartsct.Legend.visible = False
        chartsct.Legend.backcolor = Color.White
        chartsct.Legend.border.color = Color.Black
        chartsct.Legend.border.size = 2
        chartsct.Legend.border.style = BordStyle.Line
        chartsct.Legend.font = New Font("Tahoma", 10, FontStyle.Regular)
        chartsct.Legend.position = enum_legendposition.RIGHT
        chartsct.Legend.size = 60

        chartsct.SelectionMode = False

        ' Nothing above affects the chart until this assignment applies all the settings at once.
        chart.ChartSettings = chartsct
        GoTo processexit

' GroupError handling: when GestError returns 1, Resume retries the failing line; when it returns
' 2, Resume Next skips that line; when it returns 0, control falls through to processexit and the
' procedure name is still removed.
errPrepareChartTanDelta:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
processexit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Removes every series from the chart without repainting it. RedrawGraphTanDelta does its own
    ''' removal and repaint.
    ''' </summary>
    Public Sub ClearGraph(ByRef chart As CustomChart.CustomChart)
        gcNomProc.Add("MDTanDelta:ClearGraph")
        On Error GoTo errClearGraph

        chart.RemoveAllSeries()
        GoTo processexit

errClearGraph:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
processexit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Clears the chart, keeps only the test details that ran normally, and builds X/Y arrays whose
    ''' columns depend on the sweep type and on yaxisdef. It then fits the Y range to the data, adds
    ''' one sorted series, writes back the area and title settings, and repaints. The repaint also
    ''' happens when there is nothing to plot.
    ''' </summary>
    Public Sub RedrawGraphTanDelta(ByRef chart As CustomChart.CustomChart, TDTest As struct_TDTestsAuto, yaxisdef As enum_TDGRAPH_YAXIS, SWInfo As struct_SWInfo)
        gcNomProc.Add("MDTanDelta:RedrawGraphTanDelta")
        On Error GoTo errRedrawGraphTanDelta

        '--Colors for the series:
        Dim colors As Color() = New Color(4) {Color.Red, Color.Blue, Color.Green, Color.Brown, Color.Violet}
        Dim curcolor As Integer

        Dim yaxis_testdata(), xaxis_testdata() As Double
        '--Get test data:
        Dim xcurtest As Integer
        ' Starts at -1 so the first ReDim Preserve creates an array of length 1. With three
        ' executed details, the indexes used are 0, 1 and 2.
        Dim currentpoint As Integer = -1
        Dim curTDTestPoints As struct_TDTestsAutoDetails()
        ' Series are removed before the early exits, so a test with no usable points ends up as a
        ' blank chart rather than one showing stale data.
        chart.RemoveAllSeries()

        ' Jumps straight to processexit, which still repaints the chart, now empty.
        If TDTest.TestDetails Is Nothing Then GoTo processexit
        For xcurtest = TDTest.TestDetails.GetLowerBound(0) To TDTest.TestDetails.GetUpperBound(0)
            ' Only details whose evaluation is EXECUTEDNORMAL are plotted. Each one is appended
            ' through Clone, and the array grows by one element per kept detail.
            If TDTest.TestDetails(xcurtest).Evaluation.execution = EXECUTION_.EXECUTEDNORMAL Then
                currentpoint += 1
                ReDim Preserve curTDTestPoints(currentpoint)
                curTDTestPoints(currentpoint) = TDTest.TestDetails(xcurtest).Clone()
            End If
        Next
        ' The array stays Nothing when no detail ran normally, so the same empty repaint path is
        ' taken.
        If curTDTestPoints Is Nothing Then GoTo processexit

        ' Area and title changes are made on these locals and only reach the chart when they are
        ' assigned back after AddSerie.
        Dim charttdsct As struct_chartArea = chart.ChartArea
        Dim charttitlesct As struct_title = chart.GraphTitle

        ' Both arrays have one slot per kept point. A slot stays 0 when the sweep or yaxisdef
        ' matches no Case below.
        ReDim xaxis_testdata(curTDTestPoints.Length - 1)
        ReDim yaxis_testdata(curTDTestPoints.Length - 1)

        ' VOLTAGE and SPECVALUES both plot against voltage on a 0 to 14000 axis and differ only in
        ' the title message. FREQUENCY plots against frequency on a 0 to 500 axis. Any other sweep
        ' value leaves the arrays at zero and the axes unchanged.
        Select Case TDTest.Sweep
            Case TDTESTSWEEP.VOLTAGE
                ' The title shows the fixed parameter of the sweep, here the test frequency
                ' followed by Hz.
                charttitlesct.text = Messages(190) & " " & TDTest.Frequency & "Hz" '-- Freqüência
                charttdsct.XAxis.title.text = Messages(194) '-- Tensão (V)

                charttdsct.XAxis.minvalue = 0
                charttdsct.XAxis.maxvalue = 14000

                For xcurtest = 0 To curTDTestPoints.Length - 1
                    xaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Voltage

                    ' CP plots capacitance in nF. TD plots the dissipation value without a unit,
                    ' titled through GetTDDesc according to SWInfo.SW_PFNaming.
                    Select Case yaxisdef
                        Case enum_TDGRAPH_YAXIS.CP
                            yaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Cp
                            charttdsct.Yaxis.title.text = Messages(195) '--Capacitância (nF)
                            charttdsct.Markers.xvalueum = "V"
                            charttdsct.Markers.yvalueum = "nF"
                        Case enum_TDGRAPH_YAXIS.TD
                            yaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Td
                            charttdsct.Yaxis.title.text = GetTDDesc(SWInfo.SW_PFNaming) '--fator de dissipação (%)
                            charttdsct.Markers.xvalueum = "V"
                            charttdsct.Markers.yvalueum = ""
                    End Select

                    charttdsct.Yaxis.automatic = False
                    ' Recomputed on every pass over the whole array, including slots not yet
                    ' filled, which still hold 0. Only the last pass, which sees every value,
                    ' decides the result. Example: Cp values 2.0 and 2.5 give a range of 1.8 to
                    ' 2.75.
                    charttdsct.Yaxis.minvalue = GetMinArrayValue(yaxis_testdata) * 0.9
                    charttdsct.Yaxis.maxvalue = GetMaxArrayValue(yaxis_testdata) * 1.1
                Next

            Case TDTESTSWEEP.FREQUENCY
                charttitlesct.text = Messages(191) & " " & TDTest.Voltage & "V" '-- Voltage
                charttdsct.XAxis.title.text = Messages(196) '-- Frequência (Hz)

                charttdsct.XAxis.minvalue = 0
                ' The frequency axis is fixed at 0 to 500, unlike the voltage sweeps' 0 to 14000.
                charttdsct.XAxis.maxvalue = 500

                For xcurtest = 0 To curTDTestPoints.Length - 1
                    xaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Frequency
                    Select Case yaxisdef
                        Case enum_TDGRAPH_YAXIS.CP
                            yaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Cp
                            charttdsct.Yaxis.title.text = Messages(195) '--Capacitância (nF)
                            charttdsct.Markers.xvalueum = "Hz"
                            charttdsct.Markers.yvalueum = "nF"
                        Case enum_TDGRAPH_YAXIS.TD
                            yaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Td
                            charttdsct.Yaxis.title.text = GetTDDesc(SWInfo.SW_PFNaming) '--fator de dissipação (%)
                            charttdsct.Markers.xvalueum = "Hz"
                            charttdsct.Markers.yvalueum = ""
                    End Select

                    charttdsct.Yaxis.automatic = False
                    ' Same 10% padding below the minimum and above the maximum as the voltage
                    ' sweep. The value left by the final pass is the one that counts.
                    charttdsct.Yaxis.minvalue = GetMinArrayValue(yaxis_testdata) * 0.9
                    charttdsct.Yaxis.maxvalue = GetMaxArrayValue(yaxis_testdata) * 1.1
                Next

            Case TDTESTSWEEP.SPECVALUES
                ' Titled with message 153 plus the test frequency. The X data comes from voltage,
                ' exactly as in the voltage sweep.
                charttitlesct.text = Messages(153) & " " & TDTest.Frequency & "Hz"
                charttdsct.XAxis.title.text = Messages(194) '-- Tensão (V)

                charttdsct.XAxis.minvalue = 0
                charttdsct.XAxis.maxvalue = 14000

                For xcurtest = 0 To curTDTestPoints.Length - 1
                    xaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Voltage

                    Select Case yaxisdef
                        Case enum_TDGRAPH_YAXIS.CP
                            yaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Cp
                            charttdsct.Yaxis.title.text = Messages(195) '--Capacitância (nF)
                            charttdsct.Markers.xvalueum = "V"
                            charttdsct.Markers.yvalueum = "nF"
                        Case enum_TDGRAPH_YAXIS.TD
                            yaxis_testdata(xcurtest) = curTDTestPoints(xcurtest).Td
                            charttdsct.Yaxis.title.text = GetTDDesc(SWInfo.SW_PFNaming) '--fator de dissipação (%)
                            charttdsct.Markers.xvalueum = "V"
                            charttdsct.Markers.yvalueum = ""
                    End Select

                    charttdsct.Yaxis.automatic = False
                    charttdsct.Yaxis.minvalue = GetMinArrayValue(yaxis_testdata) * 0.9
                    charttdsct.Yaxis.maxvalue = GetMaxArrayValue(yaxis_testdata) * 1.1
                Next
        End Select

        ' Exactly one series is drawn, named from the test's TDCap through GetTDCapacitanceDesc.
        Dim chartthserie As New struct_serie
        chartthserie.name = GetTDCapacitanceDesc(TDTest.TDCap)
        chartthserie.color = colors(curcolor)
        chartthserie.index = 0
        ' numberofelements matches the array length, so it equals the number of normally executed
        ' details.
        chartthserie.numberofelements = curTDTestPoints.Length
        chartthserie.selected = False
        chartthserie.selectedcolor = Color.Yellow
        chartthserie.selectedpointidx = 0
        chartthserie.selectedsize = 3
        chartthserie.size = 1
        chartthserie.xvalues = xaxis_testdata
        chartthserie.yvalues = yaxis_testdata
        'sort arrays as voltage ascending or frequency ascending depending on what we are testing on test:
        Array.Sort(chartthserie.xvalues, chartthserie.yvalues)
        chartthserie.visible = True
        chartthserie.kneepoint.visible = False
        chartthserie.kneepoint.valid = False


        ' The series is added before the edited area and title are written back. All three are in
        ' place before the repaint at processexit.
        chart.AddSerie(chartthserie)
        chart.ChartArea = charttdsct
        chart.GraphTitle = charttitlesct
processexit:
        ' Reached both after a normal build and from the early exits. The chart is repainted over
        ' its full client rectangle with a temporary Graphics object, which is disposed right
        ' after the call.
        Dim redrawGraphics As System.Drawing.Graphics = chart.CreateGraphics()
        chart.Redraw(New System.Windows.Forms.PaintEventArgs(redrawGraphics, New Rectangle(0, 0, chart.Width, chart.Height)), True)
        redrawGraphics.Dispose()
        GoTo processexit2
' If GestError returns 0, control falls through to processexit2, so the chart is not repainted
' after an error.
errRedrawGraphTanDelta:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
processexit2:
        ' Removes the name added at entry, matching the other two routines.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region
#End Region
End Module
