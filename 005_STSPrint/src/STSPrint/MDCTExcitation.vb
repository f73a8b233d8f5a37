' Configures a custom chart control for CT excitation data, drawing voltage against current on
' log-log axes, and fills it either with excitation curves or with one series of table test
' points. PrepareChartCTExc builds the whole settings structure (styling, axis ranges, title) and
' assigns it to the control in one step. RedrawGraphCTExc and RedrawGraphTableCTExc then load
' series from the excitation structures and repaint the control through its Redraw method.
' RedrawGraphCTExc reads the control's current series count to decide between rebuilding all
' series and updating the existing ones in place, so it relies on the series having been created
' by an earlier call. Each procedure pushes its name onto gcNomProc on entry and pops it at the
' label fine, and GestError's result decides whether a failing statement is retried, skipped or
' abandoned.
Namespace STSPrint
Public Module MDCTExcitation

    ''' <summary>
    ''' Builds the chart appearance from fixed defaults plus the test limits in MyCTExcConf.
    ''' Double.MinValue is the "not given" marker for both optional maxima: when a caller passes any
    ''' other value it replaces TestImax or TestVmax as the axis top. The control receives the new
    ''' settings only at the end of the method.
    ''' </summary>
    Public Sub PrepareChartCTExc(ByRef MyChart As CustomChart.CustomChart, ByVal MyCTExcConf As structures.struct_CT_EXCITATION, Optional ByVal xMaxValue As Double = Double.MinValue, Optional ByVal yMaxValue As Double = Double.MinValue)

        ' The name pushed here is removed at fine. Both the normal GoTo fine and the error
        ' handler's fall-through reach that label, so the gcNomProc stack stays balanced.
        gcNomProc.Add("MDCTExcitation:PrepareChartCTExc")
        On Error GoTo gesterror

        ' Every setting is written into this local structure first, and the control receives it
        ' once at the assignment to MyChart.ChartSettings. A field left unset here keeps the
        ' structure's default value.
        Dim myexcchart As CustomChart.CustomChart.struct_chart = New CustomChart.CustomChart.struct_chart

        'impostazioni standard grafico
        myexcchart.BackColor = Color.White

        myexcchart.Borders.color = Color.DarkGray
        myexcchart.Borders.size = 2
        myexcchart.Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
        myexcchart.Borders.visible = True

        myexcchart.SelectionMargins.bottom = 4
        myexcchart.SelectionMargins.left = 4
        myexcchart.SelectionMargins.top = 4
        myexcchart.SelectionMargins.right = 4

        myexcchart.ChartArea.BackColor = Color.AntiqueWhite

        myexcchart.ChartArea.Borders.color = Color.Gray
        myexcchart.ChartArea.Borders.size = 1
        myexcchart.ChartArea.Borders.style = CustomChart.CustomChart.BordStyle.SOLID_
        myexcchart.ChartArea.Borders.visible = True

        myexcchart.ChartArea.BottomCursor.visible = False

        myexcchart.ChartArea.HorizontalGrid.color = Color.LightGray
        myexcchart.ChartArea.HorizontalGrid.size = 1
        myexcchart.ChartArea.HorizontalGrid.style = Drawing2D.DashStyle.Dash
        myexcchart.ChartArea.HorizontalGrid.visible = True

        myexcchart.ChartArea.LeftCursor.color = Color.RoyalBlue
        myexcchart.ChartArea.LeftCursor.position = 0
        myexcchart.ChartArea.LeftCursor.size = 2
        myexcchart.ChartArea.LeftCursor.visible = False

        myexcchart.ChartArea.Margins.bottom = 35
        myexcchart.ChartArea.Margins.left = 70
        ' The default right margin is kept in a shared constant because RedrawGraphCTExc widens it
        ' by the legend size when all curves are drawn and sets it back to this value for a single
        ' curve.
        myexcchart.ChartArea.Margins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN
        myexcchart.ChartArea.Margins.top = 40

        myexcchart.ChartArea.Markers.useseriecolor = True
        myexcchart.ChartArea.Markers.color = Color.LightSkyBlue
        myexcchart.ChartArea.Markers.bordercolor = Color.Blue
        myexcchart.ChartArea.Markers.bordersize = 1
        myexcchart.ChartArea.Markers.shape = CustomChart.CustomChart.enum_markershape.CIRCLE_
        myexcchart.ChartArea.Markers.size = 3
        myexcchart.ChartArea.Markers.visible = True
        myexcchart.ChartArea.Markers.useseriecolor = True
        ' Copies the left cursor colour (RoyalBlue), so this line must stay after the cursor
        ' colour is assigned. Moved earlier, it would pick up the structure's default colour
        ' instead.
        myexcchart.ChartArea.Markers.selectedbordercolor = myexcchart.ChartArea.LeftCursor.color
        myexcchart.ChartArea.Markers.selectedcolor = Color.Orange
        myexcchart.ChartArea.Markers.selectedshowvalue = True
        ' Marker values show up to three decimals with the units below. For example, a point at
        ' 0.12345 mA and 57 V reads as 0.123 mA and 57 V.
        myexcchart.ChartArea.Markers.xvalueformat = "##0.###"
        myexcchart.ChartArea.Markers.yvalueformat = "##0.###"
        myexcchart.ChartArea.Markers.xvalueum = "mA"
        myexcchart.ChartArea.Markers.yvalueum = "V"

        myexcchart.ChartArea.RightCursor.visible = False

        myexcchart.ChartArea.TopCursor.color = Color.RoyalBlue
        myexcchart.ChartArea.TopCursor.position = 0
        myexcchart.ChartArea.TopCursor.size = 2
        myexcchart.ChartArea.TopCursor.visible = False

        myexcchart.ChartArea.VerticalGrid.color = Color.LightGray
        myexcchart.ChartArea.VerticalGrid.size = 1
        myexcchart.ChartArea.VerticalGrid.style = Drawing2D.DashStyle.Dash
        myexcchart.ChartArea.VerticalGrid.visible = True

        ' Automatic scaling is off, so the fixed minimum and maximum set below define the range.
        ' Both axes are logarithmic.
        myexcchart.ChartArea.XAxis.automatic = False

        myexcchart.ChartArea.XAxis.color = Color.DarkGray

        myexcchart.ChartArea.XAxis.logarithmic = True

        myexcchart.ChartArea.XAxis.majorticks.color = Color.DarkGray
        myexcchart.ChartArea.XAxis.majorticks.lenght = 5
        myexcchart.ChartArea.XAxis.majorticks.size = 2
        myexcchart.ChartArea.XAxis.majorticks.visible = True

        ' Passing xMaxValue overrides the configured test current. For example, a TestImax of 10
        ' with no argument gives an x range of 0.0001 to 10, five decades.
        If xMaxValue <> Double.MinValue Then
            myexcchart.ChartArea.XAxis.maxvalue = xMaxValue
        Else
            myexcchart.ChartArea.XAxis.maxvalue = MyCTExcConf.TestImax
        End If

        myexcchart.ChartArea.XAxis.minorticks.color = Color.Gray
        myexcchart.ChartArea.XAxis.minorticks.lenght = 3
        myexcchart.ChartArea.XAxis.minorticks.size = 1
        myexcchart.ChartArea.XAxis.minorticks.visible = True

        ' A logarithmic axis needs a minimum above zero. Points with a current at or below this
        ' value fall outside the plotted range.
        myexcchart.ChartArea.XAxis.minvalue = 0.0001  'valore preso con foglio excel (esempio 2 cv (definito nella cartella excitation) 

        myexcchart.ChartArea.XAxis.numbers.color = Color.Black
        myexcchart.ChartArea.XAxis.numbers.format = "##0.###"
        myexcchart.ChartArea.XAxis.numbers.visible = True
        myexcchart.ChartArea.XAxis.numticks = 2

        myexcchart.ChartArea.XAxis.size = 2

        ' Matches the title background to the chart background (White) set at the top, so this
        ' must follow that assignment.
        myexcchart.ChartArea.XAxis.title.backcolor = myexcchart.BackColor
        myexcchart.ChartArea.XAxis.title.font = New Font("Tahoma", 10, FontStyle.Regular)
        myexcchart.ChartArea.XAxis.title.forecolor = Color.Black
        myexcchart.ChartArea.XAxis.title.text = Messages(187)
        myexcchart.ChartArea.XAxis.title.visible = True

        myexcchart.ChartArea.Yaxis.automatic = False

        myexcchart.ChartArea.Yaxis.color = Color.DarkGray

        myexcchart.ChartArea.Yaxis.logarithmic = True

        myexcchart.ChartArea.Yaxis.majorticks.color = Color.DarkGray
        myexcchart.ChartArea.Yaxis.majorticks.lenght = 5
        myexcchart.ChartArea.Yaxis.majorticks.size = 2
        myexcchart.ChartArea.Yaxis.majorticks.visible = True

        ' Same sentinel rule as the x axis: yMaxValue replaces TestVmax only when the caller
        ' actually passed it.
        If yMaxValue <> Double.MinValue Then
            myexcchart.ChartArea.Yaxis.maxvalue = yMaxValue
        Else
            myexcchart.ChartArea.Yaxis.maxvalue = MyCTExcConf.TestVmax
        End If

        myexcchart.ChartArea.Yaxis.minorticks.color = Color.Gray
        myexcchart.ChartArea.Yaxis.minorticks.lenght = 3
        myexcchart.ChartArea.Yaxis.minorticks.size = 1
        myexcchart.ChartArea.Yaxis.minorticks.visible = True

        ' The voltage axis starts at 1, so readings below 1 V lie outside the range.
        myexcchart.ChartArea.Yaxis.minvalue = 1
        'valore preso con foglio excel (esempio 2 cv (definito nella cartella excitation) 

        myexcchart.ChartArea.Yaxis.numbers.color = Color.Black
        myexcchart.ChartArea.Yaxis.numbers.format = "##0.###"
        myexcchart.ChartArea.Yaxis.numbers.visible = True
        myexcchart.ChartArea.Yaxis.numticks = 2

        myexcchart.ChartArea.Yaxis.size = 2

        myexcchart.ChartArea.Yaxis.title.backcolor = myexcchart.BackColor
        myexcchart.ChartArea.Yaxis.title.font = New Font("Tahoma", 9, FontStyle.Regular)
        myexcchart.ChartArea.Yaxis.title.forecolor = Color.Black
        myexcchart.ChartArea.Yaxis.title.text = Messages(188)
        myexcchart.ChartArea.Yaxis.title.visible = True

        ' The legend starts hidden. RedrawGraphCTExc makes it visible and gives it room only when
        ' all taps are drawn.
        myexcchart.Legend.visible = False

        myexcchart.Legend.backcolor = Color.White

        myexcchart.Legend.border.color = Color.Black
        myexcchart.Legend.border.size = 2
        myexcchart.Legend.border.style = CustomChart.CustomChart.BordStyle.SOLID_

        myexcchart.Legend.font = New Font("Tahoma", 10, FontStyle.Regular)

        myexcchart.Legend.position = CustomChart.CustomChart.enum_legendposition.RIGHT_
        myexcchart.Legend.size = 60

        myexcchart.GraphTitle.backcolor = myexcchart.BackColor

        myexcchart.GraphTitle.font = New Font("Tahoma", 12, FontStyle.Regular)
        myexcchart.GraphTitle.forecolor = Color.RoyalBlue

        ' The title has three cases: curve mode with DrawAll uses message 189, curve mode for a
        ' single tap uses message 291, and any other graph mode uses the fixed text "Table test".
        If MyCTExcConf.GraphMode = CommonEnums.CTEXC_CURVE_MODE.CURVE_CHART_ Then
            If MyCTExcConf.DrawAll Then
                myexcchart.GraphTitle.text = Messages(189)
            Else
                myexcchart.GraphTitle.text = Messages(291)
            End If
        Else
            myexcchart.GraphTitle.text = "Table test"
        End If

        myexcchart.GraphTitle.visible = True

        myexcchart.SelectionMode = False

        ' Assigning the structure hands the full configuration to the control in one step.
        MyChart.ChartSettings = myexcchart

        GoTo fine

