' Configures and refreshes a CustomChart that plots excitation curves, with current in mA on a
' logarithmic X axis and voltage in V on a logarithmic Y axis. PrepareChartCTExc builds the
' complete chart settings (axes, grid, markers, legend and title) and should run before the redraw
' routines, which read and change those settings, the legend and the margins. RedrawGraphCTExc
' either rebuilds every series or refreshes the data of the existing ones in place, with one
' series per curve of a single record, or of every record when DrawAll is set.
' RedrawGraphTableCTExc plots the test points of one record as a single series. Each routine adds
' its name to gcNomProc on entry and removes the entry at position Count at ExitProc, and sends
' runtime errors to GestError, whose answer decides whether to retry the line, skip it or leave.
Option Strict Off
Option Explicit On
Imports System
Imports System.Collections.Generic
Imports STSPrint
Imports System.Drawing.Drawing2D

Public Module MDCTExcitation

    ''' <summary>
    ''' Right margin of the plot area when no legend is shown; RedrawGraphCTExc adds the legend
    ''' width to it when DrawAll is set, e.g. 10 + 60 = 70.
    ''' </summary>
    Const CHART_AREA_DEFAULT_RIGHT_MARGIN As Integer = 10

    ''' <summary>
    ''' The optional limits use Double.MinValue to mean "not given", and then the configured
    ''' TestImax and TestVmax become the axis maxima, so Double.MinValue itself cannot be passed as
    ''' a real limit.
    ''' </summary>
    Public Sub PrepareChartCTExc(ByRef MyChart As CustomChart.CustomChart, MyCTExcConf As structures.struct_CT_EXCITATION, _
              Optional xMaxValue As Double = Double.MinValue, Optional yMaxValue As Double = Double.MinValue)

        gcNomProc.Add("MDCTExcitation:PrepareChartCTExc")
        On Error GoTo GestErr

        Dim configChart As CustomChart.CustomChart.struct_chart = New CustomChart.CustomChart.struct_chart
        configChart.BackColor = Color.White
        configChart.Borders.color = Color.DarkGray
        configChart.Borders.size = 2
        configChart.Borders.style = CustomChart.CustomChart.BordStyle.continuous
        configChart.Borders.visible = True
        configChart.SelectionMargins.bottom = 4
        configChart.SelectionMargins.left = 4
        configChart.SelectionMargins.top = 4
        configChart.SelectionMargins.right = 4
        'AREA MAIN GRAPH
        configChart.ChartArea.BackColor = Color.AntiqueWhite
        configChart.ChartArea.Borders.color = Color.Gray
        configChart.ChartArea.Borders.size = 1
        configChart.ChartArea.Borders.style = CustomChart.CustomChart.BordStyle.continuous
        configChart.ChartArea.Borders.visible = True
        configChart.ChartArea.BottomCursor.visible = False
        configChart.ChartArea.HorizontalGrid.color = Color.LightGray
        configChart.ChartArea.HorizontalGrid.size = 1
        configChart.ChartArea.HorizontalGrid.style = DashStyle.Dash
        configChart.ChartArea.HorizontalGrid.visible = True
        configChart.ChartArea.LeftCursor.color = Color.RoyalBlue
        configChart.ChartArea.LeftCursor.position = 0
        configChart.ChartArea.LeftCursor.size = 2
        configChart.ChartArea.LeftCursor.visible = False
        configChart.ChartArea.Margins.bottom = 35
        configChart.ChartArea.Margins.left = 70
        ' Starts at the default; RedrawGraphCTExc widens it when it shows the legend and resets it
        ' when it hides it.
        configChart.ChartArea.Margins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN
        configChart.ChartArea.Margins.top = 40
        configChart.ChartArea.Markers.useseriecolor = True
        configChart.ChartArea.Markers.color = Color.LightSkyBlue
        configChart.ChartArea.Markers.bordercolor = Color.Blue
        configChart.ChartArea.Markers.bordersize = 1
        configChart.ChartArea.Markers.shape = CustomChart.CustomChart.enum_markershape.cross
        configChart.ChartArea.Markers.size = 3
        configChart.ChartArea.Markers.visible = True
        configChart.ChartArea.Markers.useseriecolor = True
        ' Reads the left cursor color set above (RoyalBlue), so this line must stay after that
        ' assignment.
        configChart.ChartArea.Markers.selectedbordercolor = configChart.ChartArea.LeftCursor.color
        configChart.ChartArea.Markers.selectedcolor = Color.Orange
        configChart.ChartArea.Markers.selectedshowvalue = True
        configChart.ChartArea.Markers.xvalueformat = "##0.###"
        configChart.ChartArea.Markers.yvalueformat = "##0.###"
        ' Units shown with the value of a selected marker: X in mA, Y in V.
        configChart.ChartArea.Markers.xvalueum = "mA"
        configChart.ChartArea.Markers.yvalueum = "V"
        configChart.ChartArea.RightCursor.visible = False
        configChart.ChartArea.TopCursor.color = Color.RoyalBlue
        configChart.ChartArea.TopCursor.position = 0
        configChart.ChartArea.TopCursor.size = 2
        configChart.ChartArea.TopCursor.visible = False
        configChart.ChartArea.VerticalGrid.color = Color.LightGray
        configChart.ChartArea.VerticalGrid.size = 1
        configChart.ChartArea.VerticalGrid.style = DashStyle.Dash
        configChart.ChartArea.VerticalGrid.visible = True

        ' Automatic scaling is off, so the fixed minvalue and maxvalue below set the range of this
        ' logarithmic axis.
        configChart.ChartArea.XAxis.automatic = False
        configChart.ChartArea.XAxis.color = Color.DarkGray
        configChart.ChartArea.XAxis.logarithmic = True
        configChart.ChartArea.XAxis.majorticks.color = Color.DarkGray
        configChart.ChartArea.XAxis.majorticks.lenght = 5
        configChart.ChartArea.XAxis.majorticks.size = 2
        configChart.ChartArea.XAxis.majorticks.visible = True

        ' Uses the caller's limit only when one was passed; otherwise the test current limit from
        ' the configuration.
        If xMaxValue <> Double.MinValue Then
            configChart.ChartArea.XAxis.maxvalue = xMaxValue
        Else
            configChart.ChartArea.XAxis.maxvalue = MyCTExcConf.TestImax
        End If

        configChart.ChartArea.XAxis.minorticks.color = Color.Gray
        configChart.ChartArea.XAxis.minorticks.lenght = 3
        configChart.ChartArea.XAxis.minorticks.size = 1
        configChart.ChartArea.XAxis.minorticks.visible = True
        ' A logarithmic axis cannot start at zero, so the lower bound is a small positive value.
        configChart.ChartArea.XAxis.minvalue = 0.0001
        configChart.ChartArea.XAxis.numbers.color = Color.Black
        configChart.ChartArea.XAxis.numbers.format = "##0.###"
        configChart.ChartArea.XAxis.numbers.visible = True
        configChart.ChartArea.XAxis.numticks = 2
        configChart.ChartArea.XAxis.size = 2
        configChart.ChartArea.XAxis.title.backcolor = configChart.BackColor
        configChart.ChartArea.XAxis.title.font = New Font("Tahoma", 10.0!, FontStyle.Regular) 'maggio 2013
        configChart.ChartArea.XAxis.title.forecolor = Color.Black
        configChart.ChartArea.XAxis.title.text = MDMessages.Messages(187)
        configChart.ChartArea.XAxis.title.visible = True
        configChart.ChartArea.Yaxis.automatic = False
        configChart.ChartArea.Yaxis.color = Color.DarkGray
        configChart.ChartArea.Yaxis.logarithmic = True
        configChart.ChartArea.Yaxis.majorticks.color = Color.DarkGray
        configChart.ChartArea.Yaxis.majorticks.lenght = 5
        configChart.ChartArea.Yaxis.majorticks.size = 2
        configChart.ChartArea.Yaxis.majorticks.visible = True

        ' Same rule as the X axis: a passed limit wins, otherwise the configured test voltage
        ' limit.
        If yMaxValue <> Double.MinValue Then
            configChart.ChartArea.Yaxis.maxvalue = yMaxValue
        Else
            configChart.ChartArea.Yaxis.maxvalue = MyCTExcConf.TestVmax
        End If

        configChart.ChartArea.Yaxis.minorticks.color = Color.Gray
        configChart.ChartArea.Yaxis.minorticks.lenght = 3
        configChart.ChartArea.Yaxis.minorticks.size = 1
        configChart.ChartArea.Yaxis.minorticks.visible = True
        ' Lower bound of the logarithmic voltage axis; it must stay positive for the same reason
        ' as the X axis minimum.
        configChart.ChartArea.Yaxis.minvalue = 1
        configChart.ChartArea.Yaxis.numbers.color = Color.Black
        configChart.ChartArea.Yaxis.numbers.format = "##0.###"
        configChart.ChartArea.Yaxis.numbers.visible = True
        configChart.ChartArea.Yaxis.numticks = 2
        configChart.ChartArea.Yaxis.size = 2
        configChart.ChartArea.Yaxis.title.backcolor = configChart.BackColor
        configChart.ChartArea.Yaxis.title.font = New Font("Tahoma", 9.0!, FontStyle.Regular)
        configChart.ChartArea.Yaxis.title.forecolor = Color.Black
        configChart.ChartArea.Yaxis.title.text = MDMessages.Messages(188)
        configChart.ChartArea.Yaxis.title.visible = True
        'LEGENDA
        configChart.Legend.visible = False
        configChart.Legend.backcolor = Color.White
        configChart.Legend.border.color = Color.Black
        configChart.Legend.border.size = 2
        configChart.Legend.border.style = CustomChart.CustomChart.BordStyle.continuous
        configChart.Legend.font = New Font("Tahoma", 10.0!, FontStyle.Regular)
        configChart.Legend.position = CustomChart.CustomChart.enum_legendposition.right
        configChart.Legend.size = 60
        'TITOLO
        configChart.GraphTitle.backcolor = configChart.BackColor
        configChart.GraphTitle.font = New Font("Tahoma", 12.0!, FontStyle.Regular)
        configChart.GraphTitle.forecolor = Color.RoyalBlue


        ' In curve mode the title depends on DrawAll (message 189 for all records, 291 for one);
        ' any other graph mode gets the fixed text "Table test".
        If MyCTExcConf.GraphMode = CommonEnums.CTEXC_CURVE_MODE.EXC_CURVE Then
            If MyCTExcConf.DrawAll Then
                configChart.GraphTitle.text = MDMessages.Messages(189)
            Else
                configChart.GraphTitle.text = MDMessages.Messages(291)
            End If
        Else
            configChart.GraphTitle.text = "Table test"
        End If
        configChart.GraphTitle.visible = True
        configChart.SelectionMode = False

        ' Applies the whole configuration in one assignment.
        MyChart.ChartSettings = configChart
        ' Skips the error handler on the normal path.
        GoTo ExitProc
GestErr:
        ' GA_RESUME retries the failing line and GA_RESUME_NEXT continues after it; any other
        ' answer falls through to ExitProc, so the routine ends with its name removed.
        nGestError = GestError(False)
        Select Case nGestError
            Case CommonEnums.GESTERR_ACTIONS.GA_RESUME
                Resume
            Case CommonEnums.GESTERR_ACTIONS.GA_RESUME_NEXT
                Resume Next
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Decides between a full rebuild and an in-place update. It rebuilds when the chart has no
    ''' series, when the number of series differs from the number of curves to draw, or when
    ''' forceredraw is set; otherwise only the points and knee data of the existing series change,
    ''' and their names, colors and selection stay. The curves to draw are every curve of every
    ''' record in MyCTExc when MyCTExcConf.DrawAll is set, else the curves of MyCTExcConf alone.
    ''' </summary>
    Public Sub RedrawGraphCTExc(ByRef MyChart As CustomChart.CustomChart, MyCTExcConf As structures.struct_CT_EXCITATION, _
                                MyCTExc() As structures.struct_CT_EXCITATION, _
                                Optional ByVal forceredraw As Boolean = False)

        gcNomProc.Add("ucCTExcitation:RedrawGraphCTExc")
        On Error GoTo GestErr

        ' Palette indexed by tap number, wrapping every five taps: tap 1 is Red, tap 6 Red again,
        ' tap 7 Blue.
        Dim tapcolor() As Color = New Color() {Color.Red, Color.Blue, Color.Green, Color.Brown, Color.Violet}
        Dim s As Integer
        Dim ctatap As Integer
        Dim myDataChart As CustomChart.CustomChart
        Dim reload As Boolean = False
        With MyChart
            ' myDataChart refers to the same chart object, so the calls on either name act on one
            ' control.
            myDataChart = MyChart
            reload = False
            If .ChartSettings.Series Is Nothing Then
                reload = True
            Else

                ' The expected series count is the sum of the curve counts of all records, e.g.
                ' records with 3 and 2 curves give 5; with no records it is 0.
                If MyCTExcConf.DrawAll Then
                    Dim conta As Integer = 0
                    If Not MyCTExc Is Nothing Then
                        For i As Integer = 0 To MyCTExc.Length - 1
                            conta += MyCTExc(i).YValues.Count
                        Next
                    End If
                    If conta <> MyChart.ChartSettings.Series.Length Then
                        reload = True
                    End If
                Else
                    ' In single-record mode one series per curve of MyCTExcConf is expected.
                    If MyCTExcConf.YValues.Count <> MyChart.ChartSettings.Series.Length Then
                        reload = True
                    End If
                End If
            End If
            ' forceredraw rebuilds even when the counts match, for example after the values
            ' changed but their number did not.
            If forceredraw Then reload = True
            If reload Then
                ' Series are cleared first, so the series added below appear in order from index
                ' 0.
                myDataChart.RemoveAllSeries()
                If MyCTExcConf.DrawAll Then
                    Dim myconfleg As CustomChart.CustomChart.struct_legend
                    ' The legend is copied, changed and assigned back so the chart takes the new
                    ' values as a whole.
                    myconfleg = myDataChart.Legend
                    myconfleg.size = 60
                    myconfleg.visible = True
                    myDataChart.Legend = myconfleg
                    Dim mymargins As CustomChart.CustomChart.struct_margins
                    mymargins = myDataChart.ChartAreaMargins
                    ' Widens the right margin by the legend width: 10 + 60 = 70.
                    mymargins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN + myDataChart.Legend.size
                    myDataChart.ChartAreaMargins = mymargins
                    If Not MyCTExc Is Nothing Then
                        For ctatap = 0 To MyCTExc.Length - 1
                            ' A record with no curves adds no series, which matches the 0 it added
                            ' to the count above.
                            If MyCTExc(ctatap).YValues.Count > 0 Then
                                For s = 0 To MyCTExc(ctatap).YValues.Count - 1
                                    Dim newSerie As New CustomChart.CustomChart.struct_serie
                                    ' Tap is used as 1-based; the loop wraps it into the palette,
                                    ' e.g. tap 8 gives ix 7, then 2, which is Green.
                                    Dim ix As Integer = MyCTExc(ctatap).Tap - 1
                                    While ix > tapcolor.Length - 1
                                        ix -= tapcolor.Length
                                    End While
                                    ' All curves of one tap share this name and color and differ
                                    ' only by index s.
                                    newSerie.name = "tap #" & MyCTExc(ctatap).Tap
                                    newSerie.color = tapcolor(ix)
                                    newSerie.index = s
                                    newSerie.numberofelements = MyCTExc(ctatap).XValues(s).Length
                                    newSerie.selected = False
                                    newSerie.selectedcolor = Color.Yellow
                                    newSerie.selectedpointidx = 0
                                    newSerie.selectedsize = 3
                                    newSerie.size = 1
                                    ' Works on copies, so the sort below does not reorder the
                                    ' record's own arrays.
                                    newSerie.xvalues = CType(MyCTExc(ctatap).XValues(s).Clone, Double())
                                    newSerie.yvalues = CType(MyCTExc(ctatap).YValues(s).Clone, Double())
                                    ' Sorts by X ascending and moves each Y with its X, e.g. x
                                    ' {3,1,2}, y {30,10,20} becomes x {1,2,3}, y {10,20,30}.
                                    Array.Sort(Of Double, Double)(newSerie.xvalues, newSerie.yvalues)
                                    newSerie.visible = True
                                    ' Each curve has its own knee result; the knee is shown at
                                    ' current ResIKnee on X and voltage ResVKnee on Y only when it
                                    ' is valid.
                                    If MyCTExc(ctatap).ResKnee(s).KneeValid Then
                                        newSerie.kneepoint.visible = True
                                        newSerie.kneepoint.valid = True
                                        newSerie.kneepoint.positionx = MyCTExc(ctatap).ResKnee(s).ResIKnee
                                        newSerie.kneepoint.positiony = MyCTExc(ctatap).ResKnee(s).ResVKnee

                                    Else
                                        newSerie.kneepoint.visible = False
                                        newSerie.kneepoint.valid = False
                                    End If
                                    ' Knee styling is set even for an invalid knee, because the
                                    ' update path below only switches visibility, validity and
                                    ' position.
                                    newSerie.kneepoint.color = Color.BlueViolet
                                    newSerie.kneepoint.shape = CustomChart.CustomChart.enum_kneepointstyle.cross
                                    newSerie.kneepoint.useseriecolor = True
                                    newSerie.kneepoint.size = 15
                                    newSerie.kneepoint.bordersize = 3
                                    newSerie.kneepoint.bordercolor = Color.BlueViolet
                                    newSerie.kneepoint.selectedcolor = Color.Yellow

                                    myDataChart.AddSerie(newSerie)
                                Next s
                            End If
                        Next ctatap

                    End If

                Else
                    ' Single-record mode hides the legend and sets its size to 0, then puts the
                    ' right margin back to the default 10.
                    Dim myconfleg As CustomChart.CustomChart.struct_legend
                    myconfleg = myDataChart.Legend
                    myconfleg.size = 0
                    myconfleg.visible = False
                    myDataChart.Legend = myconfleg
                    Dim mymargins As CustomChart.CustomChart.struct_margins
                    mymargins = myDataChart.ChartAreaMargins
                    mymargins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN
                    myDataChart.ChartAreaMargins = mymargins
                    ' With no curves, no series are added and the chart is redrawn empty.
                    If Not MyCTExcConf.YValues Is Nothing AndAlso MyCTExcConf.YValues.Count > 0 Then

                        For s = 0 To MyCTExcConf.YValues.Count - 1
                            Dim newSerie As New CustomChart.CustomChart.struct_serie
                            ' Every curve of the single record gets the color of its tap, wrapped
                            ' as in the branch above.
                            Dim iy As Integer = MyCTExcConf.Tap - 1
                            While iy > tapcolor.Length - 1
                                iy -= tapcolor.Length
                            End While
                            newSerie.name = "tap #" & MyCTExcConf.Tap
                            newSerie.color = tapcolor(iy)
                            newSerie.index = s
                            newSerie.numberofelements = MyCTExcConf.XValues(s).Length
                            newSerie.selected = False
                            newSerie.selectedcolor = Color.Yellow
                            newSerie.selectedpointidx = 0
                            newSerie.selectedsize = 3
                            newSerie.size = 1
                            newSerie.xvalues = CType(MyCTExcConf.XValues(s).Clone, Double())
                            newSerie.yvalues = CType(MyCTExcConf.YValues(s).Clone, Double())
                            Array.Sort(Of Double, Double)(newSerie.xvalues, newSerie.yvalues)
                            newSerie.visible = True
                            ' Here one flag, CurrentKnee.KneeValid, decides knee visibility for
                            ' every curve, while the position still comes from each curve's
                            ' ResKnee(s).
                            If MyCTExcConf.CurrentKnee.KneeValid Then
                                newSerie.kneepoint.visible = True
                                newSerie.kneepoint.valid = True
                                newSerie.kneepoint.positionx = MyCTExcConf.ResKnee(s).ResIKnee
                                newSerie.kneepoint.positiony = MyCTExcConf.ResKnee(s).ResVKnee

                            Else
                                newSerie.kneepoint.visible = False
                                newSerie.kneepoint.valid = False
                            End If
                            newSerie.kneepoint.color = Color.BlueViolet
                            newSerie.kneepoint.shape = CustomChart.CustomChart.enum_kneepointstyle.cross
                            newSerie.kneepoint.useseriecolor = True
                            newSerie.kneepoint.size = 15
                            newSerie.kneepoint.bordersize = 3
                            newSerie.kneepoint.bordercolor = Color.BlueViolet
                            newSerie.kneepoint.selectedcolor = Color.Yellow

                            myDataChart.AddSerie(newSerie)
                        Next s
                    End If
                End If
            Else
                ' The update path ends without a redraw when MyCTExcConf has no curves, in DrawAll
                ' mode as well.
                If MyCTExcConf.YValues Is Nothing Then GoTo ExitProc
                Dim myConfGraph As CustomChart.CustomChart.struct_chart
                ' Starts at -1 so that the first increment addresses series 0; it walks records
                ' and curves in the same order as the rebuild, so each series gets its own curve,
                ' which holds because the counts matched.
                Dim numseries As Integer = -1

                myConfGraph = New CustomChart.CustomChart.struct_chart
                myConfGraph = MyChart.ChartSettings
                If MyCTExcConf.DrawAll Then
                    If Not MyCTExc Is Nothing Then
                        For ctatap = 0 To MyCTExc.Length - 1
                            If MyCTExc(ctatap).YValues.Count > 0 Then
                                For s = 0 To MyCTExc(ctatap).YValues.Count - 1
                                    numseries += 1
                                    ' Only the point count, the points and the knee change; name,
                                    ' color and selection of the series stay as built.
                                    myConfGraph.Series(numseries).numberofelements = MyCTExc(ctatap).XValues(s).Length
                                    myConfGraph.Series(numseries).xvalues = CType(MyCTExc(ctatap).XValues(s).Clone, Double())
                                    myConfGraph.Series(numseries).yvalues = CType(MyCTExc(ctatap).YValues(s).Clone, Double())
                                    ' Keeps X ascending with Y paired, as in the rebuild.
                                    Array.Sort(Of Double, Double)(myConfGraph.Series(numseries).xvalues, myConfGraph.Series(numseries).yvalues)

                                    If MyCTExc(ctatap).ResKnee(s).KneeValid Then
                                        myConfGraph.Series(numseries).kneepoint.visible = True
                                        myConfGraph.Series(numseries).kneepoint.valid = True
                                        myConfGraph.Series(numseries).kneepoint.positionx = MyCTExc(ctatap).ResKnee(s).ResIKnee
                                        myConfGraph.Series(numseries).kneepoint.positiony = MyCTExc(ctatap).ResKnee(s).ResVKnee
                                    Else
                                        myConfGraph.Series(numseries).kneepoint.visible = False
                                        myConfGraph.Series(numseries).kneepoint.valid = False
                                    End If
                                Next s
                            End If
                        Next ctatap
                    End If

                Else
                    ' Series index equals curve index, because the single-record rebuild added
                    ' series 0 to Count - 1 in this order.
                    For s = 0 To MyCTExcConf.YValues.Count - 1
                        myConfGraph.Series(s).numberofelements = MyCTExcConf.XValues(s).Length
                        myConfGraph.Series(s).xvalues = CType(MyCTExcConf.XValues(s).Clone, Double())
                        myConfGraph.Series(s).yvalues = CType(MyCTExcConf.YValues(s).Clone, Double())
                        Array.Sort(Of Double, Double)(myConfGraph.Series(s).xvalues, myConfGraph.Series(s).yvalues)
                        If MyCTExcConf.CurrentKnee.KneeValid Then
                            myConfGraph.Series(s).kneepoint.visible = True
                            myConfGraph.Series(s).kneepoint.valid = True
                            myConfGraph.Series(s).kneepoint.positionx = MyCTExcConf.ResKnee(s).ResIKnee
                            myConfGraph.Series(s).kneepoint.positiony = MyCTExcConf.ResKnee(s).ResVKnee
                        Else
                            myConfGraph.Series(s).kneepoint.visible = False
                            myConfGraph.Series(s).kneepoint.valid = False
                        End If
                    Next s

                End If

                ' Writes the edited copy back so the chart uses the new series data.
                MyChart.ChartSettings = myConfGraph
            End If
            ' Draws at once on a Graphics of the control covering its full client size, passing
            ' reload so the chart knows whether the series were rebuilt; the Graphics is disposed
            ' right after.
            Dim g As System.Drawing.Graphics = MyChart.CreateGraphics
            myDataChart.Redraw(New System.Windows.Forms.PaintEventArgs(g, New System.Drawing.Rectangle(0, 0, MyChart.Width, MyChart.Height)), reload)
            g.Dispose()

        End With

        ' Skips the error handler on the normal path.
        GoTo ExitProc
