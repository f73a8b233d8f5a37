Imports CustomChart.CustomChart

Namespace STSPrint
''' <summary>
''' Groups the three routines that drive the winding chart. PrepareChartWinding gives the chart its
''' default look in one assignment. RedrawGraphWinding rebuilds the A, B and C series from the tap
''' records, then repaints. GetCurrentMeasureIndex is the only place that turns a phase and a
''' direction into a Measures slot, and every point-adding block in RedrawGraphWinding calls it.
''' </summary>
Public Module MDPTWindingAuto
    ''' <summary>
    ''' Builds the whole chart look in one settings value and hands it to the chart at the end. The
    ''' X axis starts fixed at 0 to 21 and the Y axis is automatic. A forced RedrawGraphWinding
    ''' later resets the X range, the Y unit and the Y title.
    ''' </summary>
    Public Sub PrepareChartWinding(ByRef chart As CustomChart.CustomChart)

        ' Pushes this routine's name for the error handler. GestExit removes the entry at position
        ' Count, so each add must pair with one removal.
        gcNomProc.Add("MDPTWindingAuto:PrepareChartWinding")
        ' Any runtime error below goes to GestErr, including a Measures index out of range.
        On Error GoTo GestErr


        ' Every setting is built in this local value first. If GestErr sends control to GestExit,
        ' the assignment to chart.ChartSettings is skipped and the chart keeps whatever settings
        ' it had before the call.
        Dim chartSettings As New CustomChart.CustomChart.struct_chart

        ' Inside this block a leading dot refers to chartSettings. Some later lines read back
        ' fields that were set earlier in the same block, so those lines depend on the order of
        ' the assignments.
        With chartSettings
            ' This background colour is also reused for the axis titles and the graph title
            ' further down. Changing it here changes all of them.
            .BackColor = Color.White

            ' This border frames the whole control. The ChartArea border below frames only the
            ' plot area inside it.
            .Borders.color = Color.DarkGray
            .Borders.size = 2
            .Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
            .Borders.visible = True

            ' The same 4 is used on all four sides. Only PrepareChartWinding sets these margins,
            ' because RedrawGraphWinding never touches them.
            .SelectionMargins.bottom = 4
            .SelectionMargins.left = 4
            .SelectionMargins.top = 4
            .SelectionMargins.right = 4

            ' The plot-area border is the same AntiqueWhite as the plot-area background. Although
            ' visible is True, it shows no contrast against the area it surrounds.
            .ChartArea.BackColor = Color.AntiqueWhite
            .ChartArea.Borders.color = Color.AntiqueWhite
            .ChartArea.Borders.size = 1
            .ChartArea.Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
            .ChartArea.Borders.visible = True

            ' All four cursors are hidden. The left and top cursors still get a colour, position
            ' and size. The left cursor's colour matters even while hidden, because the
            ' selected-marker border copies it a few lines further on.
            .ChartArea.BottomCursor.visible = False
            .ChartArea.HorizontalGrid.color = Color.LightGray
            .ChartArea.HorizontalGrid.size = 1
            .ChartArea.HorizontalGrid.style = Drawing2D.DashStyle.Dash
            .ChartArea.HorizontalGrid.visible = True
            ' RoyalBlue here is the source of Markers.selectedbordercolor. Changing this colour
            ' also changes the border of a selected point.
            .ChartArea.LeftCursor.color = Color.RoyalBlue
            .ChartArea.LeftCursor.position = 0
            .ChartArea.LeftCursor.size = 2
            .ChartArea.LeftCursor.visible = False

            ' These offsets place the plot area inside the control. The left one is the widest at
            ' 80, and the top one the narrowest at 10. RedrawGraphWinding copies the whole
            ' ChartArea and writes it back, so these values survive every forced redraw.
            .ChartArea.Margins.bottom = 40
            .ChartArea.Margins.left = 80
            .ChartArea.Margins.right = 50
            .ChartArea.Margins.top = 10

            ' These marker fields are the chart-wide template. RedrawGraphWinding clones
            ' .ChartArea.Markers for every plotted point and then changes only visible and shape.
            ' Any other marker setting made here, such as size 5 or the Blue border, reaches every
            ' point of every series.
            .ChartArea.Markers.useseriecolor = True
            .ChartArea.Markers.color = Color.LightSkyBlue
            .ChartArea.Markers.bordercolor = Color.Blue
            .ChartArea.Markers.bordersize = 1
            ' CIRCLE_ is also the shape a point keeps when its measure's TestDir is not NONE_,
            ' NONEDOWN_, DOWN_ or UP_. The per-point Select in RedrawGraphWinding has no Case
            ' Else.
            .ChartArea.Markers.shape = enum_markershape.CIRCLE_
            .ChartArea.Markers.size = 5
            .ChartArea.Markers.visible = True
            .ChartArea.Markers.useseriecolor = True
            ' Must stay after LeftCursor.color is set above, since it copies that colour,
            ' RoyalBlue.
            .ChartArea.Markers.selectedbordercolor = .ChartArea.LeftCursor.color
            ' A selected point is drawn Orange with the RoyalBlue border copied below. Because
            ' selectedshowvalue is True, its value is shown using the two formats and the two
            ' units set next.
            .ChartArea.Markers.selectedcolor = Color.Orange
            .ChartArea.Markers.selectedshowvalue = True
            ' Taps show with no decimals. Values show up to three decimals: 12.34567 shows as
            ' 12.346 and 0.5 as 0.5.
            .ChartArea.Markers.xvalueformat = "##0"
            .ChartArea.Markers.yvalueformat = "##0.###"
            ' Taps carry no unit. RedrawGraphWinding sets this same empty unit again on every
            ' forced redraw, so it stays empty whichever Y quantity is chosen.
            .ChartArea.Markers.xvalueum = ""
            ' Matches the Y title Messages(315). RedrawGraphWinding sets the same pair for RMEAS_.
            .ChartArea.Markers.yvalueum = "Ω"


            ' The right cursor is hidden like the other three. Unlike the left and top cursors, it
            ' gets no colour or position here.
            .ChartArea.RightCursor.visible = False
            .ChartArea.TopCursor.color = Color.RoyalBlue
            .ChartArea.TopCursor.position = 0
            .ChartArea.TopCursor.size = 2
            .ChartArea.TopCursor.visible = False
            ' The vertical grid copies the horizontal grid exactly: LightGray, size 1, dashed.
            ' Both sit behind the plotted points.
            .ChartArea.VerticalGrid.color = Color.LightGray
            .ChartArea.VerticalGrid.size = 1
            .ChartArea.VerticalGrid.style = Drawing2D.DashStyle.Dash
            .ChartArea.VerticalGrid.visible = True

            ' The X axis has automatic False and the Y axis has automatic True. RedrawGraphWinding
            ' changes only the X min, max and tick count and never either automatic flag, so this
            ' split holds for the life of the chart.
            .ChartArea.XAxis.automatic = False
            .ChartArea.XAxis.color = Color.DarkGray
            .ChartArea.XAxis.logarithmic = False
            .ChartArea.XAxis.majorticks.color = Color.DarkGray
            .ChartArea.XAxis.majorticks.lenght = 5
            .ChartArea.XAxis.majorticks.size = 2
            .ChartArea.XAxis.majorticks.visible = True
            ' Default view only. A forced RedrawGraphWinding replaces it with 0 to 2, widened to
            ' the largest tap plus one.
            .ChartArea.XAxis.maxvalue = 21
            ' Minor ticks are one step lighter, shorter and thinner than major ticks: Gray against
            ' DarkGray, lenght 3 against 5, size 1 against 2. The same pairing is used on the Y
            ' axis.
            .ChartArea.XAxis.minorticks.color = Color.Gray
            .ChartArea.XAxis.minorticks.lenght = 3
            .ChartArea.XAxis.minorticks.size = 1
            .ChartArea.XAxis.minorticks.visible = True
            .ChartArea.XAxis.minvalue = 0
            .ChartArea.XAxis.numbers.color = Color.Black
            ' With the .NET custom format "##0", a whole tap such as 7 prints as 7, and a
            ' fractional value such as 12.6 rounds to 13.
            .ChartArea.XAxis.numbers.format = "##0"
            .ChartArea.XAxis.numbers.visible = True
            ' Ten ticks over 0 to 21 apply only until the first forced redraw. From then on
            ' numticks equals maxvalue rounded to an integer, giving one tick per tap.
            .ChartArea.XAxis.numticks = 10
            .ChartArea.XAxis.size = 2
            ' Takes the .BackColor set at the top, so that line must come first.
            .ChartArea.XAxis.title.backcolor = .BackColor
            ' The X title text is looked up in Messages by index 129. RedrawGraphWinding never
            ' rewrites it, so it stays the same whichever Y quantity is shown.
            .ChartArea.XAxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
            .ChartArea.XAxis.title.forecolor = Color.Black
            .ChartArea.XAxis.title.text = Messages(129)
            .ChartArea.XAxis.title.visible = True
            ' The Y range is left automatic. RedrawGraphWinding switches only the Y title and
            ' marker unit, never the Y limits or this flag.
            .ChartArea.Yaxis.automatic = True
            .ChartArea.Yaxis.color = Color.DarkGray
            .ChartArea.Yaxis.logarithmic = False
            .ChartArea.Yaxis.majorticks.color = Color.DarkGray
            .ChartArea.Yaxis.majorticks.lenght = 5
            .ChartArea.Yaxis.majorticks.size = 2
            .ChartArea.Yaxis.majorticks.visible = True
            ' A 0 to 100 range is still written even though automatic is True. RedrawGraphWinding
            ' copies the whole ChartArea, so these two numbers are carried along unchanged.
            .ChartArea.Yaxis.maxvalue = 100
            .ChartArea.Yaxis.minorticks.color = Color.Gray
            .ChartArea.Yaxis.minorticks.lenght = 3
            .ChartArea.Yaxis.minorticks.size = 1
            .ChartArea.Yaxis.minorticks.visible = True
            .ChartArea.Yaxis.minvalue = 0
            .ChartArea.Yaxis.numbers.color = Color.Black
            ' Axis labels use the same format as marker values. For example, 3.14159 is formatted
            ' as 3.142 on both, and 20 as 20.
            .ChartArea.Yaxis.numbers.format = "##0.###"
            .ChartArea.Yaxis.numbers.visible = True
            ' Five Y ticks are kept for good. Only the X tick count is recomputed in
            ' RedrawGraphWinding.
            .ChartArea.Yaxis.numticks = 5
            .ChartArea.Yaxis.size = 2
            .ChartArea.Yaxis.title.backcolor = .BackColor
            .ChartArea.Yaxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
            .ChartArea.Yaxis.title.forecolor = Color.Black
            ' Messages(315) pairs with the ohm unit as the RMEAS_ choice. A forced redraw may
            ' replace it with Messages(317), 318 or 319 depending on GraphYAxis.
            .ChartArea.Yaxis.title.text = Messages(315)
            .ChartArea.Yaxis.title.visible = True

            ' The graph title also takes the chart background colour, which is why .BackColor is
            ' set at the very top.
            .GraphTitle.backcolor = .BackColor
            .GraphTitle.font = New Font("Tahoma", 9, FontStyle.Regular)
            .GraphTitle.forecolor = Color.RoyalBlue
            .GraphTitle.text = Messages(292)
            ' The text is set, but the title stays hidden.
            .GraphTitle.visible = False

            ' The legend sits at the top with a black one-pixel border. The series
            ' RedrawGraphWinding adds are named A, B and C.
            .Legend.visible = True
            .Legend.backcolor = Color.White
            .Legend.border.visible = True
            .Legend.border.color = Color.Black
            .Legend.border.size = 1
            .Legend.border.style = CustomChart.CustomChart.BordStyle.SOLID_
            .Legend.font = New Font("Tahoma", 10, FontStyle.Regular)
            ' TOP_ and size 40 are set only here. RedrawGraphWinding does not touch the legend.
            .Legend.position = enum_legendposition.TOP_
            .Legend.size = 40

            ' SelectionMode is turned off in the defaults. No routine here turns it back on.
            .SelectionMode = False
        End With

        ' None of the settings above reach the chart until this assignment.
        chart.ChartSettings = chartSettings

' Both the normal end of the routine and the Case Else branch of GestErr come here. The single
' gcNomProc removal therefore runs once on either path.
GestExit:
        ' Turns the handler off first, so an error during cleanup cannot jump back into GestErr.
        On Error GoTo 0
        ' This takes out the last entry, which is the name pushed at the start, provided nothing
        ' else is left pushed in between.
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
' Only the On Error statement above brings control here. Normal flow leaves through Exit Sub
' before reaching this label.
GestErr:
        ' GestError decides the recovery. 1 runs the failing statement again, 2 skips to the next
        ' one, and anything else leaves through GestExit. A retry repeats for as long as the
        ' statement fails and 1 comes back.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                ' Inside the With block, skipping a failed assignment leaves that field at the
                ' value New struct_chart gave it. The other settings still go through.
                Resume Next
            Case Else
                GoTo GestExit
        End Select
    End Sub

    ''' <summary>
    ''' Maps a phase and a direction to a slot in a record's Measures array. DOWN_ gives the odd
    ''' slot and every other direction the even one. One phase uses slots 0 and 1 whatever phase is
    ''' asked for; three phases use A 0/1, B 2/3, C 4/5. Any other PTPhases or Phase value gives 0.
    ''' Example: THREE_, PHASE_B, DOWN_ returns 3. Measures must hold at least 2 entries for a
    ''' single-phase record and 6 for a three-phase one, or the lookup raises an out-of-range error
    ''' that goes to the caller's GestErr.
    ''' </summary>
    Private Function GetCurrentMeasureIndex(ByVal PTPhases As PT_PHASES, ByVal Phase As PT_PHASE_, ByVal Direction As PTWINDING_DIRECTION_) As Integer
        ' Unmatched PTPhases or Phase values fall through to slot 0.
        GetCurrentMeasureIndex = 0
        ' Assigning to the function name sets the result without leaving, so the last assignment
        ' made wins. For example, ONE_, PHASE_C, UP_ reaches the inner Select and returns 0.
        Select Case PTPhases
            Case PT_PHASES.ONE_
                Select Case Phase
                    ' All three phases are listed rather than using Case Else. A Phase value
                    ' outside these three keeps the 0 assigned above.
                    Case PT_PHASE_.PHASE_A, PT_PHASE_.PHASE_B, PT_PHASE_.PHASE_C
                        ' With one phase, every phase name maps to the same pair, 0 and 1.
                        GetCurrentMeasureIndex = IIf(Direction = PTWINDING_DIRECTION_.DOWN_, 1, 0)
                End Select
            ' For three phases the slot is twice the phase position plus one for DOWN_. For
            ' example, PHASE_C with NONE_ gives 4 and with DOWN_ gives 5.
            Case PT_PHASES.THREE_
                Select Case Phase
                    Case PT_PHASE_.PHASE_A
                        ' IIf evaluates both branches and returns Object, which is converted to
                        ' Integer on assignment. Both branches are constants, so nothing else
                        ' runs.
                        GetCurrentMeasureIndex = IIf(Direction = PTWINDING_DIRECTION_.DOWN_, 1, 0)
                    Case PT_PHASE_.PHASE_B
                        ' PHASE_B is the middle pair. UP_, NONE_ and NONEDOWN_ all give 2, because
                        ' only DOWN_ is tested.
                        GetCurrentMeasureIndex = IIf(Direction = PTWINDING_DIRECTION_.DOWN_, 3, 2)
                    Case PT_PHASE_.PHASE_C
                        GetCurrentMeasureIndex = IIf(Direction = PTWINDING_DIRECTION_.DOWN_, 5, 4)
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Rebuilds the series only when ForceRedraw is set; otherwise it just repaints what the chart
    ''' already holds. CurrentPTWindingAuto supplies the Y quantity, the phase layout and the
    ''' winding side, and PTWindingAuto supplies the records, one per tap. A record is plotted when
    ''' its WindingSide matches and its GraphA, GraphB or GraphC flag is set. Each such record adds
    ''' up to two points per phase, both at its tap: the non-down slot and the DOWN_ slot, each only
    ''' if that measure was executed.
    ''' </summary>
    Public Sub RedrawGraphWinding(ByRef chart As CustomChart.CustomChart, ByVal CurrentPTWindingAuto As structures.struct_PT_WINDINGAUTO, ByVal PTWindingAuto() As structures.struct_PT_WINDINGAUTO, Optional ByVal ForceRedraw As Boolean = False)

        ' nSer is the index into ColorsPhases for the series being built: 0, 1 or 2.
        Dim nSer As Integer
        ' indexMarkers numbers the series in the order they are added. It starts at -1 in each
        ' phase layout, so the first added series gets 0.
        Dim indexMarkers As Integer
        ' i is declared once for the whole routine and is the record index used by both the
        ' single-phase and the three-phase loops.
        Dim i As Integer

        ' The early GoTo GestExit for a Nothing array still passes through the removal at
        ' GestExit, so this push is always undone.
        gcNomProc.Add("MDPTWindingAuto:RedrawGraphWinding")
        On Error GoTo GestErr

        ' A Nothing array ends the call before anything is cleared or repainted, even with
        ' ForceRedraw set.
        If PTWindingAuto Is Nothing Then GoTo GestExit

        ' Only entries 0 to 2 are used, for series A, B and C.
        Dim ColorsPhases() As Color = {Color.Red, Color.Yellow, Color.Blue, Color.Brown, Color.Violet, Color.Green}

        ' Inside this block, .ChartArea with a dot is the chart's own property. chartArea without
        ' a dot is the local copy being edited. The point loops clone markers from .ChartArea, the
        ' chart's own settings, while the axis, unit and title changes go into the local one until
        ' it is written back.
        With chart

            ' When ForceRedraw is False, none of the series, axis or title code below runs. The
            ' call only repaints what the chart already holds.
            If ForceRedraw Then
                ' Clearing first keeps repeated forced redraws from stacking a second copy of each
                ' series.
                .RemoveAllSeries()

                ' Axis, unit and title changes go through this variable. They are written back to
                ' .ChartArea only after the series are added.
                Dim chartArea As CustomChart.CustomChart.struct_chartArea
                ' Starting from the chart's current ChartArea keeps every setting not named below,
                ' such as grids, margins, cursors and the Y limits, exactly as PrepareChartWinding
                ' or an earlier call left it.
                chartArea = .ChartArea

                ' The X axis always starts at tap 0, even if the smallest plotted tap is larger.
                chartArea.XAxis.minvalue = 0
                ' The X range restarts at 0 to 2 on every forced redraw and only widens, to the
                ' largest plotted tap plus one. With no executed points it stays 0 to 2.
                chartArea.XAxis.maxvalue = 2

                ' The X unit is cleared on every forced redraw, which matches the empty value set
                ' in PrepareChartWinding.
                chartArea.Markers.xvalueum = ""

                ' There is no Case Else. An unlisted choice keeps the unit and title the chart
                ' already had. RMEAS_ sets the same unit and title as the PrepareChartWinding
                ' defaults.
                Select Case CurrentPTWindingAuto.GraphYAxis
                    Case enum_WINDGRAPH_YAXIS.RMEAS_
                        chartArea.Markers.yvalueum = "Ω"
                        chartArea.Yaxis.title.text = Messages(315)
                    ' RCOMP_ keeps the ohm unit of RMEAS_ and changes only the title, to
                    ' Messages(317).
                    Case enum_WINDGRAPH_YAXIS.RCOMP_
                        chartArea.Markers.yvalueum = "Ω"
                        chartArea.Yaxis.title.text = Messages(317)
                    ' RIPPLE_ switches the marker unit to a percent sign and the title to
                    ' Messages(318).
                    Case enum_WINDGRAPH_YAXIS.RIPPLE_
                        chartArea.Markers.yvalueum = "%"
                        chartArea.Yaxis.title.text = Messages(318)
                    ' SLOPE_ uses "A/s" with the title Messages(319). The same GraphYAxis value
                    ' later picks which Measures field is read into each y value.
                    Case enum_WINDGRAPH_YAXIS.SLOPE_
                        chartArea.Markers.yvalueum = "A/s"
                        chartArea.Yaxis.title.text = Messages(319)
                End Select

                ' Any other phase setting adds no series. Since RemoveAllSeries already ran, the
                ' chart is left empty, and the local chartArea is never written back.
                Select Case CurrentPTWindingAuto.ptConfiguration.PTPhase
                    ' A single-phase chart builds only series A, and it is filtered on GraphA
                    ' alone. GraphB and GraphC on the records are not read in this branch.
                    Case PT_PHASES.ONE_

                        ' Each tap appears once per plotted reading, so the x array can hold the
                        ' same tap twice in a row.
                        Dim xValuesA() As Double  'x = tap

                        Dim yValuesA() As Double 'y = Rmeas, Rcomp, ....

                        ' One marker entry per point lets each point carry its own shape, chosen
                        ' from the measure's TestDir.
                        Dim markersA() As CustomChart.CustomChart.struct_markers


                        ' Nothing means no point yet. The IsNot Nothing test after the loop
                        ' decides whether this phase's series is added.
                        xValuesA = Nothing

                        yValuesA = Nothing

                        markersA = Nothing

                        If PTWindingAuto IsNot Nothing Then

                            ' Records are visited in array order, and points are appended in that
                            ' order, with a record's non-down point before its DOWN_ point. For
                            ' example, records at taps 3 and 4 with both slots executed give x =
                            ' 3, 3, 4, 4.
                            For i = 0 To PTWindingAuto.Length - 1

                                ' The index is assigned before each read, so the value left over
                                ' from an earlier pass is never used.
                                Dim CurrentMeasuIndex As Integer

                                ' And evaluates both conditions. The record must be on the current
                                ' winding side and flagged for phase A.
                                If PTWindingAuto(i).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(i).GraphA Then

                                    ' The slot comes from the record's own
                                    ' ptConfiguration.PTPhase, not from the chart's phase layout.
                                    ' So in this single-phase chart a three-phase record
                                    ' contributes its phase A slots, 0 and 1.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)

                                    ' Only executed measures are plotted. A measure that was not
                                    ' executed adds no point at that tap.
                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ' The x, y and marker arrays grow together, so point k
                                        ' uses index k in all three. Add or drop a point in all
                                        ' three, or the series data goes out of step.
                                        ReDim Preserve xValuesA(UboundArray(xValuesA, 0) + 1)
                                        ' UboundArray is given the array being grown. The first
                                        ' point goes to index 0 and each later one to the next
                                        ' index.
                                        ReDim Preserve yValuesA(UboundArray(yValuesA, 0) + 1)
                                        ReDim Preserve markersA(UboundArray(markersA, 0) + 1)

                                        ' Both points of a record share this tap. The two readings
                                        ' stack at one x, and only the marker shape tells them
                                        ' apart.
                                        xValuesA(xValuesA.Length - 1) = PTWindingAuto(i).Tap

                                        ' There is no Case Else. An unlisted choice leaves this
                                        ' point's y at 0, the value ReDim Preserve gives the new
                                        ' Double slot.
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                ' The y value comes from the same slot whose
                                                ' execution flag was just checked. For example, slot
                                                ' 0 executed with Rmeas 12.3456 adds y = 12.3456,
                                                ' whose marker value is formatted as 12.346 with the
                                                ' ohm unit.
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select

                                        ' Each point's marker starts from the chart-wide marker
                                        ' settings; only visibility and shape are changed per
                                        ' point.
                                        markersA(markersA.Length - 1) = .ChartArea.Markers.Clone
                                        ' visible is forced True whatever the chart-wide marker
                                        ' visibility is, so every appended point is shown.
                                        markersA(markersA.Length - 1).visible = True

                                        ' The shape follows the TestDir stored in the measure, not
                                        ' the slot it was read from. A TestDir outside these four
                                        ' cases keeps the shape of the cloned marker settings.
                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            ' NONE_ and NONEDOWN_ both draw a circle, DOWN_ draws
                                            ' a downward arrow and UP_ an upward one. For example,
                                            ' a record whose slot 0 has TestDir UP_ and slot 1 has
                                            ' DOWN_ puts an up arrow and a down arrow at the same
                                            ' tap.
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If

                                    ' This is the second point from the same record, read from the
                                    ' DOWN_ slot, which is 1 for phase A.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)
                                    ' Each slot is checked separately. A record whose slot 0 did
                                    ' not run but whose slot 1 did adds exactly one point, the
                                    ' DOWN_ reading.
                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ' The three arrays grow again, so a record with both slots
                                        ' executed leaves each array two entries longer.
                                        ReDim Preserve xValuesA(UboundArray(xValuesA, 0) + 1)
                                        ReDim Preserve yValuesA(UboundArray(yValuesA, 0) + 1)
                                        ReDim Preserve markersA(UboundArray(markersA, 0) + 1)

                                        ' The second point reuses the record's tap, so it lands at
                                        ' the same x as the first.
                                        xValuesA(xValuesA.Length - 1) = PTWindingAuto(i).Tap

                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select


                                        ' A fresh Clone is taken for this point too, rather than
                                        ' reusing the previous point's marker entry.
                                        markersA(markersA.Length - 1) = .ChartArea.Markers.Clone
                                        markersA(markersA.Length - 1).visible = True

                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If
                                End If
                            Next
                        End If


                        ' indexMarkers is reset to -1, so the only series this branch can add, A,
                        ' gets index 0.
                        indexMarkers = -1

                        ' A phase with no executed points gets no series at all rather than an
                        ' empty one.
                        If xValuesA IsNot Nothing Then

                            ' This brings indexMarkers to 0 for series A.
                            indexMarkers = indexMarkers + 1

                            ' A new series starts with default fields. Only the fields set in this
                            ' With block are given values.
                            Dim serieA As New CustomChart.CustomChart.struct_serie

                            ' nSer 0 selects Red, the first colour in ColorsPhases.
                            nSer = 0
                            With serieA
                                .color = ColorsPhases(nSer)
                                .name = "A"
                                ' In the single-phase layout this index is always 0.
                                .index = indexMarkers
                                ' This count must equal the length of the x and y arrays set
                                ' below.
                                .numberofelements = xValuesA.Length
                                ' The series starts unselected, with point 0 as its selected
                                ' index.
                                .selected = False
                                .selectedcolor = Color.Yellow
                                .selectedpointidx = 0
                                .selectedsize = 3

                                ' Each series is given size 1 and selectedsize 3. The same pair is
                                ' used for A, B and C in the three-phase branch.
                                .size = 1
                                ' Array.Clone makes a shallow copy, so the series does not share
                                ' the local arrays.
                                .xvalues = xValuesA.Clone
                                .yvalues = yValuesA.Clone

                                .visible = True
                                .kneepoint.visible = False
                                .custommarkers = True              'if true the property markers is used to draw marker else standard properties
                                ' hideline is True for every series built here, the same as in the
                                ' three-phase branch.
                                .hideline = True
                                ' Array.Clone returns Object, so assigning it to this typed
                                ' variable converts it back to a struct_markers array before it is
                                ' stored in .markers as Object.
                                Dim val As CustomChart.CustomChart.struct_markers()
                                val = markersA.Clone

                                ' The series holds markers as Object. Its entries line up one to
                                ' one with xvalues and yvalues.
                                .markers = CType(val, Object)

                            End With 'SERIEA
                            ' The series is added only after all its fields are set.
                            ' RemoveAllSeries already ran, so this is the chart's only series.
                            .AddSerie(serieA)

                            ' Takes the largest tap, so the axis covers every point whatever the
                            ' record order, as in the three-phase case. Example: taps 1 to 17
                            ' give maxvalue 18.
                            If chartArea.XAxis.maxvalue < GetMaxArrayValue(xValuesA) + 1 Then
                                ' GetMaxArrayValue is called a second time to store the value. For
                                ' example, taps 4, 4 and 9 give 10, which replaces the starting
                                ' maxvalue of 2.
                                chartArea.XAxis.maxvalue = GetMaxArrayValue(xValuesA) + 1
                            End If
                        End If

                        ' One tick per unit of tap. Example: maxvalue 18 gives 18 ticks. CType
                        ' rounds a fractional maxvalue to the nearest integer, halves to even.
                        chartArea.XAxis.numticks = CType(chartArea.XAxis.maxvalue, Integer)


                        ' The local chartArea is written back here even when series A was not
                        ' added. An empty single-phase chart still gets X 0 to 2 with 2 ticks,
                        ' plus the new unit and title.
                        .ChartArea = chartArea

                    ' Filtering works as in the single-phase case, but one record can feed phases
                    ' A, B and C, each through its own flag and its own pair of slots.
                    Case PT_PHASES.THREE_


                        ' The three phases each get their own x, y and marker arrays, so series A,
                        ' B and C are filled independently in one pass over the records.
                        Dim xValuesA() As Double  'x = tap
                        Dim xValuesB() As Double  'x = tap
                        Dim xValuesC() As Double  'x = tap

                        Dim yValuesA() As Double 'y = Rmeas, Rcomp, ....
                        Dim yValuesB() As Double 'y = Rmeas, Rcomp, ....
                        Dim yValuesC() As Double 'y = Rmeas, Rcomp, ....

                        Dim markersA() As CustomChart.CustomChart.struct_markers
                        Dim markersB() As CustomChart.CustomChart.struct_markers
                        Dim markersC() As CustomChart.CustomChart.struct_markers

                        ' All nine arrays start as Nothing. After the loop, any phase whose arrays
                        ' are still Nothing produces no series.
                        xValuesA = Nothing
                        xValuesB = Nothing
                        xValuesC = Nothing

                        yValuesA = Nothing
                        yValuesB = Nothing
                        yValuesC = Nothing

                        markersA = Nothing
                        markersB = Nothing
                        markersC = Nothing

                        If PTWindingAuto IsNot Nothing Then

                            ' Within each record the phases are handled in the order A, B, C, and
                            ' each phase can add up to two points. One record can therefore add up
                            ' to six points in total.
                            For i = 0 To PTWindingAuto.Length - 1

                                Dim CurrentMeasuIndex As Integer

                                ' Each phase is gated by its own flag, so a record can appear in
                                ' some phases and not in others.
                                If PTWindingAuto(i).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(i).GraphA Then

                                    ' For a three-phase record phase A reads slots 0 and 1. A
                                    ' single-phase record in this chart also reads 0 and 1 for
                                    ' every phase, so with GraphA and GraphB both set its two
                                    ' readings appear in series A and in series B.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)

                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ' These grow only the phase A arrays. The B and C arrays
                                        ' keep their own separate lengths.
                                        ReDim Preserve xValuesA(UboundArray(xValuesA, 0) + 1)
                                        ReDim Preserve yValuesA(UboundArray(yValuesA, 0) + 1)
                                        ReDim Preserve markersA(UboundArray(markersA, 0) + 1)

                                        ' The tap is the only x value used, shared by all phases
                                        ' of the record.
                                        xValuesA(xValuesA.Length - 1) = PTWindingAuto(i).Tap

                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select

                                        ' As in the single-phase case, markers are cloned from the
                                        ' chart's current marker settings, not from the local
                                        ' chartArea being edited.
                                        markersA(markersA.Length - 1) = .ChartArea.Markers.Clone
                                        markersA(markersA.Length - 1).visible = True

                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If

                                    ' This is the second point for phase A, read from the DOWN_
                                    ' slot, which is 1.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)
                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ReDim Preserve xValuesA(UboundArray(xValuesA, 0) + 1)
                                        ReDim Preserve yValuesA(UboundArray(yValuesA, 0) + 1)
                                        ReDim Preserve markersA(UboundArray(markersA, 0) + 1)

                                        xValuesA(xValuesA.Length - 1) = PTWindingAuto(i).Tap

                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesA(yValuesA.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select


                                        markersA(markersA.Length - 1) = .ChartArea.Markers.Clone
                                        markersA(markersA.Length - 1).visible = True

                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersA(markersA.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If
                                End If

                                ' The winding side is tested again for each phase. A record on a
                                ' different side adds nothing to A, B or C whatever its flags are.
                                If PTWindingAuto(i).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(i).GraphB Then

                                    ' Phase B reads slots 2 and 3 on a three-phase record, and 0
                                    ' and 1 on a single-phase one.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.NONE_)

                                    ' For example, a three-phase record with slot 2 executed and
                                    ' slot 3 not adds one phase B point at its tap.
                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ReDim Preserve xValuesB(UboundArray(xValuesB, 0) + 1)
                                        ReDim Preserve yValuesB(UboundArray(yValuesB, 0) + 1)
                                        ReDim Preserve markersB(UboundArray(markersB, 0) + 1)

                                        xValuesB(xValuesB.Length - 1) = PTWindingAuto(i).Tap

                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select

                                        markersB(markersB.Length - 1) = .ChartArea.Markers.Clone
                                        markersB(markersB.Length - 1).visible = True

                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersB(markersB.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersB(markersB.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersB(markersB.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If

                                    ' This is the DOWN_ slot for phase B: 3 on a three-phase
                                    ' record, 1 on a single-phase one.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.DOWN_)
                                    ' A B point is added for the DOWN_ slot only if that measure
                                    ' was executed. It is independent of whether the non-down B
                                    ' slot was executed.
                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ReDim Preserve xValuesB(UboundArray(xValuesB, 0) + 1)
                                        ReDim Preserve yValuesB(UboundArray(yValuesB, 0) + 1)
                                        ReDim Preserve markersB(UboundArray(markersB, 0) + 1)

                                        xValuesB(xValuesB.Length - 1) = PTWindingAuto(i).Tap

                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesB(yValuesB.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select


                                        markersB(markersB.Length - 1) = .ChartArea.Markers.Clone
                                        markersB(markersB.Length - 1).visible = True

                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersB(markersB.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersB(markersB.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersB(markersB.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If
                                End If

                                ' GraphC is tested on its own, so a record can feed C without
                                ' feeding A or B.
                                If PTWindingAuto(i).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(i).GraphC Then

                                    ' Phase C reads slots 4 and 5 on a three-phase record, and 0
                                    ' and 1 on a single-phase one.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.NONE_)

                                    ' Phase C on a three-phase record reads slot 4 here, which
                                    ' needs at least 5 entries in Measures. The DOWN_ read that
                                    ' follows needs 6.
                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ReDim Preserve xValuesC(UboundArray(xValuesC, 0) + 1)
                                        ReDim Preserve yValuesC(UboundArray(yValuesC, 0) + 1)
                                        ReDim Preserve markersC(UboundArray(markersC, 0) + 1)

                                        xValuesC(xValuesC.Length - 1) = PTWindingAuto(i).Tap

                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select

                                        markersC(markersC.Length - 1) = .ChartArea.Markers.Clone
                                        markersC(markersC.Length - 1).visible = True

                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersC(markersC.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersC(markersC.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersC(markersC.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If

                                    ' This is the DOWN_ slot for phase C: 5 on a three-phase
                                    ' record, 1 on a single-phase one.
                                    CurrentMeasuIndex = GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.DOWN_)
                                    ' This is the last check for the record. After it the loop
                                    ' moves on to the next record.
                                    If PTWindingAuto(i).Measures(CurrentMeasuIndex).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                        ReDim Preserve xValuesC(UboundArray(xValuesC, 0) + 1)
                                        ReDim Preserve yValuesC(UboundArray(yValuesC, 0) + 1)
                                        ReDim Preserve markersC(UboundArray(markersC, 0) + 1)

                                        xValuesC(xValuesC.Length - 1) = PTWindingAuto(i).Tap

                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case enum_WINDGRAPH_YAXIS.RMEAS_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rmeas
                                            Case enum_WINDGRAPH_YAXIS.RCOMP_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Rcomp
                                            Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Ripple
                                            Case enum_WINDGRAPH_YAXIS.SLOPE_
                                                yValuesC(yValuesC.Length - 1) = PTWindingAuto(i).Measures(CurrentMeasuIndex).Slope
                                        End Select


                                        markersC(markersC.Length - 1) = .ChartArea.Markers.Clone
                                        markersC(markersC.Length - 1).visible = True

                                        Select Case PTWindingAuto(i).Measures(CurrentMeasuIndex).TestDir
                                            Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                                markersC(markersC.Length - 1).shape = enum_markershape.CIRCLE_
                                            Case PTWINDING_DIRECTION_.DOWN_
                                                markersC(markersC.Length - 1).shape = enum_markershape.ARROWDOWN_
                                            Case PTWINDING_DIRECTION_.UP_
                                                markersC(markersC.Length - 1).shape = enum_markershape.ARROWUP_
                                        End Select

                                    End If
                                End If

                            Next

                        Else

                            If CurrentPTWindingAuto.GraphA Then

                                If CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                    ReDim Preserve xValuesA(UboundArray(xValuesA, 0) + 1)
                                    ReDim Preserve yValuesA(UboundArray(yValuesA, 0) + 1)
                                    ReDim Preserve markersA(UboundArray(markersA, 0) + 1)

                                    xValuesA(xValuesA.Length - 1) = CurrentPTWindingAuto.Tap
                                    Select Case CurrentPTWindingAuto.GraphYAxis
                                        Case enum_WINDGRAPH_YAXIS.RMEAS_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)).Rmeas
                                        Case enum_WINDGRAPH_YAXIS.RCOMP_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)).Rcomp
                                        Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)).Ripple
                                        Case enum_WINDGRAPH_YAXIS.SLOPE_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)).Slope
                                    End Select

                                    markersA(markersA.Length - 1) = .ChartArea.Markers.Clone
                                    markersA(markersA.Length - 1).visible = True

                                    Select Case CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.NONE_)).TestDir
                                        Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                            markersA(markersA.Length - 1).shape = enum_markershape.CIRCLE_
                                        Case PTWINDING_DIRECTION_.DOWN_
                                            markersA(markersA.Length - 1).shape = enum_markershape.ARROWDOWN_
                                        Case PTWINDING_DIRECTION_.UP_
                                            markersA(markersA.Length - 1).shape = enum_markershape.ARROWUP_
                                    End Select

                                End If

                                If CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                    ReDim Preserve xValuesA(UboundArray(xValuesA, 0) + 1)
                                    ReDim Preserve yValuesA(UboundArray(yValuesA, 0) + 1)
                                    ReDim Preserve markersA(UboundArray(markersA, 0) + 1)

                                    xValuesA(xValuesA.Length - 1) = CurrentPTWindingAuto.Tap
                                    Select Case CurrentPTWindingAuto.GraphYAxis
                                        Case enum_WINDGRAPH_YAXIS.RMEAS_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                        Case enum_WINDGRAPH_YAXIS.RCOMP_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                        Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)).Ripple
                                        Case enum_WINDGRAPH_YAXIS.SLOPE_
                                            yValuesA(yValuesA.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)).Slope
                                    End Select

                                    markersA(markersA.Length - 1) = .ChartArea.Markers.Clone
                                    markersA(markersA.Length - 1).visible = True

                                    Select Case CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, PTWINDING_DIRECTION_.DOWN_)).TestDir
                                        Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                            markersA(markersA.Length - 1).shape = enum_markershape.CIRCLE_
                                        Case PTWINDING_DIRECTION_.DOWN_
                                            markersA(markersA.Length - 1).shape = enum_markershape.ARROWDOWN_
                                        Case PTWINDING_DIRECTION_.UP_
                                            markersA(markersA.Length - 1).shape = enum_markershape.ARROWUP_
                                    End Select

                                End If
                            End If

                            If CurrentPTWindingAuto.GraphB Then

                                If CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                    ReDim Preserve xValuesB(UboundArray(xValuesB, 0) + 1)
                                    ReDim Preserve yValuesB(UboundArray(yValuesB, 0) + 1)
                                    ReDim Preserve markersB(UboundArray(markersB, 0) + 1)

                                    xValuesB(xValuesB.Length - 1) = CurrentPTWindingAuto.Tap
                                    Select Case CurrentPTWindingAuto.GraphYAxis
                                        Case enum_WINDGRAPH_YAXIS.RMEAS_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.NONE_)).Rmeas
                                        Case enum_WINDGRAPH_YAXIS.RCOMP_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.NONE_)).Rcomp
                                        Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.NONE_)).Ripple
                                        Case enum_WINDGRAPH_YAXIS.SLOPE_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.NONE_)).Slope
                                    End Select

                                    markersB(markersB.Length - 1) = .ChartArea.Markers.Clone
                                    markersB(markersB.Length - 1).visible = True

                                    Select Case CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.NONE_)).TestDir
                                        Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                            markersB(markersB.Length - 1).shape = enum_markershape.CIRCLE_
                                        Case PTWINDING_DIRECTION_.DOWN_
                                            markersB(markersB.Length - 1).shape = enum_markershape.ARROWDOWN_
                                        Case PTWINDING_DIRECTION_.UP_
                                            markersB(markersB.Length - 1).shape = enum_markershape.ARROWUP_
                                    End Select

                                End If

                                If CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                    ReDim Preserve xValuesB(UboundArray(xValuesB, 0) + 1)
                                    ReDim Preserve yValuesB(UboundArray(yValuesB, 0) + 1)
                                    ReDim Preserve markersB(UboundArray(markersB, 0) + 1)

                                    xValuesB(xValuesB.Length - 1) = CurrentPTWindingAuto.Tap
                                    Select Case CurrentPTWindingAuto.GraphYAxis
                                        Case enum_WINDGRAPH_YAXIS.RMEAS_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                        Case enum_WINDGRAPH_YAXIS.RCOMP_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                        Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.DOWN_)).Ripple
                                        Case enum_WINDGRAPH_YAXIS.SLOPE_
                                            yValuesB(yValuesB.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.DOWN_)).Slope
                                    End Select

                                    markersB(markersB.Length - 1) = .ChartArea.Markers.Clone
                                    markersB(markersB.Length - 1).visible = True

                                    Select Case CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, PTWINDING_DIRECTION_.DOWN_)).TestDir
                                        Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                            markersB(markersB.Length - 1).shape = enum_markershape.CIRCLE_
                                        Case PTWINDING_DIRECTION_.DOWN_
                                            markersB(markersB.Length - 1).shape = enum_markershape.ARROWDOWN_
                                        Case PTWINDING_DIRECTION_.UP_
                                            markersB(markersB.Length - 1).shape = enum_markershape.ARROWUP_
                                    End Select

                                End If
                            End If

                            If CurrentPTWindingAuto.GraphC Then

                                If CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                    ReDim Preserve xValuesC(UboundArray(xValuesC, 0) + 1)
                                    ReDim Preserve yValuesC(UboundArray(yValuesC, 0) + 1)
                                    ReDim Preserve markersC(UboundArray(markersC, 0) + 1)

                                    xValuesC(xValuesC.Length - 1) = CurrentPTWindingAuto.Tap
                                    Select Case CurrentPTWindingAuto.GraphYAxis
                                        Case enum_WINDGRAPH_YAXIS.RMEAS_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.NONE_)).Rmeas
                                        Case enum_WINDGRAPH_YAXIS.RCOMP_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.NONE_)).Rcomp
                                        Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.NONE_)).Ripple
                                        Case enum_WINDGRAPH_YAXIS.SLOPE_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.NONE_)).Slope
                                    End Select

                                    markersC(markersC.Length - 1) = .ChartArea.Markers.Clone
                                    markersC(markersC.Length - 1).visible = True

                                    Select Case CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.NONE_)).TestDir
                                        Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                            markersC(markersC.Length - 1).shape = enum_markershape.CIRCLE_
                                        Case PTWINDING_DIRECTION_.DOWN_
                                            markersC(markersC.Length - 1).shape = enum_markershape.ARROWDOWN_
                                        Case PTWINDING_DIRECTION_.UP_
                                            markersC(markersC.Length - 1).shape = enum_markershape.ARROWUP_
                                    End Select

                                End If

                                If CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = EXECUTION_.EXECUTED_ Then

                                    ReDim Preserve xValuesC(UboundArray(xValuesC, 0) + 1)
                                    ReDim Preserve yValuesC(UboundArray(yValuesC, 0) + 1)
                                    ReDim Preserve markersC(UboundArray(markersC, 0) + 1)

                                    xValuesC(xValuesC.Length - 1) = CurrentPTWindingAuto.Tap
                                    Select Case CurrentPTWindingAuto.GraphYAxis
                                        Case enum_WINDGRAPH_YAXIS.RMEAS_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                        Case enum_WINDGRAPH_YAXIS.RCOMP_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                        Case enum_WINDGRAPH_YAXIS.RIPPLE_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.DOWN_)).Ripple
                                        Case enum_WINDGRAPH_YAXIS.SLOPE_
                                            yValuesC(yValuesC.Length - 1) = CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.DOWN_)).Slope
                                    End Select

                                    markersC(markersC.Length - 1) = .ChartArea.Markers.Clone
                                    markersC(markersC.Length - 1).visible = True

                                    Select Case CurrentPTWindingAuto.Measures(GetCurrentMeasureIndex(PTWindingAuto(i).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, PTWINDING_DIRECTION_.DOWN_)).TestDir
                                        Case PTWINDING_DIRECTION_.NONE_, PTWINDING_DIRECTION_.NONEDOWN_
                                            markersC(markersC.Length - 1).shape = enum_markershape.CIRCLE_
                                        Case PTWINDING_DIRECTION_.DOWN_
                                            markersC(markersC.Length - 1).shape = enum_markershape.ARROWDOWN_
                                        Case PTWINDING_DIRECTION_.UP_
                                            markersC(markersC.Length - 1).shape = enum_markershape.ARROWUP_
                                    End Select

                                End If
                            End If

                        End If


                        ' Counts only the series actually added, so indexes stay consecutive from
                        ' 0. Example: if A has no executed points but B and C do, B gets index 0
                        ' and C gets index 1.
                        indexMarkers = -1

                        ' Series are added in the fixed order A, B, C. When A is present it always
                        ' gets index 0.
                        If xValuesA IsNot Nothing Then
                            indexMarkers = indexMarkers + 1
                            ' Each phase builds its own series value. None of the fields are
                            ' shared between A, B and C.
                            Dim serieA As New CustomChart.CustomChart.struct_serie

                            ' nSer picks the colour: 0 is red for A, 1 yellow for B, 2 blue for C.
                            nSer = 0
                            With serieA
                                .color = ColorsPhases(nSer)
                                .name = "A"
                                .index = indexMarkers
                                ' For example, a phase with three executed readings gives
                                ' numberofelements 3. That count matches xvalues, yvalues and
                                ' markers.
                                .numberofelements = xValuesA.Length
                                .selected = False
                                .selectedcolor = Color.Yellow
                                .selectedpointidx = 0
                                .selectedsize = 3

                                .size = 1
                                ' The series receives copies of the x and y arrays built in the
                                ' loop, each from a separate Clone call.
                                .xvalues = xValuesA.Clone
                                .yvalues = yValuesA.Clone

                                .visible = True
                                .kneepoint.visible = False
                                .custommarkers = True              'if true the property markers is used to draw marker else standard properties
                                .hideline = True

                                Dim val As CustomChart.CustomChart.struct_markers()
                                ' As with series A in the single-phase case, the Object returned
                                ' by Clone is converted back to the typed marker array before
                                ' being stored.
                                val = markersA.Clone

                                .markers = CType(val, Object)

                            End With 'SERIEA

                            ' Added first, so in the chart's series list A comes before B and C.
                            .AddSerie(serieA)

                            ' Uses the largest tap, so record order does not matter here. Example:
                            ' if A tops out at tap 12 and B at 15, maxvalue ends at 16.
                            If chartArea.XAxis.maxvalue < GetMaxArrayValue(xValuesA) + 1 Then
                                chartArea.XAxis.maxvalue = GetMaxArrayValue(xValuesA) + 1
                            End If

                        End If
                        ' B gets index 1 when A was added and 0 when it was not.
                        If xValuesB IsNot Nothing Then
                            indexMarkers = indexMarkers + 1
                            Dim serieB As New CustomChart.CustomChart.struct_serie

                            ' nSer 1 selects Yellow from ColorsPhases.
                            nSer = 1
                            With serieB
                                .color = ColorsPhases(nSer)
                                .name = "B"
                                .index = indexMarkers
                                ' B's element count is independent of A's. Each phase counts only
                                ' its own executed readings.
                                .numberofelements = xValuesB.Length
                                .selected = False
                                .selectedcolor = Color.Yellow
                                .selectedpointidx = 0
                                .selectedsize = 3

                                .size = 1
                                .xvalues = xValuesB.Clone
                                .yvalues = yValuesB.Clone

                                .visible = True
                                .kneepoint.visible = False
                                .custommarkers = True              'if true the property markers is used to draw marker else standard properties
                                .hideline = True

                                Dim val As CustomChart.CustomChart.struct_markers()
                                val = markersB.Clone

                                .markers = CType(val, Object)

                            End With 'SERIEB

                            .AddSerie(serieB)

                            ' The X maximum only grows across phases. For example, if A left it at
                            ' 13 and B's largest tap is 15, it becomes 16, and a C maximum of 10
                            ' leaves 16 in place.
                            If chartArea.XAxis.maxvalue < GetMaxArrayValue(xValuesB) + 1 Then
                                chartArea.XAxis.maxvalue = GetMaxArrayValue(xValuesB) + 1
                            End If
                        End If

                        ' C gets index 2 when A and B were both added, and lower when either was
                        ' missing.
                        If xValuesC IsNot Nothing Then
                            indexMarkers = indexMarkers + 1
                            Dim serieC As New CustomChart.CustomChart.struct_serie

                            ' nSer 2 selects Blue from ColorsPhases.
                            nSer = 2
                            With serieC
                                .color = ColorsPhases(nSer)
                                .name = "C"
                                .index = indexMarkers
                                .numberofelements = xValuesC.Length
                                .selected = False
                                .selectedcolor = Color.Yellow
                                .selectedpointidx = 0
                                .selectedsize = 3

                                .size = 1
                                .xvalues = xValuesC.Clone
                                .yvalues = yValuesC.Clone

                                .visible = True
                                .kneepoint.visible = False
                                .custommarkers = True              'if true the property markers is used to draw marker else standard properties
                                .hideline = True

                                Dim val As CustomChart.CustomChart.struct_markers()
                                val = markersC.Clone

                                .markers = CType(val, Object)

                            End With 'SERIEC

                            .AddSerie(serieC)

                            ' This is the last chance for the X range to widen before the tick
                            ' count is derived from it.
                            If chartArea.XAxis.maxvalue < GetMaxArrayValue(xValuesC) + 1 Then
                                chartArea.XAxis.maxvalue = GetMaxArrayValue(xValuesC) + 1
                            End If
                        End If

                        ' Example: maxvalue 16 gives 16 ticks.
                        chartArea.XAxis.numticks = CType(chartArea.XAxis.maxvalue, Integer)

                        ' As in the single-phase branch, the edited local area goes back to the
                        ' chart only after all series are added, carrying the X range, tick count,
                        ' unit and title in one assignment.
                        .ChartArea = chartArea

                End Select

            End If

            ' Runs on every call, forced or not, over the whole control from (0, 0) to Width by
            ' Height. ForceRedraw is passed straight through.
            Dim redrawGraphics As System.Drawing.Graphics = chart.CreateGraphics
            ' The chart's Redraw method is called directly with a PaintEventArgs built here. The
            ' clip rectangle covers the whole control, and the Graphics comes from CreateGraphics
            ' rather than from a paint event.
            .Redraw(New System.Windows.Forms.PaintEventArgs(redrawGraphics, New System.Drawing.Rectangle(0, 0, chart.Width, chart.Height)), ForceRedraw)
            ' A Graphics obtained from CreateGraphics belongs to the caller, so it is disposed
            ' here once Redraw has returned.
            redrawGraphics.Dispose()
        End With

' Three paths arrive here: the early exit for a Nothing array, the normal end of the routine, and
' the Case Else branch of GestErr.
GestExit:
        On Error GoTo 0
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
' Any runtime error in the routine lands here, including a Measures index beyond the array or a
' failure inside the chart's own methods.
GestErr:
        ' The shared nGestError is overwritten by each handler that runs, so it holds only the
        ' latest decision.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                ' Resume Next continues at the statement after the one that failed. A single
                ' failed point step is skipped while the rest of the loop carries on.
                Resume Next
            Case Else
                GoTo GestExit
        End Select
    End Sub

End Module
End Namespace
