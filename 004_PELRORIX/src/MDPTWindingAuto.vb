Option Compare Text
Option Strict Off
Option Explicit On

Imports CustomChart.CustomChart
Imports STSPrint
Imports STSPrint.structures

''' <summary>
''' PrepareChartWinding gives the chart its styling. RedrawGraphWinding fills one series per phase
''' from records that passed, with marker shapes chosen by test direction.
''' </summary>
Public Module MDPTWindingAuto
#Region "Public Methods"
    ''' <summary>
    ''' Sets the fixed look of the winding chart: colours, grids, axes, number formats, marker
    ''' defaults and legend. The X range and Y title set here are later replaced by a forced
    ''' RedrawGraphWinding.
    ''' </summary>
    Public Sub PrepareChartWinding(ByRef chart As CustomChart.CustomChart)
        ' Pushes this routine's name onto gcNomProc. Every exit, including the error path, must
        ' reach EsciFunction so the entry is removed.
        gcNomProc.Add("MDPTWindingAuto:PrepareChartWinding")
        On Error GoTo Errore

        ' Every setting is gathered in this local variable and applied with a single assignment at
        ' the end. Any member not set here keeps its default.
        Dim Chart_Struct As struct_chart
        ' White is also copied into the X axis title, Y axis title and graph title backgrounds
        ' further down, so those three follow this value. Change it here, before those copies, or
        ' they keep the old colour.
        Chart_Struct.BackColor = Color.White
        Chart_Struct.Borders.color = Color.DarkGray
        Chart_Struct.Borders.size = 2
        Chart_Struct.Borders.style = BordStyle.LINE
        Chart_Struct.Borders.visible = True
        ' The selection margins are 4 on all four sides. SelectionMode is switched off just before
        ' the block is applied, so these values are stored with the rest of the settings even
        ' though selection is not enabled when the chart is prepared.
        Chart_Struct.SelectionMargins.bottom = 4
        Chart_Struct.SelectionMargins.left = 4
        Chart_Struct.SelectionMargins.top = 4
        Chart_Struct.SelectionMargins.right = 4

        'ChartArea
        Chart_Struct.ChartArea.BackColor = Color.AntiqueWhite

        ' The chart area border is set visible but in AntiqueWhite, the same colour as the chart
        ' area fill set just above, so it does not stand out against the plot background. If the
        ' fill colour changes, the border colour must change with it, or the border shows as a
        ' separate frame.
        Chart_Struct.ChartArea.Borders.color = Color.AntiqueWhite
        Chart_Struct.ChartArea.Borders.size = 1
        Chart_Struct.ChartArea.Borders.style = BordStyle.LINE
        Chart_Struct.ChartArea.Borders.visible = True

        ' All four cursors are kept hidden. The left and top cursors still get a RoyalBlue colour,
        ' size 2 and position 0. The left cursor colour is reused below as the border of a
        ' selected marker, so it has an effect even while that cursor is not shown.
        Chart_Struct.ChartArea.BottomCursor.visible = False
        Chart_Struct.ChartArea.HorizontalGrid.color = Color.LightGray
        Chart_Struct.ChartArea.HorizontalGrid.size = 1
        Chart_Struct.ChartArea.HorizontalGrid.style = System.Drawing.Drawing2D.DashStyle.Dash
        Chart_Struct.ChartArea.HorizontalGrid.visible = True
        Chart_Struct.ChartArea.LeftCursor.color = Color.RoyalBlue
        Chart_Struct.ChartArea.LeftCursor.position = 0
        Chart_Struct.ChartArea.LeftCursor.size = 2
        Chart_Struct.ChartArea.LeftCursor.visible = False
        ' Chart area margins are 40 at the bottom, 80 on the left, 50 on the right and 10 at the
        ' top. The left one is the widest and sits beside the Y axis, whose numbers can carry up
        ' to three decimals and whose title is visible.
        Chart_Struct.ChartArea.Margins.bottom = 40
        Chart_Struct.ChartArea.Margins.left = 80
        Chart_Struct.ChartArea.Margins.right = 50
        Chart_Struct.ChartArea.Margins.top = 10
        Chart_Struct.ChartArea.Markers.useseriecolor = True
        Chart_Struct.ChartArea.Markers.color = Color.LightSkyBlue
        Chart_Struct.ChartArea.Markers.bordercolor = Color.Blue
        Chart_Struct.ChartArea.Markers.bordersize = 1
        ' This shape is what every point inherits when its TestDir matches none of the shape cases
        ' in RedrawGraphWinding.
        Chart_Struct.ChartArea.Markers.shape = enum_markershape.TRIANGLE
        ' Size 5 applies to every plotted point, because each point marker is cloned from these
        ' defaults. Each cloned point also sets visible to True by itself, so switching the
        ' template's visible off here would not hide the points.
        Chart_Struct.ChartArea.Markers.size = 5
        Chart_Struct.ChartArea.Markers.visible = True
        Chart_Struct.ChartArea.Markers.useseriecolor = True
        ' Reads LeftCursor.color, so this must stay after that colour is set.
        Chart_Struct.ChartArea.Markers.selectedbordercolor = Chart_Struct.ChartArea.LeftCursor.color
        ' A selected marker turns orange with a RoyalBlue border, and selectedshowvalue is
        ' switched on for it. The number formats and units set just below belong to the same
        ' marker settings.
        Chart_Struct.ChartArea.Markers.selectedcolor = Color.Orange
        Chart_Struct.ChartArea.Markers.selectedshowvalue = True

        ' Taps show as whole numbers. The "##0.###" Y format shows at most three decimals, so
        ' 0.12345 shows as 0.123 and 12.5 shows as 12.5.
        Chart_Struct.ChartArea.Markers.xvalueformat = "##0"
        Chart_Struct.ChartArea.Markers.yvalueformat = "##0.###"
        ' The X unit is empty here, and a forced RedrawGraphWinding sets it empty again, so tap
        ' values carry no unit in either state of the chart.
        Chart_Struct.ChartArea.Markers.xvalueum = ""
        ' Matches the measured-resistance view. RedrawGraphWinding switches the unit to Ω, % or
        ' A/s depending on the chosen Y quantity.
        Chart_Struct.ChartArea.Markers.yvalueum = "Ω"
        Chart_Struct.ChartArea.RightCursor.visible = False
        Chart_Struct.ChartArea.TopCursor.color = Color.RoyalBlue
        Chart_Struct.ChartArea.TopCursor.position = 0
        Chart_Struct.ChartArea.TopCursor.size = 2
        Chart_Struct.ChartArea.TopCursor.visible = False
        ' The vertical grid repeats the horizontal grid exactly: light grey, size 1, dashed and
        ' visible. Keep the two blocks in step if the grid look is changed.
        Chart_Struct.ChartArea.VerticalGrid.color = Color.LightGray
        Chart_Struct.ChartArea.VerticalGrid.size = 1
        Chart_Struct.ChartArea.VerticalGrid.style = System.Drawing.Drawing2D.DashStyle.Dash
        Chart_Struct.ChartArea.VerticalGrid.visible = True
        ' Fixes the X range to 0..21 until a forced RedrawGraphWinding resets it to start at 2 and
        ' widens it to the taps found.
        Chart_Struct.ChartArea.XAxis.automatic = False
        ' The X axis and the Y axis below share the same axis colour and size 2, major ticks of
        ' length 5 and size 2, and grey minor ticks of length 3 and size 1. RedrawGraphWinding
        ' changes none of these, so they hold for as long as these settings stay applied.
        Chart_Struct.ChartArea.XAxis.color = Color.DarkGray
        Chart_Struct.ChartArea.XAxis.logarithmic = False
        Chart_Struct.ChartArea.XAxis.majorticks.color = Color.DarkGray
        Chart_Struct.ChartArea.XAxis.majorticks.lenght = 5
        Chart_Struct.ChartArea.XAxis.majorticks.size = 2
        Chart_Struct.ChartArea.XAxis.majorticks.visible = True
        Chart_Struct.ChartArea.XAxis.maxvalue = 21
        Chart_Struct.ChartArea.XAxis.minorticks.color = Color.Gray
        Chart_Struct.ChartArea.XAxis.minorticks.lenght = 3
        Chart_Struct.ChartArea.XAxis.minorticks.size = 1
        Chart_Struct.ChartArea.XAxis.minorticks.visible = True
        Chart_Struct.ChartArea.XAxis.minvalue = 0
        Chart_Struct.ChartArea.XAxis.numbers.color = Color.Black
        ' The "##0" format prints whole numbers and rounds anything else. A tap of 7 prints as 7,
        ' 0 prints as 0 because the last placeholder is a zero, and 12.6 prints as 13.
        Chart_Struct.ChartArea.XAxis.numbers.format = "##0"
        Chart_Struct.ChartArea.XAxis.numbers.visible = True
        ' With the range 0 to 21, the X axis starts with 10 ticks. When a forced redraw reaches
        ' its single-phase or three-phase branch, the tick count is set equal to the new maximum,
        ' and this count is replaced.
        Chart_Struct.ChartArea.XAxis.numticks = 10
        Chart_Struct.ChartArea.XAxis.size = 2
        ' Copies BackColor, so the chart's BackColor must already be set above.
        Chart_Struct.ChartArea.XAxis.title.backcolor = Chart_Struct.BackColor
        ' Each axis title gets its own Tahoma 8 regular Font, and a new instance is created on
        ' every call of this routine.
        Chart_Struct.ChartArea.XAxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        Chart_Struct.ChartArea.XAxis.title.forecolor = Color.Black
        ' Message 129 is the X axis title. RedrawGraphWinding does not change it.
        Chart_Struct.ChartArea.XAxis.title.text = MDMessages.Messages(129)
        Chart_Struct.ChartArea.XAxis.title.visible = True
        ' Unlike the X axis, the Y axis is automatic. Its minvalue of 0, maxvalue of 100 and 5
        ' ticks are still filled in. RedrawGraphWinding changes only the Y title and the marker Y
        ' unit, never the Y range or the tick settings.
        Chart_Struct.ChartArea.Yaxis.automatic = True
        Chart_Struct.ChartArea.Yaxis.color = Color.DarkGray
        Chart_Struct.ChartArea.Yaxis.logarithmic = False
        Chart_Struct.ChartArea.Yaxis.majorticks.color = Color.DarkGray
        Chart_Struct.ChartArea.Yaxis.majorticks.lenght = 5
        Chart_Struct.ChartArea.Yaxis.majorticks.size = 2
        Chart_Struct.ChartArea.Yaxis.majorticks.visible = True
        Chart_Struct.ChartArea.Yaxis.maxvalue = 100
        Chart_Struct.ChartArea.Yaxis.minorticks.color = Color.Gray
        Chart_Struct.ChartArea.Yaxis.minorticks.lenght = 3
        Chart_Struct.ChartArea.Yaxis.minorticks.size = 1
        Chart_Struct.ChartArea.Yaxis.minorticks.visible = True
        Chart_Struct.ChartArea.Yaxis.minvalue = 0
        Chart_Struct.ChartArea.Yaxis.numbers.color = Color.Black
        ' The Y axis numbers use the same "##0.###" format as the marker Y values, so axis labels
        ' and point values round alike. A value of 2.0 prints as 2 with no trailing decimal point,
        ' and 0.0004 prints as 0.
        Chart_Struct.ChartArea.Yaxis.numbers.format = "##0.###"
        Chart_Struct.ChartArea.Yaxis.numbers.visible = True
        Chart_Struct.ChartArea.Yaxis.numticks = 5
        Chart_Struct.ChartArea.Yaxis.size = 2
        ' Copies BackColor, so the chart's BackColor must already be set above.
        Chart_Struct.ChartArea.Yaxis.title.backcolor = Chart_Struct.BackColor
        Chart_Struct.ChartArea.Yaxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
        Chart_Struct.ChartArea.Yaxis.title.forecolor = Color.Black
        ' Message 315 is also the title RedrawGraphWinding uses for RMEAS_, so the initial chart
        ' matches the measured-resistance view.
        Chart_Struct.ChartArea.Yaxis.title.text = MDMessages.Messages(315)
        Chart_Struct.ChartArea.Yaxis.title.visible = True

        'GraphTitle
        Chart_Struct.GraphTitle.backcolor = Chart_Struct.BackColor
        ' The graph title is one point larger than the axis titles and coloured RoyalBlue. With
        ' visible set to False below, none of it is drawn, although the text from message 292 is
        ' still loaded here.
        Chart_Struct.GraphTitle.font = New Font("Tahoma", 9, FontStyle.Regular)
        Chart_Struct.GraphTitle.forecolor = Color.RoyalBlue
        Chart_Struct.GraphTitle.text = MDMessages.Messages(292)
        ' The title text is prepared but not shown.
        Chart_Struct.GraphTitle.visible = False

        'Legend
        Chart_Struct.Legend.visible = True
        ' The legend is white with a solid black border of size 1 and a Tahoma 10 font, the
        ' largest font on the chart. The series that RedrawGraphWinding adds later carry the names
        ' A, B and C.
        Chart_Struct.Legend.backcolor = Color.White
        Chart_Struct.Legend.border.visible = True
        Chart_Struct.Legend.border.color = Color.Black
        Chart_Struct.Legend.border.size = 1
        Chart_Struct.Legend.border.style = BordStyle.LINE
        Chart_Struct.Legend.font = New Font("Tahoma", 10, FontStyle.Regular)
        ' The legend sits on the left. Its width of 40 shares the space with the left margin of 80
        ' set for the chart area.
        Chart_Struct.Legend.position = enum_legendposition.LEFT
        Chart_Struct.Legend.size = 40

        'Merge and initial Redraw
        Chart_Struct.SelectionMode = False
        ' The whole settings block reaches the chart only here, so every field above must already
        ' be set.
        chart.ChartSettings = Chart_Struct

        'Uscita
        GoTo EsciFunction
' Errore is reached only through the On Error jump. The normal path skips it with the GoTo just
' above.
Errore:
        ' GestError decides how to continue. A result of 1 runs the failing statement again with
        ' Resume, 2 skips it with Resume Next, and anything else leaves through EsciFunction.
        nGestError = GestError(False)
        ' nGestError is not declared in this routine, so the value read here is a variable that
        ' both handlers in this module write.
        Select Case nGestError
            Case 1
                ' If the retried statement fails again, control comes back here, so the retry
                ' repeats for as long as GestError keeps returning 1.
                Resume
            Case 2
                ' Skipping a failed statement leaves that one field at whatever Chart_Struct
                ' already held. The rest of the block is still applied at the end.
                Resume Next
            Case Else
                ' Leaving here skips the ChartSettings assignment if it has not run yet, so the
                ' chart keeps the settings it had before this call.
                GoTo EsciFunction
        End Select
' Normal completion and the error path both arrive here, so this is the only place where the entry
' pushed at the top is removed.
EsciFunction:
        ' Removes the entry at position gcNomProc.Count, which is the one pushed on entry as long
        ' as every routine pops what it pushes.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Maps a phase and a test direction to a slot in a record's Measures array. Each phase owns
    ''' two adjacent slots: the even one for any direction other than DOWN_, NONE_ included, and the
    ''' odd one for DOWN_. Three-phase records use A 0/1, B 2/3 and C 4/5. Single-phase records map
    ''' A, B and C all to 0/1. Any other phase count, or an unlisted phase on a three-phase unit,
    ''' returns 0, so the caller reads slot 0 without any error. Callers need Measures to hold at
    ''' least 2 slots for ONE_ and 6 for THREE_, otherwise indexing raises an error that is handed
    ''' to GestError.
    ''' </summary>
    Private Function GetCurrentMeasureIndex(ByVal PTPhases As structures.PT_PHASES, ByVal Phase As structures.PT_PHASE_, ByVal Direction As structures.PTWINDING_DIRECTION_) As Integer
        ' Initialising to Nothing gives 0 for an Integer, and that 0 is what is returned when no
        ' Case below matches.
        Dim ret As Integer = Nothing

        ' The outer case follows the record's phase count and the inner case follows the phase.
        ' Direction only chooses between the two slots of the pair once a pair has been found.
        Select Case PTPhases
            ' For a single-phase record every phase shares the pair 0/1. Phase C with DOWN_ gives
            ' 1 and phase B with ASCEND_ gives 0, exactly what phase A would give.
            Case structures.PT_PHASES.ONE_
                Select Case Phase
                    ' A phase outside A, B and C matches no case here, and ret keeps its starting
                    ' 0.
                    Case structures.PT_PHASE_.PHASE_A, structures.PT_PHASE_.PHASE_B, structures.PT_PHASE_.PHASE_C
                        ' IIf returns Object, and Option Strict Off converts it back to Integer on
                        ' assignment. Both branches are constants, so IIf evaluating both of them
                        ' has no side effect.
                        ret = IIf(Direction = structures.PTWINDING_DIRECTION_.DOWN_, 1, 0)
                End Select
            ' In the three-phase case the even slot is twice the phase's position (A 0, B 1, C 2),
            ' and DOWN_ adds one. For example, phase C with UP_ returns 4, and phase C with DOWN_
            ' returns 5.
            Case structures.PT_PHASES.THREE_
                Select Case Phase
                    Case structures.PT_PHASE_.PHASE_A
                        ret = IIf(Direction = structures.PTWINDING_DIRECTION_.DOWN_, 1, 0)
                    Case structures.PT_PHASE_.PHASE_B
                        ret = IIf(Direction = structures.PTWINDING_DIRECTION_.DOWN_, 3, 2)
                    Case structures.PT_PHASE_.PHASE_C
                        ret = IIf(Direction = structures.PTWINDING_DIRECTION_.DOWN_, 5, 4)
                End Select
        End Select

        ' Assigning to the function name sets the return value. When no case matched, that value
        ' is the 0 from the declaration.
        GetCurrentMeasureIndex = ret
    End Function