GestErr:
        ' Same handling as in PrepareChartCTExc: retry, skip the line, or fall through to
        ' ExitProc.
        nGestError = GestError(False)
        Select Case nGestError
            Case CommonEnums.GESTERR_ACTIONS.GA_RESUME
                Resume
            Case CommonEnums.GESTERR_ACTIONS.GA_RESUME_NEXT
                Resume Next
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Plots the test points of one record as one series, with measured current IMis on X and
    ''' Voltage on Y. It always rebuilds, since reload is fixed at True, and with no test points it
    ''' clears the chart and draws it empty.
    ''' </summary>
    Public Sub RedrawGraphTableCTExc(ByRef MyChart As CustomChart.CustomChart, MyCTExcConf As structures.struct_CT_EXCITATION)

        gcNomProc.Add("MDCTExcitation:RedrawGraphTableCTExc")
        On Error GoTo GestErr

        Dim tapcolor() As Color = New Color() {Color.Red, Color.Blue, Color.Green, Color.Brown, Color.Violet}
        Dim ctatap As Integer
        Dim db() As Double
        Dim dv() As Double

        With MyChart
            Dim myDataChart As CustomChart.CustomChart
            myDataChart = MyChart
            Dim reload As Boolean = True

            ' Without a point array every series is removed and the redraw below shows an empty
            ' plot area.
            If MyCTExcConf.TestPoints Is Nothing Then
                myDataChart.RemoveAllSeries()
            Else
                ' Both arrays have one slot per test point; db collects the voltages (Y) and dv
                ' the measured currents (X).
                ReDim db(MyCTExcConf.TestPoints.Length - 1)
                ReDim dv(MyCTExcConf.TestPoints.Length - 1)
                For ctatap = 0 To MyCTExcConf.TestPoints.Length - 1
                    db(ctatap) = MyCTExcConf.TestPoints(ctatap).Voltage
                    dv(ctatap) = MyCTExcConf.TestPoints(ctatap).IMis
                Next

                ' reload is always True here, so the series are always rebuilt from scratch.
                If reload Then
                    myDataChart.RemoveAllSeries()
                    ' An empty point array leaves the chart without series.
                    If MyCTExcConf.TestPoints.Length > 0 Then
                        ' Runs once, so the single series gets index 0 and the first palette
                        ' color, Red.
                        For ctatap = 0 To 0
                            Dim newSerie As New CustomChart.CustomChart.struct_serie
                            Dim ix As Integer = ctatap
                            While ix > tapcolor.Length - 1
                                ix -= tapcolor.Length
                            End While
                            newSerie.color = tapcolor(ix)
                            newSerie.index = ctatap
                            ' One series holding every test point.
                            newSerie.numberofelements = MyCTExcConf.TestPoints.Length
                            newSerie.selected = False
                            newSerie.selectedcolor = Color.Yellow
                            newSerie.selectedpointidx = 0
                            newSerie.selectedsize = 3
                            newSerie.size = 1
                            ' Unlike the curves, these points are not sorted and keep the order of
                            ' the table.
                            newSerie.xvalues = CType(dv.Clone, Double())
                            newSerie.yvalues = CType(db.Clone, Double())
                            newSerie.visible = True
                            myDataChart.AddSerie(newSerie)
                        Next ctatap

                    End If

                End If
            End If
            ' Draws immediately with the full client area and reload set, then disposes the
            ' Graphics.
            Dim g As System.Drawing.Graphics = MyChart.CreateGraphics
            myDataChart.Redraw(New System.Windows.Forms.PaintEventArgs(g, New System.Drawing.Rectangle(0, 0, MyChart.Width, MyChart.Height)), reload)
            g.Dispose()
        End With

        ' Skips the error handler on the normal path.
        GoTo ExitProc
GestErr:
        ' Same handling as the other routines: retry, skip the line, or fall through to ExitProc.
        nGestError = GestError(False)
        Select Case nGestError
            Case CommonEnums.GESTERR_ACTIONS.GA_RESUME
                Resume
            Case CommonEnums.GESTERR_ACTIONS.GA_RESUME_NEXT
                Resume Next
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

End Module
