' Configures and draws a chart of capacitance or tan delta measurements on a CustomChart control.
' PrepareChartTanDelta applies a fixed default look and axis setup through ChartSettings.
' ClearGraph drops the series. RedrawGraphTanDelta rebuilds one series from the executed
' measurements of a test and paints it immediately. RedrawGraphTanDelta starts from the chart's
' current ChartArea and GraphTitle and changes only titles, ranges and marker units, so the rest
' of the look comes from settings applied earlier, normally by PrepareChartTanDelta. Each routine
' pushes its name onto gcNomProc on entry, pops it on exit, and routes errors to
' Utilities.GestError.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports CustomChart
Imports STSPrint.structures
Namespace STSPrint
Public Module MDTanDelta

#Region "Constant Definitions"
    ''' <summary>
    ''' Right margin of the chart area; the same value, 10, is also used as the X axis tick count in
    ''' PrepareChartTanDelta.
    ''' </summary>
    Private Const CHART_AREA_DEFAULT_RIGHT_MARGIN As Integer = 10 


#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Initializes a chart for drawing tangent delta curve, using defaults settings.
    ''' </summary>
    Public Sub PrepareChartTanDelta(ByRef chart As CustomChart.CustomChart)

        ' The name pushed here is removed at EventExitSub, so every way out of the routine,
        ' including the error path, must end at that label to keep gcNomProc balanced.
        gcNomProc.Add("MDTanDelta:PrepareChartTanDelta")
        On Error GoTo ERRH

        Dim chartdef As CustomChart.CustomChart.struct_chart
        ' All settings go into a fresh struct that reaches the chart in a single assignment at the
        ' end, so an error that makes GestError exit leaves the chart's previous settings
        ' untouched.
        chartdef = New CustomChart.CustomChart.struct_chart

        chartdef.BackColor = Color.White
        chartdef.Borders.color = Color.DarkGray
        chartdef.Borders.size = 2
        chartdef.Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
        chartdef.Borders.visible = True
        chartdef.SelectionMargins.bottom = 4
        chartdef.SelectionMargins.left = 4
        chartdef.SelectionMargins.top = 4
        chartdef.SelectionMargins.right = 4

        chartdef.ChartArea.BackColor = Color.AntiqueWhite
        chartdef.ChartArea.Borders.color = Color.AntiqueWhite
        chartdef.ChartArea.Borders.size = 1
        chartdef.ChartArea.Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
        chartdef.ChartArea.Borders.visible = True
        chartdef.ChartArea.BottomCursor.visible = False

        chartdef.ChartArea.HorizontalGrid.color = Color.LightGray
        chartdef.ChartArea.HorizontalGrid.size = 1
        chartdef.ChartArea.HorizontalGrid.style = Drawing2D.DashStyle.Dash
        chartdef.ChartArea.HorizontalGrid.visible = True
        chartdef.ChartArea.LeftCursor.color = Color.RoyalBlue
        chartdef.ChartArea.LeftCursor.position = 0
        chartdef.ChartArea.LeftCursor.size = 2
        chartdef.ChartArea.LeftCursor.visible = False

        chartdef.ChartArea.Margins.bottom = 40
        chartdef.ChartArea.Margins.left = 60
        chartdef.ChartArea.Margins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN
        chartdef.ChartArea.Margins.top = 30
        chartdef.ChartArea.Markers.useseriecolor = True
        chartdef.ChartArea.Markers.color = Color.LightSkyBlue
        chartdef.ChartArea.Markers.bordercolor = Color.Blue
        chartdef.ChartArea.Markers.bordersize = 1
        chartdef.ChartArea.Markers.shape = CustomChart.CustomChart.enum_markershape.SQUARE_
        chartdef.ChartArea.Markers.size = 5
        chartdef.ChartArea.Markers.visible = True
        chartdef.ChartArea.Markers.useseriecolor = True
        ' Copies the left cursor colour, so this line must stay after the LeftCursor settings;
        ' placed earlier, it would pick up an unset colour.
        chartdef.ChartArea.Markers.selectedbordercolor = chartdef.ChartArea.LeftCursor.color
        chartdef.ChartArea.Markers.selectedcolor = Color.Orange
        chartdef.ChartArea.Markers.selectedshowvalue = True
        ' Marker labels show X with at most one decimal and Y with up to three, in volts and
        ' nanofarads; RedrawGraphTanDelta replaces these units to suit the sweep and the Y
        ' quantity.
        chartdef.ChartArea.Markers.xvalueformat = "##0.#"
        chartdef.ChartArea.Markers.yvalueformat = "##0.###"
        chartdef.ChartArea.Markers.xvalueum = "V"
        chartdef.ChartArea.Markers.yvalueum = "nF"

        chartdef.ChartArea.RightCursor.visible = False
        chartdef.ChartArea.TopCursor.color = Color.RoyalBlue
        chartdef.ChartArea.TopCursor.position = 0
        chartdef.ChartArea.TopCursor.size = 2
        chartdef.ChartArea.TopCursor.visible = False
        chartdef.ChartArea.VerticalGrid.color = Color.LightGray
        chartdef.ChartArea.VerticalGrid.size = 1
        chartdef.ChartArea.VerticalGrid.style = Drawing2D.DashStyle.Dash
        chartdef.ChartArea.VerticalGrid.visible = True
        ' The X range is fixed at 0 to 14000 with 10 ticks. The Y axis stays automatic until a
        ' redraw sets explicit limits from the data.
        chartdef.ChartArea.XAxis.automatic = False
        chartdef.ChartArea.XAxis.color = Color.DarkGray
        chartdef.ChartArea.XAxis.logarithmic = False
        chartdef.ChartArea.XAxis.majorticks.color = Color.DarkGray
        chartdef.ChartArea.XAxis.majorticks.lenght = 5
        chartdef.ChartArea.XAxis.majorticks.size = 2
        chartdef.ChartArea.XAxis.majorticks.visible = True
        chartdef.ChartArea.XAxis.maxvalue = 14000
        chartdef.ChartArea.XAxis.minorticks.color = Color.Gray
        chartdef.ChartArea.XAxis.minorticks.lenght = 3
        chartdef.ChartArea.XAxis.minorticks.size = 1
        chartdef.ChartArea.XAxis.minorticks.visible = True
        chartdef.ChartArea.XAxis.minvalue = 0
        chartdef.ChartArea.XAxis.numbers.color = Color.Black
        chartdef.ChartArea.XAxis.numbers.format = "##0"
        chartdef.ChartArea.XAxis.numbers.visible = True
        chartdef.ChartArea.XAxis.numticks = CHART_AREA_DEFAULT_RIGHT_MARGIN
        chartdef.ChartArea.XAxis.size = 2

        ' Title backgrounds copy the chart back colour, so BackColor must be assigned before these
        ' lines.
        chartdef.ChartArea.XAxis.title.backcolor = chartdef.BackColor
        chartdef.ChartArea.XAxis.title.font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        chartdef.ChartArea.XAxis.title.forecolor = Color.Black
        chartdef.ChartArea.XAxis.title.text = ""
        chartdef.ChartArea.XAxis.title.visible = True
        chartdef.ChartArea.Yaxis.automatic = True
        chartdef.ChartArea.Yaxis.color = Color.DarkGray
        chartdef.ChartArea.Yaxis.logarithmic = False
        chartdef.ChartArea.Yaxis.majorticks.color = Color.DarkGray
        chartdef.ChartArea.Yaxis.majorticks.lenght = 5
        chartdef.ChartArea.Yaxis.majorticks.size = 2
        chartdef.ChartArea.Yaxis.majorticks.visible = True
        chartdef.ChartArea.Yaxis.maxvalue = 100
        chartdef.ChartArea.Yaxis.minorticks.color = Color.Gray
        chartdef.ChartArea.Yaxis.minorticks.lenght = 3
        chartdef.ChartArea.Yaxis.minorticks.size = 1
        chartdef.ChartArea.Yaxis.minorticks.visible = True
        chartdef.ChartArea.Yaxis.minvalue = 0
        chartdef.ChartArea.Yaxis.numbers.color = Color.Black
        chartdef.ChartArea.Yaxis.numbers.format = "##0.###"
        chartdef.ChartArea.Yaxis.numbers.visible = True
        chartdef.ChartArea.Yaxis.numticks = 5
        chartdef.ChartArea.Yaxis.size = 2

        chartdef.ChartArea.Yaxis.title.backcolor = chartdef.BackColor
        chartdef.ChartArea.Yaxis.title.font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        chartdef.ChartArea.Yaxis.title.forecolor = Color.Black
        chartdef.ChartArea.Yaxis.title.text = ""
        chartdef.ChartArea.Yaxis.title.visible = True
        chartdef.GraphTitle.backcolor = chartdef.BackColor
        chartdef.GraphTitle.font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        chartdef.GraphTitle.forecolor = Color.RoyalBlue
        chartdef.GraphTitle.text = ""
        chartdef.GraphTitle.visible = True
        ' The legend stays hidden; its other fields only take effect if a caller later makes it
        ' visible.
        chartdef.Legend.visible = False
        chartdef.Legend.backcolor = Color.White
        chartdef.Legend.border.color = Color.Black
        chartdef.Legend.border.size = 2
        chartdef.Legend.border.style = CustomChart.CustomChart.BordStyle.SOLID_
        chartdef.Legend.font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        chartdef.Legend.position = CustomChart.CustomChart.enum_legendposition.RIGHT_
        chartdef.Legend.size = 60
        chartdef.SelectionMode = False

        chart.ChartSettings = chartdef

        GoTo EventExitSub
ERRH:
		' GestError chooses the recovery: 1 retries the failing statement, 2 continues after it,
		' and 0 leaves. Any other value also reaches EventExitSub, because control falls through
		' when no case matches.
		nGestError = Utilities.GestError(False)
		Select Case nGestError
			Case 1 'Resume
				Resume
			Case 2 'Resume Next
				Resume Next
			Case 0 'Exit sub
				GoTo EventExitSub
		End Select
EventExitSub:
        ' Removes the entry at position Count, which is the name pushed on entry provided nested
        ' calls have popped their own.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Clears the graph
    ''' </summary>
    Public Sub ClearGraph(ByRef chart As CustomChart.CustomChart)

        gcNomProc.Add("MDTanDelta:ClearGraph")
        On Error GoTo ERRH

        ' Only the series are removed and nothing is repainted here, so a caller that needs a
        ' visible update must redraw the chart afterwards.
        chart.RemoveAllSeries()

        GoTo EventExitSub