#End Region

#Region "Public Methods - Graph"

    ''' <summary>
    ''' Rebuilds the winding chart on a forced redraw, then repaints. CurrentPTWindingAuto supplies
    ''' the phase count, the winding side to match and the Y quantity. PTWindingAuto holds every
    ''' record that may contribute points. Only measurements whose execution is GOOD become points,
    ''' with the tap as X and the chosen quantity as Y.
    ''' </summary>
    Public Sub RedrawGraphWinding(ByRef chart As CustomChart.CustomChart, ByVal CurrentPTWindingAuto As STSPrint.structures.struct_PT_WINDINGAUTO, ByVal PTWindingAuto() As STSPrint.structures.struct_PT_WINDINGAUTO, Optional ByVal ForceRedraw As Boolean = False)
        ' Pushes this routine's name onto gcNomProc. Every exit must pass through EsciFunction so
        ' the matching Remove runs.
        gcNomProc.Add("MDPTWindingAuto:RedrawGraphWinding")
        ' As in PrepareChartWinding, the handler is armed after the push. Errors from here on go
        ' to Errore, and its exits end at EsciFunction, which removes this entry.
        On Error GoTo Errore
        ' With no records at all, the routine leaves before the repaint. The exit still removes
        ' the entry pushed above.
        If IsNothing(PTWindingAuto) Then GoTo EsciFunction
        ' nSerie only picks a colour out of PhasesColors: 0 for A, 1 for B, 2 for C. The series
        ' index given to the chart is counted separately in SerNum, inside each phase-count
        ' branch.
        Dim nSerie As Integer
        ' nidx is the position in PTWindingAuto while the records are scanned.
        Dim nidx As Integer

        ' Phases A, B and C take entries 0, 1 and 2 through nSerie, so a phase keeps its colour
        ' whatever series index it gets.
        Dim PhasesColors() As Color = {Color.Red, Color.Yellow, Color.Blue, Color.Brown, Color.Violet, Color.Green}
        ' Inside this block a leading dot refers to chart. The repaint at the end also names chart
        ' directly, which is the same object.
        With chart
            ' Without ForceRedraw, series and axis settings are left as they are and only the
            ' repaint at the end runs. New measurements therefore appear only after a forced
            ' redraw.
            If ForceRedraw Then
                'Rimuovo tutte le serie
                .RemoveAllSeries()

                'Prendo chartarea
                Dim chartAreaStruct As struct_chartArea = .ChartArea

                'Asse X
                chartAreaStruct.XAxis.minvalue = 0
                ' Two is the smallest X extent, and the series below can only widen it. This
                ' replaces the fixed maximum of 21 set by PrepareChartWinding.
                chartAreaStruct.XAxis.maxvalue = 2
                ' Tap positions carry no unit.
                chartAreaStruct.Markers.xvalueum = ""

                'Asse Y
                Select Case CurrentPTWindingAuto.GraphYAxis
                    ' The marker unit and the Y axis title follow the chosen Y quantity. A value
                    ' outside these four keeps whatever unit and title the chart area already had.
                    Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                        ' Resistance in ohms with the title from message 315, the same unit and
                        ' title that PrepareChartWinding starts with.
                        chartAreaStruct.Markers.yvalueum = "Ω"
                        chartAreaStruct.Yaxis.title.text = MDMessages.Messages(315)
                    ' RCOMP_ keeps the Ω unit of RMEAS_, so only the Y title, message 317 instead
                    ' of 315, tells the two views apart.
                    Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                        chartAreaStruct.Markers.yvalueum = "Ω"
                        chartAreaStruct.Yaxis.title.text = MDMessages.Messages(317)
                    ' Ripple is shown as a percentage, with the title from message 318.
                    Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                        chartAreaStruct.Markers.yvalueum = "%"
                        chartAreaStruct.Yaxis.title.text = MDMessages.Messages(318)
                    ' Slope is shown in A/s, with the title from message 319.
                    Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                        chartAreaStruct.Markers.yvalueum = "A/s"
                        chartAreaStruct.Yaxis.title.text = MDMessages.Messages(319)
                End Select

                ' The current record's phase count picks the branch. For any value other than ONE_
                ' or THREE_, no series are built and ChartArea is not written back, but the
                ' repaint below still runs.
                Select Case CurrentPTWindingAuto.ptConfiguration.PTPhase
                    ' A single-phase view builds at most one series, phase A. GraphB and GraphC
                    ' are not read in this branch, so those flags have no effect while the current
                    ' record is single-phase.
                    Case structures.PT_PHASES.ONE_
                        ' The three buffers start as Nothing. PhaseA stays Nothing when no record
                        ' adds a point, and that decides later whether a series is created at all.
                        Dim PhaseA() As Double = Nothing
                        Dim RmeasA() As Double = Nothing
                        Dim MarkersA() As struct_markers = Nothing

                        If Not IsNothing(PTWindingAuto) Then
                            ' Records are visited in array order, and points are appended in that
                            ' order, so the series lists its points by record position, not sorted
                            ' by tap. A record can add zero, one or two points.
                            For nidx = 0 To PTWindingAuto.Length - 1
                                'A
                                If PTWindingAuto(nidx).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(nidx).GraphA Then
                                    ' The slot comes from this record's own
                                    ' ptConfiguration.PTPhase, not from the current record's, so a
                                    ' record with a different phase count is read with its own
                                    ' slot layout. NONE_ selects the even slot, which holds any
                                    ' direction other than DOWN_.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ' The three arrays grow together, so element i of each one
                                        ' describes the same point. The series built below rely on
                                        ' the three lengths being equal.
                                        ReDim Preserve PhaseA(UboundArray(PhaseA, 0) + 1)
                                        ' Each ReDim Preserve makes the array one element longer
                                        ' and keeps the old elements. The new point is written at
                                        ' Length - 1, so on the first pass it lands at index 0
                                        ' only if UboundArray gives -1 for an array that is still
                                        ' Nothing.
                                        ReDim Preserve RmeasA(UboundArray(RmeasA, 0) + 1)
                                        ReDim Preserve MarkersA(UboundArray(MarkersA, 0) + 1)
                                        ' The X value is the record's Tap, and both of the
                                        ' record's possible points share it.
                                        PhaseA(PhaseA.Length - 1) = PTWindingAuto(nidx).Tap
                                        ' For a GraphYAxis value outside these four, the new
                                        ' element keeps the Double default of 0 and the point is
                                        ' still plotted at 0.
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                ' The Y value comes from the same NONE_ slot whose
                                                ' execution was checked above, so a point that
                                                ' passed never takes its value from the DOWN_ slot.
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Slope
                                        End Select
                                        ' Each point starts from a copy of the chart area's
                                        ' default markers, so its size and colours follow the
                                        ' settings from PrepareChartWinding. Only visibility and
                                        ' shape are then changed for the point.
                                        MarkersA(MarkersA.Length - 1) = chartAreaStruct.Markers.Clone
                                        MarkersA(MarkersA.Length - 1).visible = True
                                        ' A TestDir outside these cases, for example NONE_ or
                                        ' DOWN_, keeps the shape copied from the chart area
                                        ' defaults. PrepareChartWinding sets that default shape to
                                        ' TRIANGLE.
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).TestDir
                                            ' ASCEND_ and DESCEND_ are set to TRIANGLE explicitly,
                                            ' so they stay triangles even if the default shape
                                            ' changes. With the TRIANGLE default from
                                            ' PrepareChartWinding, every direction other than
                                            ' SERVICE_ (X) and UP_ (SQUARE) draws as a triangle.
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                    ' This is the DOWN_ slot for the same tap. When both slots
                                    ' passed, the tap appears twice, and each point takes its
                                    ' marker from its own slot's TestDir.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ' The DOWN_ point is appended after the NONE_ point of the
                                        ' same record. For example, a record at tap 5 whose slots
                                        ' 0 and 1 both passed adds two points at X 5, with the
                                        ' even slot's point first.
                                        ReDim Preserve PhaseA(UboundArray(PhaseA, 0) + 1)
                                        ReDim Preserve RmeasA(UboundArray(RmeasA, 0) + 1)
                                        ReDim Preserve MarkersA(UboundArray(MarkersA, 0) + 1)
                                        ' This is the same Tap as the NONE_ point, so both points
                                        ' of a record sit at one X position.
                                        PhaseA(PhaseA.Length - 1) = PTWindingAuto(nidx).Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                ' Y is read from the DOWN_ slot just checked, using
                                                ' the same choice of quantity as the NONE_ point.
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Slope
                                        End Select
                                        MarkersA(MarkersA.Length - 1) = .ChartArea.Markers.Clone
                                        MarkersA(MarkersA.Length - 1).visible = True
                                        ' The shape follows the TestDir stored in the DOWN_ slot,
                                        ' not the slot itself. A DOWN_ slot whose TestDir is UP_
                                        ' draws as a square, and one whose TestDir is DOWN_ keeps
                                        ' the default triangle.
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                End If
                            Next
                        End If

                        ' Starts at -1 so the first series added gets index 0.
                        Dim SerNum As Integer = -1

                        ' A phase with no passed measurement gets no series at all.
                        If Not IsNothing(PhaseA) Then
                            ' In this branch the only series that can be added gets index 0.
                            SerNum = SerNum + 1
                            ' A fresh struct_serie is made for each series, so any field not
                            ' assigned here keeps its default.
                            Dim serie As New CustomChart.CustomChart.struct_serie
                            ' Entry 0 of PhasesColors gives phase A red.
                            nSerie = 0
                            serie.color = PhasesColors(nSerie)
                            ' The series is named "A" even on a single-phase unit, the same name
                            ' the three-phase view uses for phase A.
                            serie.name = "A"
                            serie.index = SerNum
                            ' Must equal the lengths of xvalues, yvalues and markers, which grow
                            ' in step above.
                            serie.numberofelements = PhaseA.Length
                            ' Selection starts off, with point 0 as the selected index. The
                            ' selection fields hold Yellow and size 3, while the series size is 1.
                            serie.selected = False
                            serie.selectedcolor = Color.Yellow
                            serie.selectedpointidx = 0
                            serie.selectedsize = 3
                            serie.size = 1
                            ' Clone gives the series its own arrays, apart from the local buffers.
                            serie.xvalues = DirectCast(PhaseA.Clone, Double())
                            ' Despite its name, RmeasA holds whichever quantity GraphYAxis chose,
                            ' so yvalues can be Rcomp, Ripple or Slope values as well as Rmeas.
                            serie.yvalues = DirectCast(RmeasA.Clone, Double())
                            serie.visible = True
                            ' The knee point is switched off for this series.
                            serie.kneepoint.visible = False
                            serie.custommarkers = True
                            serie.hideline = True
                            ' Holds one marker per point, in the same order as xvalues and
                            ' yvalues.
                            serie.markers = DirectCast(MarkersA.Clone, struct_markers())
                            ' RemoveAllSeries ran at the start of the forced redraw, so this is
                            ' the first series the chart holds after it.
                            .AddSerie(serie)
                            ' Widens the X axis to one past the highest tap among the points, and
                            ' never below the 2 set above. For example, a highest tap of 17 gives a
                            ' maxvalue of 18.
                            If chartAreaStruct.XAxis.maxvalue < GetMaxArrayValue(PhaseA) + 1 Then chartAreaStruct.XAxis.maxvalue = GetMaxArrayValue(PhaseA) + 1
                        End If

                        ' The tick count is set equal to the axis maximum, so a maxvalue of 18
                        ' gives 18 ticks. This line must come after the series, because that is
                        ' where maxvalue is widened.
                        chartAreaStruct.XAxis.numticks = chartAreaStruct.XAxis.maxvalue
                        ' The axis, unit and title changes reach the chart only with this
                        ' assignment, which comes after all series are added.
                        .ChartArea = chartAreaStruct

                    ' The three-phase view builds up to three series. Each record is tested
                    ' against the current winding side once per phase, and GraphA, GraphB and
                    ' GraphC decide separately which phases it may feed, so one record can add
                    ' points to any combination of A, B and C.
                    Case structures.PT_PHASES.THREE_
                        ' There are nine buffers: one X, one Y and one marker array per phase.
                        ' Within a phase the three grow together, while different phases can end
                        ' with different lengths.
                        Dim PhaseA() As Double = Nothing
                        Dim PhaseB() As Double = Nothing
                        Dim PhaseC() As Double = Nothing
                        Dim RmeasA() As Double = Nothing
                        Dim RmeasB() As Double = Nothing
                        Dim RmeasC() As Double = Nothing
                        Dim MarkersA() As struct_markers = Nothing
                        Dim MarkersB() As struct_markers = Nothing
                        Dim MarkersC() As struct_markers = Nothing

                        If Not IsNothing(PTWindingAuto) Then
                            ' For each record, phase A is handled first, then B, then C, so the
                            ' points of each series stay in record order.
                            For nidx = 0 To PTWindingAuto.Length - 1
                                'A
                                If PTWindingAuto(nidx).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(nidx).GraphA Then
                                    ' For phase A, both single-phase and three-phase records map
                                    ' to slots 0 and 1, so the A series reads the same slots from
                                    ' either kind of record.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ' The three A buffers grow by one element in step, keeping
                                        ' element i of each for the same point.
                                        ReDim Preserve PhaseA(UboundArray(PhaseA, 0) + 1)
                                        ReDim Preserve RmeasA(UboundArray(RmeasA, 0) + 1)
                                        ReDim Preserve MarkersA(UboundArray(MarkersA, 0) + 1)
                                        ' X is the record's Tap.
                                        PhaseA(PhaseA.Length - 1) = PTWindingAuto(nidx).Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                ' Y follows the quantity picked by the current
                                                ' record's GraphYAxis, not by the record being read.
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Slope
                                        End Select
                                        MarkersA(MarkersA.Length - 1) = .ChartArea.Markers.Clone
                                        MarkersA(MarkersA.Length - 1).visible = True
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                    ' For a record whose own phase count is neither ONE_ nor
                                    ' THREE_, both this DOWN_ lookup and the NONE_ lookup above
                                    ' return slot 0. When slot 0 passed, the same tap and value
                                    ' are therefore added twice.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseA(UboundArray(PhaseA, 0) + 1)
                                        ReDim Preserve RmeasA(UboundArray(RmeasA, 0) + 1)
                                        ReDim Preserve MarkersA(UboundArray(MarkersA, 0) + 1)
                                        PhaseA(PhaseA.Length - 1) = PTWindingAuto(nidx).Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasA(RmeasA.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Slope
                                        End Select
                                        MarkersA(MarkersA.Length - 1) = .ChartArea.Markers.Clone
                                        MarkersA(MarkersA.Length - 1).visible = True
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                End If
                                'B
                                If PTWindingAuto(nidx).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(nidx).GraphB Then
                                    ' A three-phase record is read here at slot 2, but a
                                    ' single-phase record is read at slot 0, the same slot as its
                                    ' phase A point. Its B points therefore repeat its A values
                                    ' and markers.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseB(UboundArray(PhaseB, 0) + 1)
                                        ReDim Preserve RmeasB(UboundArray(RmeasB, 0) + 1)
                                        ReDim Preserve MarkersB(UboundArray(MarkersB, 0) + 1)
                                        ' X is the record's Tap, as for phase A.
                                        PhaseB(PhaseB.Length - 1) = PTWindingAuto(nidx).Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Slope
                                        End Select
                                        MarkersB(MarkersB.Length - 1) = .ChartArea.Markers.Clone
                                        MarkersB(MarkersB.Length - 1).visible = True
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                    ' The DOWN_ slot for phase B is 3 on a three-phase record and
                                    ' 1 on a single-phase one.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseB(UboundArray(PhaseB, 0) + 1)
                                        ReDim Preserve RmeasB(UboundArray(RmeasB, 0) + 1)
                                        ReDim Preserve MarkersB(UboundArray(MarkersB, 0) + 1)
                                        PhaseB(PhaseB.Length - 1) = PTWindingAuto(nidx).Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasB(RmeasB.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Slope
                                        End Select
                                        MarkersB(MarkersB.Length - 1) = .ChartArea.Markers.Clone
                                        MarkersB(MarkersB.Length - 1).visible = True
                                        ' The marker shape follows the TestDir stored in the B
                                        ' slot just checked.
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                End If
                                'C
                                If PTWindingAuto(nidx).WindingSide = CurrentPTWindingAuto.WindingSide And PTWindingAuto(nidx).GraphC Then
                                    ' Phase C reads slot 4 on a three-phase record and slot 0 on a
                                    ' single-phase one.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseC(UboundArray(PhaseC, 0) + 1)
                                        ReDim Preserve RmeasC(UboundArray(RmeasC, 0) + 1)
                                        ReDim Preserve MarkersC(UboundArray(MarkersC, 0) + 1)
                                        PhaseC(PhaseC.Length - 1) = PTWindingAuto(nidx).Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Slope
                                        End Select
                                        MarkersC(MarkersC.Length - 1) = .ChartArea.Markers.Clone
                                        MarkersC(MarkersC.Length - 1).visible = True
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                    ' The DOWN_ slot for C is 5 on a three-phase record. For
                                    ' example, a three-phase record at tap 9 whose slots 4 and 5
                                    ' both passed, with TestDir SERVICE_ in slot 4 and UP_ in slot
                                    ' 5, adds an X marker and then a square, both at X 9.
                                    If PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseC(UboundArray(PhaseC, 0) + 1)
                                        ReDim Preserve RmeasC(UboundArray(RmeasC, 0) + 1)
                                        ReDim Preserve MarkersC(UboundArray(MarkersC, 0) + 1)
                                        ' X is the record's Tap, shared with the NONE_ point for
                                        ' phase C.
                                        PhaseC(PhaseC.Length - 1) = PTWindingAuto(nidx).Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasC(RmeasC.Length - 1) = PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Slope
                                        End Select
                                        MarkersC(MarkersC.Length - 1) = .ChartArea.Markers.Clone
                                        MarkersC(MarkersC.Length - 1).visible = True
                                        Select Case PTWindingAuto(nidx).Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                End If
                            Next
                        Else
                            With CurrentPTWindingAuto

                                If .GraphA Then
                                    If .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseA(UboundArray(PhaseA, 0) + 1)
                                        ReDim Preserve RmeasA(UboundArray(RmeasA, 0) + 1)
                                        ReDim Preserve MarkersA(UboundArray(MarkersA, 0) + 1)
                                        PhaseA(PhaseA.Length - 1) = .Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).Slope
                                        End Select
                                        MarkersA(MarkersA.Length - 1) = chart.ChartArea.Markers.Clone
                                        MarkersA(MarkersA.Length - 1).visible = True
                                        Select Case .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.NONE_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                    If .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseA(UboundArray(PhaseA, 0) + 1)
                                        ReDim Preserve RmeasA(UboundArray(RmeasA, 0) + 1)
                                        ReDim Preserve MarkersA(UboundArray(MarkersA, 0) + 1)
                                        PhaseA(PhaseA.Length - 1) = .Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasA(RmeasA.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).Slope
                                        End Select
                                        MarkersA(MarkersA.Length - 1) = chart.ChartArea.Markers.Clone
                                        MarkersA(MarkersA.Length - 1).visible = True
                                        Select Case .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_A, structures.PTWINDING_DIRECTION_.DOWN_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersA(MarkersA.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                End If
                                If .GraphB Then
                                    If .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseB(UboundArray(PhaseB, 0) + 1)
                                        ReDim Preserve RmeasB(UboundArray(RmeasB, 0) + 1)
                                        ReDim Preserve MarkersB(UboundArray(MarkersB, 0) + 1)
                                        PhaseB(PhaseB.Length - 1) = .Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).Slope
                                        End Select
                                        MarkersB(MarkersB.Length - 1) = chart.ChartArea.Markers.Clone
                                        MarkersB(MarkersB.Length - 1).visible = True
                                        Select Case .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.NONE_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                    If .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseB(UboundArray(PhaseB, 0) + 1)
                                        ReDim Preserve RmeasB(UboundArray(RmeasB, 0) + 1)
                                        ReDim Preserve MarkersB(UboundArray(MarkersB, 0) + 1)
                                        PhaseB(PhaseB.Length - 1) = .Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasB(RmeasB.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).Slope
                                        End Select
                                        MarkersB(MarkersB.Length - 1) = chart.ChartArea.Markers.Clone
                                        MarkersB(MarkersB.Length - 1).visible = True
                                        Select Case .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_B, structures.PTWINDING_DIRECTION_.DOWN_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersB(MarkersB.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                End If
                                If .GraphC Then
                                    If .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseC(UboundArray(PhaseC, 0) + 1)
                                        ReDim Preserve RmeasC(UboundArray(RmeasC, 0) + 1)
                                        ReDim Preserve MarkersC(UboundArray(MarkersC, 0) + 1)
                                        PhaseC(PhaseC.Length - 1) = .Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).Slope
                                        End Select
                                        MarkersC(MarkersC.Length - 1) = chart.ChartArea.Markers.Clone
                                        MarkersC(MarkersC.Length - 1).visible = True
                                        Select Case .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.NONE_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                    If .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Evaluate.execution = structures.EXECUTION_.GOOD Then
                                        ReDim Preserve PhaseC(UboundArray(PhaseC, 0) + 1)
                                        ReDim Preserve RmeasC(UboundArray(RmeasC, 0) + 1)
                                        ReDim Preserve MarkersC(UboundArray(MarkersC, 0) + 1)
                                        PhaseC(PhaseC.Length - 1) = .Tap
                                        Select Case CurrentPTWindingAuto.GraphYAxis
                                            Case structures.enum_WINDGRAPH_YAXIS.RMEAS_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Rmeas
                                            Case structures.enum_WINDGRAPH_YAXIS.RCOMP_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Rcomp
                                            Case structures.enum_WINDGRAPH_YAXIS.RIPPLE_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Ripple
                                            Case structures.enum_WINDGRAPH_YAXIS.SLOPE_
                                                RmeasC(RmeasC.Length - 1) = .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).Slope
                                        End Select
                                        MarkersC(MarkersC.Length - 1) = chart.ChartArea.Markers.Clone
                                        MarkersC(MarkersC.Length - 1).visible = True
                                        Select Case .Measures(GetCurrentMeasureIndex(PTWindingAuto(nidx).ptConfiguration.PTPhase, PT_PHASE_.PHASE_C, structures.PTWINDING_DIRECTION_.DOWN_)).TestDir
                                            Case structures.PTWINDING_DIRECTION_.ASCEND_, structures.PTWINDING_DIRECTION_.DESCEND_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.TRIANGLE
                                            Case structures.PTWINDING_DIRECTION_.SERVICE_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.X
                                            Case structures.PTWINDING_DIRECTION_.UP_
                                                MarkersC(MarkersC.Length - 1).shape = enum_markershape.SQUARE
                                        End Select
                                    End If
                                End If
                            End With
                        End If

                        ' Series indexes count only the phases that have points, while colours
                        ' stay tied to the phase. With A empty and B and C present, B gets index 0
                        ' in yellow and C gets index 1 in blue.
                        Dim SerNum As Integer = -1

                        ' Each phase block runs only when its X buffer holds at least one point. A
                        ' phase with nothing passed adds no series and uses no series index.
                        If Not IsNothing(PhaseA) Then
                            ' SerNum goes from -1 to 0 here when phase A has points.
                            SerNum = SerNum + 1
                            Dim serie As New CustomChart.CustomChart.struct_serie
                            ' Colour entry 0, red, is used for phase A.
                            nSerie = 0
                            serie.color = PhasesColors(nSerie)
                            serie.name = "A"
                            serie.index = SerNum
                            ' numberofelements is the point count. It equals the lengths of the X,
                            ' Y and marker buffers, which grew together.
                            serie.numberofelements = PhaseA.Length
                            serie.selected = False
                            serie.selectedcolor = Color.Yellow
                            serie.selectedpointidx = 0
                            serie.selectedsize = 3
                            serie.size = 1
                            serie.xvalues = DirectCast(PhaseA.Clone, Double())
                            serie.yvalues = DirectCast(RmeasA.Clone, Double())
                            serie.visible = True
                            serie.kneepoint.visible = False
                            serie.custommarkers = True
                            serie.hideline = True
                            serie.markers = DirectCast(MarkersA.Clone, struct_markers())
                            ' Series are added in the order A, B, C, matching their rising SerNum.
                            .AddSerie(serie)
                            ' Widens the X axis to the highest tap in the phase plus one. For
                            ' example, taps 1 to 17 give 18. Each phase can only raise the maximum
                            ' left by the previous phase.
                            If chartAreaStruct.XAxis.maxvalue < GetMaxArrayValue(PhaseA) + 1 Then chartAreaStruct.XAxis.maxvalue = GetMaxArrayValue(PhaseA) + 1
                        End If

                        ' B takes SerNum 1 when A has points, and 0 when A has none.
                        If Not IsNothing(PhaseB) Then
                            SerNum = SerNum + 1
                            Dim serie As New CustomChart.CustomChart.struct_serie
                            ' Colour entry 1 is Yellow, the same colour set as selectedcolor on
                            ' every series.
                            nSerie = 1
                            serie.color = PhasesColors(nSerie)
                            serie.name = "B"
                            serie.index = SerNum
                            ' This is B's own point count, which can differ from A's when the two
                            ' phases passed on different records.
                            serie.numberofelements = PhaseB.Length
                            serie.selected = False
                            serie.selectedcolor = Color.Yellow
                            serie.selectedpointidx = 0
                            serie.selectedsize = 3
                            serie.size = 1
                            serie.xvalues = DirectCast(PhaseB.Clone, Double())
                            ' RmeasB holds whichever quantity GraphYAxis chose, not only measured
                            ' resistance.
                            serie.yvalues = DirectCast(RmeasB.Clone, Double())
                            serie.visible = True
                            serie.kneepoint.visible = False
                            serie.custommarkers = True
                            serie.hideline = True
                            serie.markers = DirectCast(MarkersB.Clone, struct_markers())
                            .AddSerie(serie)
                            ' Phase B can only raise the maximum that phase A left.
                            If chartAreaStruct.XAxis.maxvalue < GetMaxArrayValue(PhaseB) + 1 Then chartAreaStruct.XAxis.maxvalue = GetMaxArrayValue(PhaseB) + 1
                        End If

                        ' C takes SerNum 2 when A and B are both present, 1 when only one of them
                        ' is present, and 0 when C is the only phase with points.
                        If Not IsNothing(PhaseC) Then
                            SerNum = SerNum + 1
                            Dim serie As New CustomChart.CustomChart.struct_serie
                            ' Colour entry 2, blue, is used for phase C.
                            nSerie = 2
                            serie.color = PhasesColors(nSerie)
                            serie.name = "C"
                            serie.index = SerNum
                            serie.numberofelements = PhaseC.Length
                            serie.selected = False
                            serie.selectedcolor = Color.Yellow
                            serie.selectedpointidx = 0
                            serie.selectedsize = 3
                            serie.size = 1
                            serie.xvalues = DirectCast(PhaseC.Clone, Double())
                            serie.yvalues = DirectCast(RmeasC.Clone, Double())
                            serie.visible = True
                            serie.kneepoint.visible = False
                            serie.custommarkers = True
                            serie.hideline = True
                            serie.markers = DirectCast(MarkersC.Clone, struct_markers())
                            ' This is the last series added. The X maximum gets its final value
                            ' from the check after it.
                            .AddSerie(serie)
                            ' Phase C can only raise the maximum left by A and B.
                            If chartAreaStruct.XAxis.maxvalue < GetMaxArrayValue(PhaseC) + 1 Then chartAreaStruct.XAxis.maxvalue = GetMaxArrayValue(PhaseC) + 1
                        End If

                        ' Must come after all three phases, so the tick count uses the final
                        ' maximum.
                        chartAreaStruct.XAxis.numticks = chartAreaStruct.XAxis.maxvalue
                        ' Written back once, after every phase has had its chance to widen the X
                        ' axis.
                        .ChartArea = chartAreaStruct

                End Select

            End If

            ' Repaints on every call, forced or not, over the whole control from (0,0) to its
            ' current Width and Height. ForceRedraw is passed through to Redraw.
            Dim redrawGraphics As Graphics = chart.CreateGraphics()
            .Redraw(New PaintEventArgs(redrawGraphics, New Rectangle(0, 0, chart.Width, chart.Height)), ForceRedraw)
            ' The Graphics created for this repaint is released once Redraw has returned. It is
            ' not kept by this routine.
            redrawGraphics.Dispose()

        End With

EndRedrawFunc:

        'Uscita
        GoTo EsciFunction
Errore:
        ' A result of 1 re-executes the failing statement, 2 continues after it, and any other
        ' value abandons the redraw through EsciFunction.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                ' Retrying re-runs the failing statement. If it keeps failing and GestError keeps
                ' returning 1, control keeps cycling through here.
                Resume
            Case 2
                ' Continuing after a failure inside the forced rebuild carries on with the next
                ' statement, so the chart can end up with only part of the series while the
                ' repaint still runs.
                Resume Next
            Case Else
                ' Leaving here skips whatever part of the rebuild and repaint had not yet run.
                ' Series already passed to AddSerie stay on the chart, and if RemoveAllSeries ran,
                ' the old series are already gone.
                GoTo EsciFunction
        End Select
' The normal exit, the early exit when PTWindingAuto is Nothing and the error exits all arrive
' here, so this single Remove balances the Add at the top.
EsciFunction:
        ' Removes the entry at position gcNomProc.Count, which matches the push on entry only if
        ' every nested routine has removed its own entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

End Module