gesterror:
        ' GestError's result selects the recovery: 1 re-executes the failing statement, 2
        ' continues with the statement after it, and 0 (or any other value) falls through to fine
        ' and leaves the procedure.
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

fine:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

#Region "Curve di calibrazione"
    ''' <summary>
    ''' Shows the excitation curves either for every test in MyCTExc (DrawAll) or only for the
    ''' curves held in MyCTExcConf. Each curve is one entry of YValues, paired with the XValues
    ''' entry at the same index. When the curve count matches the existing series, only their data
    ''' and knee points are replaced; otherwise every series is rebuilt. The final repaint passes
    ''' along whether a rebuild happened.
    ''' </summary>
    Public Sub RedrawGraphCTExc(ByRef MyChart As CustomChart.CustomChart, ByVal MyCTExcConf As structures.struct_CT_EXCITATION, ByVal MyCTExc As structures.struct_CT_EXCITATION(), Optional ByVal forceredraw As Boolean = False)

        gcNomProc.Add("ucCTExcitation:RedrawGraphCTExc")
        On Error GoTo gesterror

        Dim myserie As CustomChart.CustomChart.struct_serie
        ' Five colours, indices 0 to 4, reused cyclically by tap number.
        Dim myexccolor(4) As Color
        Dim idxtest As Integer
        Dim idxvolt As Integer
        Dim NtotPoints As Integer
        Dim bResetSeries As Boolean

        myexccolor(0) = Color.Red
        myexccolor(1) = Color.Blue
        myexccolor(2) = Color.Green
        myexccolor(3) = Color.Brown
        myexccolor(4) = Color.Violet

        With MyChart

            'verfica se il chart è già inizializzato 
            'definito come: chart non inizializzato o non è stato preso il punto in singola curva oppure in doppia curva non sono definite tutte le serie
            bResetSeries = False
            ' A rebuild is needed when the chart has no series yet, or when the number of curves
            ' to show differs from the number of series present. Data can then be copied series by
            ' series only when the two counts match.
            If .ChartSettings.Series Is Nothing Then
                bResetSeries = True
            ElseIf MyCTExcConf.DrawAll Then
                'controllo singolo perche un tap potrebbe avere un punto (o più di uno) in IEXC diverso (esempio tap 18)
                NtotPoints = 0
                If Not MyCTExc Is Nothing Then
                    For idxtest = 0 To MyCTExc.Length - 1
                        NtotPoints += MyCTExc(idxtest).YValues.Count
                    Next
                End If
                If NtotPoints <> MyChart.ChartSettings.Series.Length Then bResetSeries = True
            Else
                If MyCTExcConf.YValues.Count <> MyChart.ChartSettings.Series.Length Then bResetSeries = True
            End If

            ' forceredraw rebuilds the series even when the counts agree, for example to refresh
            ' names, colours or the legend.
            If forceredraw Then bResetSeries = True

            If bResetSeries Then

                ' Clearing first prevents old series from staying beside the new ones, which would
                ' also break the count comparison on the next call.
                .RemoveAllSeries()

                'aggiungo tutte le curve definite
                If MyCTExcConf.DrawAll Then
                    Dim struct_legend As CustomChart.CustomChart.struct_legend
                    ' Legend and margins are read, changed and written back as whole structures,
                    ' so the control's property setters receive the changes.
                    struct_legend = .Legend
                    struct_legend.size = 60
                    struct_legend.visible = True
                    .Legend = struct_legend

                    Dim mymargins As CustomChart.CustomChart.struct_margins
                    mymargins = .ChartAreaMargins
                    ' Widens the right margin to the default plus the legend width, 10 + 60 = 70,
                    ' so the curves do not run under the legend on the right.
                    mymargins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN + .Legend.size
                    .ChartAreaMargins = mymargins

                    If Not MyCTExc Is Nothing Then
                        For idxtest = 0 To MyCTExc.Length - 1

                            If MyCTExc(idxtest).YValues.Count > 0 Then
                                For idxvolt = 0 To MyCTExc(idxtest).YValues.Count - 1
                                    'inserisco la MyCTExcConf.YValues nella serie Values per rappresentare la curva in grafico
                                    myserie = New CustomChart.CustomChart.struct_serie

                                    ' Maps the tap number to a colour by subtracting the palette
                                    ' size until the index fits. For example, tap 18 gives 17,
                                    ' then 12, 7 and 2, which is Green. Every curve of the same
                                    ' tap gets the same colour and the name "tap #" plus the tap
                                    ' number.
                                    Dim colorIndex As Integer = MyCTExc(idxtest).Tap - 1
                                    While colorIndex > (myexccolor.Length - 1)
                                        colorIndex -= myexccolor.Length
                                    End While
                                    myserie.name = "tap #" & MyCTExc(idxtest).Tap
                                    myserie.color = myexccolor(colorIndex)
                                    ' The index is the curve's position within its own test, so it
                                    ' repeats across taps rather than counting all series.
                                    myserie.index = idxvolt
                                    myserie.numberofelements = MyCTExc(idxtest).XValues(idxvolt).Length
                                    myserie.selected = False
                                    myserie.selectedcolor = Color.Yellow
                                    myserie.selectedpointidx = 0
                                    myserie.selectedsize = 3
                                    myserie.size = 1
                                    ' Works on copies of the arrays. Array.Sort orders the x
                                    ' values ascending and moves each y value with its x, so the
                                    ' line is drawn left to right while the source arrays keep
                                    ' their original order.
                                    myserie.xvalues = MyCTExc(idxtest).XValues(idxvolt).Clone
                                    myserie.yvalues = MyCTExc(idxtest).YValues(idxvolt).Clone
                                    Array.Sort(myserie.xvalues, myserie.yvalues)
                                    myserie.visible = True
                                    ' The knee marker is shown only when the knee result for this
                                    ' particular curve is valid, and it is placed at that result's
                                    ' current and voltage.
                                    If MyCTExc(idxtest).ResKnee(idxvolt).KneeValid Then
                                        myserie.kneepoint.visible = True
                                        myserie.kneepoint.valid = True
                                        myserie.kneepoint.positionx = MyCTExc(idxtest).ResKnee(idxvolt).ResIKnee
                                        myserie.kneepoint.positiony = MyCTExc(idxtest).ResKnee(idxvolt).ResVKnee
                                    Else
                                        myserie.kneepoint.visible = False
                                        myserie.kneepoint.valid = False
                                    End If
                                    myserie.kneepoint.color = Color.BlueViolet
                                    myserie.kneepoint.shape = CustomChart.CustomChart.enum_kneepointstyle.CIRCLE_
                                    myserie.kneepoint.useseriecolor = True
                                    myserie.kneepoint.size = 15
                                    myserie.kneepoint.bordersize = 3
                                    myserie.kneepoint.bordercolor = Color.BlueViolet
                                    myserie.kneepoint.selectedcolor = Color.Yellow

                                    .AddSerie(myserie)
                                Next
                            End If


                        Next
                    End If

                Else
                    'se c'è un solo punto setto la legenda a zero e il margine al valore di default
                    Dim struct_legend As CustomChart.CustomChart.struct_legend
                    ' With a single tap the legend is hidden with zero size and the margin goes
                    ' back to the default, undoing any widening left by a DrawAll call.
                    struct_legend = .Legend
                    struct_legend.size = 0
                    struct_legend.visible = False
                    .Legend = struct_legend

                    Dim mymargins As CustomChart.CustomChart.struct_margins
                    mymargins = .ChartAreaMargins
                    mymargins.right = CHART_AREA_DEFAULT_RIGHT_MARGIN
                    .ChartAreaMargins = mymargins

                    If Not MyCTExcConf.YValues Is Nothing Then
                        If MyCTExcConf.YValues.Count > 0 Then
                            For idxvolt = 0 To MyCTExcConf.YValues.Count - 1

                                'inserisco la MyCTExcConf.YValues nella serie Values per rappresentare la curva in grafico
                                myserie = New CustomChart.CustomChart.struct_serie

                                Dim colorIndex As Integer = MyCTExcConf.Tap - 1
                                While colorIndex > (myexccolor.Length - 1)
                                    colorIndex -= myexccolor.Length
                                End While
                                myserie.name = "tap #" & MyCTExcConf.Tap
                                myserie.color = myexccolor(colorIndex)
                                myserie.index = idxvolt
                                myserie.numberofelements = MyCTExcConf.XValues(idxvolt).Length
                                myserie.selected = False
                                myserie.selectedcolor = Color.Yellow
                                myserie.selectedpointidx = 0
                                myserie.selectedsize = 3
                                myserie.size = 1
                                myserie.xvalues = MyCTExcConf.XValues(idxvolt).Clone
                                myserie.yvalues = MyCTExcConf.YValues(idxvolt).Clone
                                Array.Sort(myserie.xvalues, myserie.yvalues)
                                myserie.visible = True
                                ' In single mode the knee's visibility follows
                                ' CurrentKnee.KneeValid for every curve, while each marker's
                                ' position still comes from that curve's own ResKnee entry.
                                If MyCTExcConf.CurrentKnee.KneeValid Then
                                    myserie.kneepoint.visible = True
                                    myserie.kneepoint.valid = True
                                    myserie.kneepoint.positionx = MyCTExcConf.ResKnee(idxvolt).ResIKnee
                                    myserie.kneepoint.positiony = MyCTExcConf.ResKnee(idxvolt).ResVKnee
                                Else
                                    myserie.kneepoint.visible = False
                                    myserie.kneepoint.valid = False
                                End If
                                myserie.kneepoint.color = Color.BlueViolet
                                myserie.kneepoint.shape = CustomChart.CustomChart.enum_kneepointstyle.CIRCLE_
                                myserie.kneepoint.useseriecolor = True
                                myserie.kneepoint.size = 15
                                myserie.kneepoint.bordersize = 3
                                myserie.kneepoint.bordercolor = Color.BlueViolet
                                myserie.kneepoint.selectedcolor = Color.Yellow

                                .AddSerie(myserie)
                            Next
                        End If
                    End If
                End If
            Else
                ' With no curves in MyCTExcConf the procedure leaves straight away, without
                ' repainting, in both modes.
                If MyCTExcConf.YValues Is Nothing Then GoTo fine

                'modifico la serie aggiungendo le nuove curve (ho le serie costruite sui singoli tap)
                'CLONO LE SERIE, modifico e poi le setto di nuovo!!!!
                Dim cPriorframe As CustomChart.CustomChart.struct_chart = New CustomChart.CustomChart.struct_chart
                ' The settings are edited on a local copy and assigned back at the end, so the
                ' control gets all the updated series in one assignment.
                cPriorframe = MyChart.ChartSettings
                ' Starts at -1 so the first increment points at series 0.
                Dim idxserie As Integer = -1

                If MyCTExcConf.DrawAll Then
                    If Not MyCTExc Is Nothing Then

                        For idxtest = 0 To MyCTExc.Length - 1
                            If MyCTExc(idxtest).YValues.Count > 0 Then
                                For idxvolt = 0 To MyCTExc(idxtest).YValues.Count - 1
                                    ' Series are visited in the same test-then-curve order the
                                    ' rebuild used to add them, so each curve's data lands on the
                                    ' series built for it. Only the points, element count and knee
                                    ' fields change; name, colour and legend stay as they were.
                                    idxserie += 1
                                    cPriorframe.Series(idxserie).numberofelements = MyCTExc(idxtest).XValues(idxvolt).Length
                                    cPriorframe.Series(idxserie).xvalues = MyCTExc(idxtest).XValues(idxvolt).Clone
                                    cPriorframe.Series(idxserie).yvalues = MyCTExc(idxtest).YValues(idxvolt).Clone
                                    Array.Sort(cPriorframe.Series(idxserie).xvalues, cPriorframe.Series(idxserie).yvalues)
                                    If MyCTExc(idxtest).ResKnee(idxvolt).KneeValid Then
                                        cPriorframe.Series(idxserie).kneepoint.visible = True
                                        cPriorframe.Series(idxserie).kneepoint.valid = True
                                        cPriorframe.Series(idxserie).kneepoint.positionx = MyCTExc(idxtest).ResKnee(idxvolt).ResIKnee
                                        cPriorframe.Series(idxserie).kneepoint.positiony = MyCTExc(idxtest).ResKnee(idxvolt).ResVKnee
                                    Else
                                        cPriorframe.Series(idxserie).kneepoint.visible = False
                                        cPriorframe.Series(idxserie).kneepoint.valid = False
                                    End If
                                Next
                            End If
                        Next
                    End If
                Else
                    ' In single mode the curve index is also the series index, since the rebuild
                    ' added one series per curve in order.
                    For idxvolt = 0 To MyCTExcConf.YValues.Count - 1
                        cPriorframe.Series(idxvolt).numberofelements = MyCTExcConf.XValues(idxvolt).Length
                        cPriorframe.Series(idxvolt).xvalues = MyCTExcConf.XValues(idxvolt).Clone
                        cPriorframe.Series(idxvolt).yvalues = MyCTExcConf.YValues(idxvolt).Clone
                        Array.Sort(cPriorframe.Series(idxvolt).xvalues, cPriorframe.Series(idxvolt).yvalues)
                        If MyCTExcConf.CurrentKnee.KneeValid Then
                            cPriorframe.Series(idxvolt).kneepoint.visible = True
                            cPriorframe.Series(idxvolt).kneepoint.valid = True
                            cPriorframe.Series(idxvolt).kneepoint.positionx = MyCTExcConf.ResKnee(idxvolt).ResIKnee
                            cPriorframe.Series(idxvolt).kneepoint.positiony = MyCTExcConf.ResKnee(idxvolt).ResVKnee
                        Else
                            cPriorframe.Series(idxvolt).kneepoint.visible = False
                            cPriorframe.Series(idxvolt).kneepoint.valid = False
                        End If
                    Next
                End If

                MyChart.ChartSettings = cPriorframe
            End If

            ' Paints at once on a Graphics object created for the control, covering its whole
            ' client rectangle. The object is disposed right after the call.
            Dim gChart As Graphics = MyChart.CreateGraphics
            .Redraw(New PaintEventArgs(gChart, New Rectangle(0, 0, MyChart.Width, MyChart.Height)), bResetSeries)
            gChart.Dispose()

        End With

        GoTo fine

gesterror:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

fine:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
#End Region

    ''' <summary>
    ''' Shows the configured test points as a single series, with measured current as x and voltage
    ''' as y. Every call clears the chart before drawing. When TestPoints is Nothing the chart is
    ''' repainted with no series.
    ''' </summary>
    Public Sub RedrawGraphTableCTExc(ByRef MyChart As CustomChart.CustomChart, ByVal MyCTExcConf As structures.struct_CT_EXCITATION)

        gcNomProc.Add("MDCTExcitation:RedrawGraphTableCTExc")
        On Error GoTo gesterror

        Dim myserie As CustomChart.CustomChart.struct_serie
        Dim myexccolor(4) As Color
        Dim idxcolor As Integer
        Dim idxtest As Integer

        Dim IMis() As Double
        Dim Voltage() As Double

        Dim bresetseries As Boolean

        myexccolor(0) = Color.Red
        myexccolor(1) = Color.Blue
        myexccolor(2) = Color.Green
        myexccolor(3) = Color.Brown
        myexccolor(4) = Color.Violet

        With MyChart

            ' Always True, so the series are rebuilt on every call and the repaint is always told
            ' that they were reset.
            bresetseries = True
            If MyCTExcConf.TestPoints Is Nothing Then
                .RemoveAllSeries()
            Else
                ' Splits the test points into parallel x and y arrays of equal length. With zero
                ' test points, ReDim to -1 gives empty arrays and the length check below adds no
                ' series.
                ReDim Voltage(MyCTExcConf.TestPoints.Length - 1)
                ReDim IMis(MyCTExcConf.TestPoints.Length - 1)
                For idxtest = 0 To MyCTExcConf.TestPoints.Length - 1
                    Voltage(idxtest) = MyCTExcConf.TestPoints(idxtest).Voltage
                    IMis(idxtest) = MyCTExcConf.TestPoints(idxtest).IMis
                Next

                'verifica se il chart è già inizializzato senza curve
                If bresetseries Then
                    .RemoveAllSeries()

                    'aggiungo la curva dei punti di test
                    If MyCTExcConf.TestPoints.Length > 0 Then
                        ' The loop runs exactly once, so the series gets index 0 and colour index
                        ' 0, which is Red.
                        For idxtest = 0 To 0

                            myserie = New CustomChart.CustomChart.struct_serie

                            idxcolor = idxtest
                            While idxcolor > (myexccolor.Length - 1)
                                idxcolor -= myexccolor.Length
                            End While
                            myserie.color = myexccolor(idxcolor)
                            myserie.index = idxtest
                            myserie.numberofelements = MyCTExcConf.TestPoints.Length
                            myserie.selected = False
                            myserie.selectedcolor = Color.Yellow
                            myserie.selectedpointidx = 0
                            myserie.selectedsize = 3
                            myserie.size = 1
                            ' Unlike the curve series, these points are not sorted: they keep the
                            ' order in which the tests appear in TestPoints. No series name is
                            ' set.
                            myserie.xvalues = IMis.Clone
                            myserie.yvalues = Voltage.Clone
                            myserie.visible = True

                            .AddSerie(myserie)
                        Next
                    End If
                End If

            End If

            Dim gChart As Graphics = MyChart.CreateGraphics
            .Redraw(New PaintEventArgs(gChart, New Rectangle(0, 0, MyChart.Width, MyChart.Height)), bresetseries)
            gChart.Dispose()

        End With

        GoTo fine

gesterror:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

fine:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Right margin used when no legend is shown. RedrawGraphCTExc adds the legend size to it when
    ''' it displays the legend.
    ''' </summary>
    Private Const CHART_AREA_DEFAULT_RIGHT_MARGIN As Integer = 10

End Module
End Namespace
