' Builds and refreshes a chart of no-load current against tap number, with one series for a
' single-phase unit or one per phase for a three-phase unit. PrepareChartPTNoLoadI fills a
' complete settings structure for colors, margins, axes, markers and legend, and applies it in one
' assignment. RedrawGraphPTNoLoadI clears the series and gathers the executed measurements from
' the stored tap records and, when needed, from the record in hand. It sorts each series by tap,
' widens the X axis to fit, and repaints the control at once. Both routines push their name onto
' gcNomProc on entry and pop it on exit, and send run-time errors to GestError, whose return code
' chooses retry, skip or abandon.
Option Compare Text
Imports CustomChart
Imports STSPrint.structures
Public Module MDPTNoLoadI
    ''' <summary>
    ''' Sets the chart's whole appearance in one step. Every field is filled on a fresh local
    ''' structure, so nothing from earlier settings carries over, and none of it takes effect until
    ''' the assignment to ChartSettings at the end.
    ''' </summary>
    Public Sub PrepareChartPTNoLoadI(ByRef chart As CustomChart.CustomChart)
        ' Records this routine on the gcNomProc call trail. ExitProc removes the entry at index
        ' Count, which is this one as long as nested routines have removed their own entries.
        gcNomProc.Add("MDPTNoLoadI:PrepareChartPTNoLoadI")
        On Error GoTo EH
        Dim str As New CustomChart.CustomChart.struct_chart
        str.BackColor = Color.White
        str.Borders.color = Color.DarkGray
        str.Borders.size = 2
        str.Borders.style = CustomChart.CustomChart.BordStyle.solid
        str.Borders.visible = True
        str.SelectionMargins.bottom = 4
        str.SelectionMargins.left = 4
        str.SelectionMargins.top = 4
        str.SelectionMargins.right = 4
        str.ChartArea.BackColor = Color.AntiqueWhite
        str.ChartArea.Borders.color = Color.AntiqueWhite
        str.ChartArea.Borders.size = 1
        str.ChartArea.Borders.style = CustomChart.CustomChart.BordStyle.solid
        str.ChartArea.Borders.visible = True
        str.ChartArea.BottomCursor.visible = False
        str.ChartArea.HorizontalGrid.color = Color.LightGray
        str.ChartArea.HorizontalGrid.size = 1
        str.ChartArea.HorizontalGrid.style = System.Drawing.Drawing2D.DashStyle.Dash
        str.ChartArea.HorizontalGrid.visible = True
        str.ChartArea.LeftCursor.color = Color.RoyalBlue
        str.ChartArea.LeftCursor.position = 0
        str.ChartArea.LeftCursor.size = 2
        str.ChartArea.LeftCursor.visible = False
        str.ChartArea.Margins.bottom = 40
        str.ChartArea.Margins.left = 80
        str.ChartArea.Margins.right = 50
        str.ChartArea.Margins.top = 10
        str.ChartArea.Markers.useseriecolor = True
        str.ChartArea.Markers.color = Color.LightSkyBlue
        str.ChartArea.Markers.bordercolor = Color.Blue
        str.ChartArea.Markers.bordersize = 1
        str.ChartArea.Markers.shape = CustomChart.CustomChart.enum_markershape.circle
        str.ChartArea.Markers.size = 5
        str.ChartArea.Markers.visible = True
        str.ChartArea.Markers.useseriecolor = True
        ' The selected-marker border copies the left cursor color, so this must come after the
        ' left cursor color is set above.
        str.ChartArea.Markers.selectedbordercolor = str.ChartArea.LeftCursor.color
        str.ChartArea.Markers.selectedcolor = Color.Orange
        str.ChartArea.Markers.selectedshowvalue = True
        ' Marker readouts show taps as whole numbers with no unit and currents with up to three
        ' decimals plus "A", so 0.12345 is shown as 0.123 A.
        str.ChartArea.Markers.xvalueformat = "##0"
        str.ChartArea.Markers.yvalueformat = "##0.###"
        str.ChartArea.Markers.xvalueum = ""
        str.ChartArea.Markers.yvalueum = "A"
        str.ChartArea.RightCursor.visible = False
        str.ChartArea.TopCursor.color = Color.RoyalBlue
        str.ChartArea.TopCursor.position = 0
        str.ChartArea.TopCursor.size = 2
        str.ChartArea.TopCursor.visible = False
        str.ChartArea.VerticalGrid.color = Color.LightGray
        str.ChartArea.VerticalGrid.size = 1
        str.ChartArea.VerticalGrid.style = System.Drawing.Drawing2D.DashStyle.Dash
        str.ChartArea.VerticalGrid.visible = True
        ' The X axis is fixed at 0 to 21 with 10 ticks here, but every redraw replaces the
        ' minimum, maximum and tick count to fit the plotted taps.
        str.ChartArea.XAxis.automatic = False
        str.ChartArea.XAxis.color = Color.DarkGray
        str.ChartArea.XAxis.logarithmic = False
        str.ChartArea.XAxis.majorticks.color = Color.DarkGray
        str.ChartArea.XAxis.majorticks.lenght = 5
        str.ChartArea.XAxis.majorticks.size = 2
        str.ChartArea.XAxis.majorticks.visible = True
        str.ChartArea.XAxis.maxvalue = 21
        str.ChartArea.XAxis.minorticks.color = Color.Gray
        str.ChartArea.XAxis.minorticks.lenght = 3
        str.ChartArea.XAxis.minorticks.size = 1
        str.ChartArea.XAxis.minorticks.visible = True
        str.ChartArea.XAxis.minvalue = 0
        str.ChartArea.XAxis.numbers.color = Color.Black
        str.ChartArea.XAxis.numbers.format = "##0"
        str.ChartArea.XAxis.numbers.visible = True
        str.ChartArea.XAxis.numticks = 10
        str.ChartArea.XAxis.size = 2
        ' The axis title takes the chart back color read from str, so it depends on BackColor
        ' having been set first.
        str.ChartArea.XAxis.title.backcolor = str.BackColor
        str.ChartArea.XAxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        str.ChartArea.XAxis.title.forecolor = Color.Black
        str.ChartArea.XAxis.title.text = "Taps"
        str.ChartArea.XAxis.title.visible = True
        str.ChartArea.Yaxis.automatic = True
        str.ChartArea.Yaxis.color = Color.DarkGray
        str.ChartArea.Yaxis.logarithmic = False
        str.ChartArea.Yaxis.majorticks.color = Color.DarkGray
        str.ChartArea.Yaxis.majorticks.lenght = 5
        str.ChartArea.Yaxis.majorticks.size = 2
        str.ChartArea.Yaxis.majorticks.visible = True
        str.ChartArea.Yaxis.maxvalue = 100
        str.ChartArea.Yaxis.minorticks.color = Color.Gray
        str.ChartArea.Yaxis.minorticks.lenght = 3
        str.ChartArea.Yaxis.minorticks.size = 1
        str.ChartArea.Yaxis.minorticks.visible = True
        str.ChartArea.Yaxis.minvalue = 0
        str.ChartArea.Yaxis.numbers.color = Color.Black
        ' The Y axis numbers use the same "##0.###" format as the marker Y readout, so axis labels
        ' and point readouts round alike.
        str.ChartArea.Yaxis.numbers.format = "##0.###"
        str.ChartArea.Yaxis.numbers.visible = True
        str.ChartArea.Yaxis.numticks = 5
        str.ChartArea.Yaxis.size = 2
        str.ChartArea.Yaxis.title.backcolor = str.BackColor
        str.ChartArea.Yaxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        str.ChartArea.Yaxis.title.forecolor = Color.Black
        str.ChartArea.Yaxis.title.text = "Current (A)"
        str.ChartArea.Yaxis.title.visible = True
        str.GraphTitle.backcolor = str.BackColor
        str.GraphTitle.font = New Font("Tahoma", 9, FontStyle.Regular)
        str.GraphTitle.forecolor = Color.RoyalBlue
        ' The title text comes from entry 151 of the message table, but the title is hidden, so it
        ' is not drawn unless visible is turned on later.
        str.GraphTitle.text = MDMessages.Messages(151)
        str.GraphTitle.visible = False
        str.Legend.visible = True
        str.Legend.backcolor = Color.White
        str.Legend.border.visible = True
        str.Legend.border.color = Color.Black
        str.Legend.border.size = 1
        str.Legend.border.style = CustomChart.CustomChart.BordStyle.solid
        str.Legend.font = New Font("Tahoma", 10, FontStyle.Regular)
        str.Legend.position = CustomChart.CustomChart.enum_legendposition.right
        str.Legend.size = 40
        str.SelectionMode = False
        chart.ChartSettings = str
        ' Skips the error handler on the normal path so the call-trail entry is still removed.
        GoTo ExitProc
EH:
        ' GestError(False) returns an action code. 1 retries the failing statement with Resume, 2
        ' continues after it with Resume Next, and 0 or any other value falls through to ExitProc
        ' and leaves the routine.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                ' Resume runs the failing statement again, so a fault that keeps recurring repeats
                ' for as long as GestError keeps returning 1.
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        ' Pops this routine's call-trail entry on every exit path, including after an abandoned
        ' error.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Rebuilds the series from the stored tap records in PTNoLoadI and repaints the chart.
    ''' CurrentTapIdx below zero means the record in hand is not yet among the stored ones, so it is
    ''' added as an extra point; at zero or above it is not added, because its values are expected
    ''' to come from the array.
    ''' </summary>
    Public Sub RedrawGraphPTNoLoadI(ByRef chart As CustomChart.CustomChart, ByVal CurrentPTNoLoadI As STSPrint.structures.struct_PT_NOLOADI, ByVal CurrentTapIdx As Integer, ByVal PTNoLoadI() As STSPrint.structures.struct_PT_NOLOADI, Optional ByVal forceredraw As Boolean = False)
        Dim i As Integer
        gcNomProc.Add("MDPTNoLoadI:RedrawGraph")
        On Error GoTo EH
        ' Fixed palette by series slot. Only entries 0 to 2 are used, so phase A is always red, B
        ' yellow and C blue, even when another phase has no points.
        Dim colors(5) As Color
        colors(0) = Color.Red
        colors(1) = Color.Yellow
        colors(2) = Color.Blue
        colors(3) = Color.Brown
        colors(4) = Color.Violet
        colors(5) = Color.Green
        Dim mychart2 As CustomChart.CustomChart
        ' mychart2 refers to the same control object as chart, so series and axis changes made
        ' through it act on the caller's chart.
        mychart2 = chart
        ' Clears the old series first. Without this, each redraw would add a new copy of every
        ' series to the ones already shown.
        mychart2.RemoveAllSeries()
        Dim str As CustomChart.CustomChart.struct_chartArea
        ' Starts from the chart's current area settings, so the grid, markers and Y axis set up by
        ' PrepareChartPTNoLoadI are kept. Only the X range and tick count are changed below.
        str = mychart2.ChartArea
        str.XAxis.minvalue = 0
        ' 0 to 2 is the smallest X range. It is widened below to the largest plotted tap plus one.
        str.XAxis.maxvalue = 2
        Dim primo As Boolean
        ' The SetReference flag of the record in hand decides, for every point including the
        ' stored taps, whether IoutAtVRef or IoutMis is plotted.
        primo = CurrentPTNoLoadI.SetReference
        ' If the phase setting matches neither case, no series is added and the axis settings are
        ' not written back, but the chart is still repainted below, now empty.
        Select Case CurrentPTNoLoadI.ptConfiguration.PTPhase
            Case PT_PHASES.oneph
                ' X and Y arrays grow in step, one element per accepted point, with the new value
                ' stored at index Length - 1. They must stay the same length for the paired sort
                ' and for the series.
                Dim vx() As Double = Nothing
                Dim vy1() As Double = Nothing
                If Not PTNoLoadI Is Nothing Then
                    For i = 0 To PTNoLoadI.Length - 1
                        ' Only measurements whose execution state is exec are plotted, so a tap
                        ' that was not run leaves a gap instead of a zero point.
                        If PTNoLoadI(i).Measures(0).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vx(UboundArray(vx, 0) + 1)
                            ReDim Preserve vy1(UboundArray(vy1, 0) + 1)
                            vx(vx.Length - 1) = PTNoLoadI(i).Tap
                            If primo Then
                                vy1(vy1.Length - 1) = PTNoLoadI(i).Measures(0).IoutAtVRef
                            Else
                                vy1(vy1.Length - 1) = PTNoLoadI(i).Measures(0).IoutMis
                            End If
                        End If
                    Next
                    ' The record in hand is added here only when it is not stored in PTNoLoadI.
                    ' Otherwise its tap would appear twice.
                    If CurrentTapIdx < 0 Then
                        If CurrentPTNoLoadI.Measures(0).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vx(UboundArray(vx, 0) + 1)
                            ReDim Preserve vy1(UboundArray(vy1, 0) + 1)
                            vx(vx.Length - 1) = CurrentPTNoLoadI.Tap
                            If primo Then
                                vy1(vy1.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                            Else
                                vy1(vy1.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                            End If
                        End If
                    End If
                    If Not vx Is Nothing Then
                        ' The paired sort orders the taps ascending and moves each current with
                        ' its tap. For example, taps 5, 2, 9 with 0.3, 0.1, 0.4 become 2, 5, 9
                        ' with 0.1, 0.3, 0.4. The line then runs left to right, and the last X
                        ' element is the largest tap, which the axis widening below relies on.
                        System.Array.Sort(Of Double, Double)(vx, vy1)
                    End If
                Else
                    ' With no stored records, only the record in hand can give a point. A single
                    ' point needs no sort.
                    If CurrentPTNoLoadI.Measures(0).evaluation.execution = EXECUTION_.exec Then
                        ReDim Preserve vx(UboundArray(vx, 0) + 1)
                        ReDim Preserve vy1(UboundArray(vy1, 0) + 1)
                        vx(vx.Length - 1) = CurrentPTNoLoadI.Tap
                        If primo Then
                            vy1(vy1.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                        Else
                            vy1(vy1.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                        End If
                    End If
                End If
                ' A series is added only when at least one point was accepted. Otherwise the chart
                ' keeps its axes and shows no series.
                If Not vx Is Nothing Then
                    Dim s As New CustomChart.CustomChart.struct_serie
                    Dim col As Integer
                    col = 0
                    s.color = colors(col)
                    s.name = "A"
                    s.index = 0
                    s.numberofelements = vx.Length
                    s.selected = False
                    s.selectedcolor = Color.Yellow
                    s.selectedpointidx = 0
                    s.selectedsize = 3
                    s.size = 1
                    ' The series is given copies of the arrays, not the working arrays themselves.
                    s.xvalues = vx.Clone
                    s.yvalues = vy1.Clone
                    s.visible = True
                    s.kneepoint.visible = False
                    mychart2.AddSerie(s)
                    ' Widens the X axis to the last, and therefore largest, tap plus one, never
                    ' shrinking below 2. A highest tap of 17 gives a maximum of 18.
                    If str.XAxis.maxvalue < vx(vx.Length - 1) + 1 Then
                        str.XAxis.maxvalue = vx(vx.Length - 1) + 1
                    End If
                End If
                ' The tick count is set to the rounded axis maximum, so a maximum of 18 gives 18
                ' ticks.
                str.XAxis.numticks = CInt(str.XAxis.maxvalue)
                ' Writes the adjusted X axis back to the chart before the repaint uses it.
                mychart2.ChartArea = str
            ' Three-phase units use Measures(0), (1) and (2) for phases A, B and C. Each phase
            ' keeps its own tap and current arrays because a phase can be executed at a tap where
            ' another was not, so the three series can differ in length.
            Case PT_PHASES.threeph
                Dim vxa() As Double = Nothing
                Dim vxb() As Double = Nothing
                Dim vxc() As Double = Nothing
                Dim vya() As Double = Nothing
                Dim vyb() As Double = Nothing
                Dim vyc() As Double = Nothing
                If Not PTNoLoadI Is Nothing Then
                    For i = 0 To PTNoLoadI.Length - 1
                        ' Each phase is filtered on its own execution state, independent of the
                        ' other two phases for the same tap.
                        If PTNoLoadI(i).Measures(0).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vxa(UboundArray(vxa, 0) + 1)
                            ReDim Preserve vya(UboundArray(vya, 0) + 1)
                            vxa(vxa.Length - 1) = PTNoLoadI(i).Tap
                            If primo Then
                                vya(vya.Length - 1) = PTNoLoadI(i).Measures(0).IoutAtVRef
                            Else
                                vya(vya.Length - 1) = PTNoLoadI(i).Measures(0).IoutMis
                            End If
                        End If
                        If PTNoLoadI(i).Measures(1).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vxb(UboundArray(vxb, 0) + 1)
                            ReDim Preserve vyb(UboundArray(vyb, 0) + 1)
                            vxb(vxb.Length - 1) = PTNoLoadI(i).Tap
                            If primo Then
                                vyb(vyb.Length - 1) = PTNoLoadI(i).Measures(1).IoutAtVRef
                            Else
                                vyb(vyb.Length - 1) = PTNoLoadI(i).Measures(1).IoutMis
                            End If
                        End If
                        If PTNoLoadI(i).Measures(2).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vxc(UboundArray(vxc, 0) + 1)
                            ReDim Preserve vyc(UboundArray(vyc, 0) + 1)
                            vxc(vxc.Length - 1) = PTNoLoadI(i).Tap
                            If primo Then
                                vyc(vyc.Length - 1) = PTNoLoadI(i).Measures(2).IoutAtVRef
                            Else
                                vyc(vyc.Length - 1) = PTNoLoadI(i).Measures(2).IoutMis
                            End If
                        End If
                    Next
                    ' As in the single-phase case, the record in hand is appended for each
                    ' executed phase only when it is not among the stored records.
                    If CurrentTapIdx < 0 Then
                        If CurrentPTNoLoadI.Measures(0).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vxa(UboundArray(vxa, 0) + 1)
                            ReDim Preserve vya(UboundArray(vya, 0) + 1)
                            vxa(vxa.Length - 1) = CurrentPTNoLoadI.Tap
                            If primo Then
                                vya(vya.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                            Else
                                vya(vya.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                            End If
                        End If
                        If CurrentPTNoLoadI.Measures(1).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vxb(UboundArray(vxb, 0) + 1)
                            ReDim Preserve vyb(UboundArray(vyb, 0) + 1)
                            vxb(vxb.Length - 1) = CurrentPTNoLoadI.Tap
                            If primo Then
                                vyb(vyb.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutAtVRef
                            Else
                                vyb(vyb.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutMis
                            End If
                        End If
                        If CurrentPTNoLoadI.Measures(2).evaluation.execution = EXECUTION_.exec Then
                            ReDim Preserve vxc(UboundArray(vxc, 0) + 1)
                            ReDim Preserve vyc(UboundArray(vyc, 0) + 1)
                            vxc(vxc.Length - 1) = CurrentPTNoLoadI.Tap
                            If primo Then
                                vyc(vyc.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutAtVRef
                            Else
                                vyc(vyc.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutMis
                            End If
                        End If
                    End If
                    ' Each phase is sorted separately, because its tap list can differ from the
                    ' others'.
                    If Not vxa Is Nothing Then
                        System.Array.Sort(Of Double, Double)(vxa, vya)
                    End If
                    If Not vxb Is Nothing Then
                        System.Array.Sort(Of Double, Double)(vxb, vyb)
                    End If
                    If Not vxc Is Nothing Then
                        System.Array.Sort(Of Double, Double)(vxc, vyc)
                    End If
                Else
                    ' With no stored records, each executed phase of the record in hand gives one
                    ' point.
                    If CurrentPTNoLoadI.Measures(0).evaluation.execution = EXECUTION_.exec Then
                        ReDim Preserve vxa(UboundArray(vxa, 0) + 1)
                        ReDim Preserve vya(UboundArray(vya, 0) + 1)
                        vxa(vxa.Length - 1) = CurrentPTNoLoadI.Tap
                        If primo Then
                            vya(vya.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutAtVRef
                        Else
                            vya(vya.Length - 1) = CurrentPTNoLoadI.Measures(0).IoutMis
                        End If
                    End If
                    If CurrentPTNoLoadI.Measures(1).evaluation.execution = EXECUTION_.exec Then
                        ReDim Preserve vxb(UboundArray(vxb, 0) + 1)
                        ReDim Preserve vyb(UboundArray(vyb, 0) + 1)
                        vxb(vxb.Length - 1) = CurrentPTNoLoadI.Tap
                        If primo Then
                            vyb(vyb.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutAtVRef
                        Else
                            vyb(vyb.Length - 1) = CurrentPTNoLoadI.Measures(1).IoutMis
                        End If
                    End If
                    If CurrentPTNoLoadI.Measures(2).evaluation.execution = EXECUTION_.exec Then
                        ReDim Preserve vxc(UboundArray(vxc, 0) + 1)
                        ReDim Preserve vyc(UboundArray(vyc, 0) + 1)
                        vxc(vxc.Length - 1) = CurrentPTNoLoadI.Tap
                        If primo Then
                            vyc(vyc.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutAtVRef
                        Else
                            vyc(vyc.Length - 1) = CurrentPTNoLoadI.Measures(2).IoutMis
                        End If
                    End If
                End If
                ' Phase A series, in slot 0 with the first palette color.
                If Not vxa Is Nothing Then
                    Dim s As New CustomChart.CustomChart.struct_serie
                    Dim col As Integer
                    col = 0
                    s.color = colors(col)
                    s.name = "A"
                    s.index = 0
                    s.numberofelements = vxa.Length
                    s.selected = False
                    s.selectedcolor = Color.Yellow
                    s.selectedpointidx = 0
                    s.selectedsize = 3
                    s.size = 1
                    s.xvalues = vxa.Clone
                    s.yvalues = vya.Clone
                    s.visible = True
                    s.kneepoint.visible = False
                    mychart2.AddSerie(s)
                    ' Each phase's last tap is its largest after sorting, so applying this check
                    ' to all three series leaves the axis maximum at the highest tap of any phase
                    ' plus one.
                    If str.XAxis.maxvalue < vxa(vxa.Length - 1) + 1 Then
                        str.XAxis.maxvalue = vxa(vxa.Length - 1) + 1
                    End If
                End If
                ' Phase B series, in slot 1.
                If Not vxb Is Nothing Then
                    Dim s As New CustomChart.CustomChart.struct_serie
                    Dim col As Integer
                    col = 1
                    s.color = colors(col)
                    s.name = "B"
                    s.index = 1
                    s.numberofelements = vxb.Length
                    s.selected = False
                    s.selectedcolor = Color.Yellow
                    s.selectedpointidx = 0
                    s.selectedsize = 3
                    s.size = 1
                    s.xvalues = vxb.Clone
                    s.yvalues = vyb.Clone
                    s.visible = True
                    s.kneepoint.visible = False
                    mychart2.AddSerie(s)
                    If str.XAxis.maxvalue < vxb(vxb.Length - 1) + 1 Then
                        str.XAxis.maxvalue = vxb(vxb.Length - 1) + 1
                    End If
                End If
                ' Phase C series, in slot 2.
                If Not vxc Is Nothing Then
                    Dim s As New CustomChart.CustomChart.struct_serie
                    Dim col As Integer
                    col = 2
                    s.color = colors(col)
                    s.name = "C"
                    s.index = 2
                    s.numberofelements = vxc.Length
                    s.selected = False
                    s.selectedcolor = Color.Yellow
                    s.selectedpointidx = 0
                    s.selectedsize = 3
                    s.size = 1
                    s.xvalues = vxc.Clone
                    s.yvalues = vyc.Clone
                    s.visible = True
                    s.kneepoint.visible = False
                    mychart2.AddSerie(s)
                    If str.XAxis.maxvalue < vxc(vxc.Length - 1) + 1 Then
                        str.XAxis.maxvalue = vxc(vxc.Length - 1) + 1
                    End If
                End If
                ' As in the single-phase case, the tick count follows the widened maximum, and the
                ' area is stored back before the repaint.
                str.XAxis.numticks = CInt(str.XAxis.maxvalue)
                mychart2.ChartArea = str
        End Select
        ' Repaints at once instead of waiting for a paint event, by wrapping a Graphics for the
        ' control in PaintEventArgs that cover the control's full width and height.
        Dim g As System.Drawing.Graphics = chart.CreateGraphics
        mychart2.Redraw(New System.Windows.Forms.PaintEventArgs(g, New System.Drawing.Rectangle(0, 0, chart.Width, chart.Height)), True)
        ' The Graphics from CreateGraphics belongs to this routine, so it is disposed once the
        ' redraw has used it.
        g.Dispose()
        ' Clears only the local reference. The chart and its new series stay with the caller.
        mychart2 = Nothing
        GoTo ExitProc
EH:
        ' Same error handling as in PrepareChartPTNoLoadI. With code 2, work resumes at the
        ' statement after the fault, so a chart can still be drawn with some points or series left
        ' out.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        ' Pops this routine's call-trail entry, so the trail stays balanced after a normal exit or
        ' an abandoned error.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
End Module