ERRH:
		nGestError = Utilities.GestError(False)
		Select Case nGestError
			Case 1 'Resume
				Resume
			Case 2 'Resume Next
				Resume Next
			Case 0 'Exit sub
				GoTo EventExitSub
		End Select
EventExitSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Redraws Tan Delta graph.
    ''' </summary>
    ''' <param name="chart">Chart to be redrawn</param>
    Public Sub RedrawGraphTanDelta(ByRef chart As CustomChart.CustomChart, TDTest As structures.struct_TDTestsAuto, ByVal yaxisdef As structures.enum_TDGRAPH_YAXIS, _
                                   ByVal SWInfo As structures.struct_SWInfo)

        gcNomProc.Add("MDTanDelta:RedrawGraphTanDelta")
        On Error GoTo ERRH

        ' Series colour palette; k is not assigned below and keeps its default of 0, so the single
        ' series is drawn red.
        Dim col As Color() = {Color.Red, Color.Blue, Color.Green, Color.Brown, Color.Violet}
		Dim maxserie As Integer
        Dim k As Integer

        With chart
            ' Old series are dropped first, so a test with no usable data still ends as an empty,
            ' repainted chart by way of RedrawChart.
            .RemoveAllSeries()

			If TDTest.TestDetails Is Nothing Then GoTo RedrawChart

            'Copiamos y vamos actualizando
            Dim ResultsMnts As structures.struct_TDTestsAutoDetails()
            ResultsMnts = Nothing

            ' maxserie is the last filled index of ResultsMnts; it starts at -1 so that the first
            ' executed detail lands at index 0.
            maxserie = -1
            Dim i As Integer

            For i = TDTest.TestDetails.GetLowerBound(0) To TDTest.TestDetails.GetUpperBound(0)
                ' Only details marked executed are plotted; each one grows ResultsMnts by one slot
                ' and stores its Clone. Example: executions EXECUTED_, not executed, EXECUTED_
                ' give a ResultsMnts of length 2.
                If TDTest.TestDetails(i).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                    maxserie = maxserie + 1
                    ReDim Preserve ResultsMnts(maxserie)
					ResultsMnts(maxserie) = CType(TDTest.TestDetails(i).Clone, structures.struct_TDTestsAutoDetails)
                End If
            Next

            ' With no executed measurement, ResultsMnts is still Nothing and the chart is
            ' repainted with no series.
            If ResultsMnts Is Nothing Then GoTo RedrawChart

            ' Working copies of the chart area and title; the sweep cases edit them, and they are
            ' written back to the chart only after the series is added.
            Dim xaxisdef As CustomChart.CustomChart.struct_chartArea = .ChartArea
            Dim graphtitledef As CustomChart.CustomChart.struct_title = .GraphTitle

            ' x and y are sized to the executed count and filled in step, so index i in both
            ' belongs to the same measurement.
            Dim x(ResultsMnts.Length - 1) As Double
            Dim y(ResultsMnts.Length - 1) As Double
            '   El eje X será el voltaje o la frecuencia.
            Select Case TDTest.Sweep
                Case structures.TDTESTSWEEP.VOLTAGE_
                    graphtitledef.text = MDMessages.Messages(190) & " " & TDTest.Frequency & "Hz"
                    xaxisdef.XAxis.title.text = MDMessages.Messages(194)

                    xaxisdef.XAxis.minvalue = 0
                    xaxisdef.XAxis.maxvalue = 14000

                    For i = 0 To ResultsMnts.Length - 1
                        x(i) = ResultsMnts(i).Voltage
                        ' Y is either Cp in nF or Td with a unitless marker label; titles and
                        ' units are rewritten with the same values on every pass. If yaxisdef
                        ' matches neither case, y stays all zeros.
                        Select Case yaxisdef
                            Case structures.enum_TDGRAPH_YAXIS.CAPACITANCE_
                                y(i) = ResultsMnts(i).Cp
                                xaxisdef.Yaxis.title.text = MDMessages.Messages(195)
                                xaxisdef.Markers.xvalueum = "V"
                                xaxisdef.Markers.yvalueum = "nF"
                            Case structures.enum_TDGRAPH_YAXIS.TANDELTA_
                                y(i) = ResultsMnts(i).Td
                                xaxisdef.Yaxis.title.text = MD_STSPRO.GetTDDesc(SWInfo.SW_PFNaming)
                                xaxisdef.Markers.xvalueum = "V"
                                xaxisdef.Markers.yvalueum = ""
                        End Select

                        ' Limits are recomputed over the whole y array on every pass, including
                        ' slots still at 0, so only the last pass, with y complete, sets the final
                        ' range. Example: a final y of 2.0, 3.5, 5.0 gives minvalue 1.8 and
                        ' maxvalue 5.5.
                        xaxisdef.Yaxis.automatic = False
                        xaxisdef.Yaxis.minvalue = Utilities.GetMinArrayValue(y) * 0.9
                        xaxisdef.Yaxis.maxvalue = Utilities.GetMaxArrayValue(y) * 1.1

                    Next

                Case structures.TDTESTSWEEP.FREQUENCY_
                    graphtitledef.text = MDMessages.Messages(191) & " " & TDTest.Voltage & "V"
                    xaxisdef.XAxis.title.text = MDMessages.Messages(196)

                    xaxisdef.XAxis.minvalue = 0
                    xaxisdef.XAxis.maxvalue = 500

                    For i = 0 To ResultsMnts.Length - 1
                        x(i) = ResultsMnts(i).Frequency
                        Select Case yaxisdef
                            Case structures.enum_TDGRAPH_YAXIS.CAPACITANCE_
                                y(i) = ResultsMnts(i).Cp
                                xaxisdef.Yaxis.title.text = MDMessages.Messages(195)
                                xaxisdef.Markers.xvalueum = "Hz"
                                xaxisdef.Markers.yvalueum = "nF"
                            Case structures.enum_TDGRAPH_YAXIS.TANDELTA_
                                y(i) = ResultsMnts(i).Td
                                xaxisdef.Yaxis.title.text = MD_STSPRO.GetTDDesc(SWInfo.SW_PFNaming)
                                xaxisdef.Markers.xvalueum = "Hz"
                                xaxisdef.Markers.yvalueum = ""
                        End Select

                        ' Same padding rule as the voltage sweep: 10% below the smallest and 10%
                        ' above the largest value once y is full.
                        xaxisdef.Yaxis.automatic = False
                        xaxisdef.Yaxis.minvalue = Utilities.GetMinArrayValue(y) * 0.9
                        xaxisdef.Yaxis.maxvalue = Utilities.GetMaxArrayValue(y) * 1.1

                    Next

                Case structures.TDTESTSWEEP.NONE_
                    ' NONE_ is drawn like a voltage sweep, titled with message 153 and the test
                    ' frequency.
                    graphtitledef.text = MDMessages.Messages(153) & " " & TDTest.Frequency & "Hz"
                    xaxisdef.XAxis.title.text = MDMessages.Messages(194)

                    xaxisdef.XAxis.minvalue = 0
                    xaxisdef.XAxis.maxvalue = 14000

                    For i = 0 To ResultsMnts.Length - 1
                        x(i) = ResultsMnts(i).Voltage
                        Select Case yaxisdef
                            Case structures.enum_TDGRAPH_YAXIS.CAPACITANCE_
                                y(i) = ResultsMnts(i).Cp
                                xaxisdef.Yaxis.title.text = MDMessages.Messages(195)
                                xaxisdef.Markers.xvalueum = "V"
                                xaxisdef.Markers.yvalueum = "nF"
                            Case structures.enum_TDGRAPH_YAXIS.TANDELTA_
                                y(i) = ResultsMnts(i).Td
                                xaxisdef.Yaxis.title.text = MD_STSPRO.GetTDDesc(SWInfo.SW_PFNaming)
                                xaxisdef.Markers.xvalueum = "V"
                                xaxisdef.Markers.yvalueum = ""
                        End Select

                        xaxisdef.Yaxis.automatic = False
                        xaxisdef.Yaxis.minvalue = Utilities.GetMinArrayValue(y) * 0.9
                        xaxisdef.Yaxis.maxvalue = Utilities.GetMaxArrayValue(y) * 1.1

                    Next

            End Select

            Dim Serie As CustomChart.CustomChart.struct_serie
            Serie = New CustomChart.CustomChart.struct_serie

            ' A single series carries all executed measurements and is named from the test's
            ' capacitance setting.
            Serie.name = MD_STSPRO.GetTDCapacitanceDesc(TDTest.TDCap)
            Serie.color = col(k)
            Serie.index = 0
			Serie.numberofelements = ResultsMnts.Length
            Serie.selected = False
            Serie.selectedcolor = Color.Yellow
            Serie.selectedpointidx = 0
            Serie.selectedsize = 3
            Serie.size = 1
            Serie.xvalues = x
            Serie.yvalues = y

            ' Sorts x ascending and reorders y with it, so the line joins points from left to
            ' right. Example: x 1000, 500 with y 3, 2 becomes x 500, 1000 with y 2, 3.
            Array.Sort(Serie.xvalues, Serie.yvalues)

            Serie.visible = True
            Serie.kneepoint.visible = False
            Serie.kneepoint.valid = False
            .AddSerie(Serie)

            ' The edited axes and title are written back after AddSerie, so the redraw below uses
            ' both the new series and the new ranges.
            .ChartArea = xaxisdef
            .GraphTitle = graphtitledef

        End With

RedrawChart:
        With chart
            ' Paints at once through a Graphics created on the control over its full size, then
            ' releases it; this path also runs when there is nothing to plot.
            Dim g As System.Drawing.Graphics = chart.CreateGraphics()
            .Redraw(New System.Windows.Forms.PaintEventArgs(g, New Rectangle(0, 0, chart.Width, chart.Height)), True)
            g.Dispose()
        End With

        GoTo EventExitSub
ERRH:
		nGestError = Utilities.GestError(False)
		Select Case nGestError
			Case 1 'Resume
				Resume
			Case 2 'Resume Next
				Resume Next
			Case 0 'Exit sub
				GoTo EventExitSub
		End Select
EventExitSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region
End Module
End Namespace
