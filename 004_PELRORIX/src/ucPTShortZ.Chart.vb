' Builds and refreshes the frequency-response chart of the short-circuit impedance screen, and
' handles control load, licence checks, the tap and type combos, and adding or removing test
' frequencies. RedrawGraphFRSL reads m_DummyData.Measures and its GraphA to GraphCA flags, sorts
' each measure into one of six series by measure type, and pushes the series and axis settings
' into the CustomChart before forcing a repaint. m_IsLoaded is False while the Load handler sets
' up layout and translations, and the combo handler ignores events until it turns True. Most
' handlers add their name to gcNomProc on entry, remove it on exit, and let GestError choose
' whether to retry, skip or leave after a failure.
Option Compare Text

Imports System.Math
Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.structures.PT
Imports STSPrint.structures.enums.PT

Imports STSPRO.structures
Imports STSPRO.structures.TF

Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

#Region "Procedure declarations"

#Region "Graph Drawings"


#End Region

#End Region

#Region "Global Functions"

    ''' <summary>
    ''' Rebuilds the chart from scratch for one y quantity: removes all series, sets the axis titles
    ''' and marker units, collects frequency and value pairs per phase, adds one series for each
    ''' phase that has points, widens the X axis to fit, writes the chart area back and redraws.
    ''' When Measures is Nothing or no flag matches, the chart is redrawn with no series.
    ''' </summary>
    Private Sub RedrawGraphFRSL(ByVal chart As CustomChart.CustomChart, ByVal yaxisdef As structures.enum_PTSHORTZ_YAXIS)

        ' One colour per series, taken by fixed position: 0 for A, 1 for B, 2 for C, 3 for A-B, 4
        ' for B-C and 5 for C-A.
        Dim MyColors() As System.Drawing.Color = _
  {Color.Red, Color.Blue, Color.Green, Color.Brown, Color.Violet, Color.Yellow}
        ' Used first as the index over Measures, then again to pick each series' colour once the
        ' loop has finished.
        Dim C As Integer

        With chart

            .RemoveAllSeries()

            Dim MyChartArea As CustomChart.CustomChart.struct_chartArea
            Dim Title As CustomChart.CustomChart.struct_title

            ' The chart area is edited through this local and assigned back to .ChartArea just
            ' before the redraw, so axis and marker changes only reach the chart at that point.
            MyChartArea = .ChartArea
            Title = .GraphTitle

            ' Each pair of arrays stays Nothing until a matching measure arrives; the IsNot
            ' Nothing checks further down use that to decide whether the series is added at all.
            Dim XValuesA() As Double = Nothing
            Dim XValuesB() As Double = Nothing
            Dim XValuesC() As Double = Nothing
            Dim XValuesAandB() As Double = Nothing
            Dim XValuesBandC() As Double = Nothing
            Dim XValuesCandA() As Double = Nothing

            Dim YValuesA() As Double = Nothing
            Dim YValuesB() As Double = Nothing
            Dim YValuesC() As Double = Nothing
            Dim YValuesAandB() As Double = Nothing
            Dim YValuesBandC() As Double = Nothing
            Dim YValuesCandA() As Double = Nothing

            MyChartArea.XAxis.title.text = MDMessages.Messages(196)

            ' Default X range of 0 to 500; each series can widen it below to its last frequency
            ' plus one, but it never shrinks below 500.
            MyChartArea.XAxis.minvalue = 0
            MyChartArea.XAxis.maxvalue = 500

            ' Sets the y axis title and the marker units for the chosen quantity: ohms for the
            ' resistance, impedance and reactance choices, H for LK_ and W for LOSS_. A value
            ' outside these seven cases leaves the title and units as they were.
            Select Case yaxisdef
                Case structures.enum_PTSHORTZ_YAXIS.RK_
                    MyChartArea.Yaxis.title.text = MDMessages.Messages(334)
                    MyChartArea.Markers.xvalueum = "Hz"
                    MyChartArea.Markers.yvalueum = "Ω"
                Case structures.enum_PTSHORTZ_YAXIS.RKCALC_
                    MyChartArea.Yaxis.title.text = MDMessages.Messages(335)
                    MyChartArea.Markers.xvalueum = "Hz"
                    MyChartArea.Markers.yvalueum = "Ω"
                Case structures.enum_PTSHORTZ_YAXIS.ZK_
                    MyChartArea.Yaxis.title.text = MDMessages.Messages(336)
                    MyChartArea.Markers.xvalueum = "Hz"
                    MyChartArea.Markers.yvalueum = "Ω"
                Case structures.enum_PTSHORTZ_YAXIS.ZKCALC_
                    MyChartArea.Yaxis.title.text = MDMessages.Messages(337)
                    MyChartArea.Markers.xvalueum = "Hz"
                    MyChartArea.Markers.yvalueum = "Ω"
                Case structures.enum_PTSHORTZ_YAXIS.XK_
                    MyChartArea.Yaxis.title.text = MDMessages.Messages(338)
                    MyChartArea.Markers.xvalueum = "Hz"
                    MyChartArea.Markers.yvalueum = "Ω"
                Case structures.enum_PTSHORTZ_YAXIS.LK_
                    MyChartArea.Yaxis.title.text = MDMessages.Messages(339)
                    MyChartArea.Markers.xvalueum = "Hz"
                    MyChartArea.Markers.yvalueum = "H"
                Case structures.enum_PTSHORTZ_YAXIS.LOSS_
                    MyChartArea.Yaxis.title.text = MDMessages.Messages(340)
                    MyChartArea.Markers.xvalueum = "Hz"
                    MyChartArea.Markers.yvalueum = "W"
            End Select

            ' Each measure goes into at most one series, because its meastype can match only one
            ' of the six checks, and only when that series' Graph flag is set.
            If m_DummyData.Measures IsNot Nothing Then
                For C = 0 To m_DummyData.Measures.Length - 1

                    ' Per-phase A points. X and Y each grow by one slot together, so the two
                    ' arrays stay the same length and Length - 1 is always the slot just added.
                    ' For a y choice outside the cases below, the Y slot keeps the default 0 while
                    ' the frequency is still stored.
                    If m_DummyData.GraphA AndAlso m_DummyData.Measures(C).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_ Then
                        ReDim Preserve XValuesA(UboundArray(XValuesA, 0) + 1)
                        ReDim Preserve YValuesA(UboundArray(YValuesA, 0) + 1)

                        XValuesA(XValuesA.Length - 1) = m_DummyData.Measures(C).frequency

                        Select Case yaxisdef
                            Case structures.enum_PTSHORTZ_YAXIS.RK_
                                YValuesA(YValuesA.Length - 1) = m_DummyData.Measures(C).RkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.RKCALC_
                                YValuesA(YValuesA.Length - 1) = m_DummyData.Measures(C).Rkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.ZK_
                                YValuesA(YValuesA.Length - 1) = m_DummyData.Measures(C).ZkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.ZKCALC_
                                YValuesA(YValuesA.Length - 1) = m_DummyData.Measures(C).Zkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.XK_
                                YValuesA(YValuesA.Length - 1) = m_DummyData.Measures(C).Xk
                            Case structures.enum_PTSHORTZ_YAXIS.LK_
                                YValuesA(YValuesA.Length - 1) = m_DummyData.Measures(C).Lk
                            Case structures.enum_PTSHORTZ_YAXIS.LOSS_
                                YValuesA(YValuesA.Length - 1) = m_DummyData.Measures(C).WattLoss
                        End Select

                    End If

                    ' Per-phase B points, filled the same way as A; the value field comes from the
                    ' same yaxisdef switch.
                    If m_DummyData.GraphB AndAlso m_DummyData.Measures(C).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_ Then
                        ReDim Preserve XValuesB(UboundArray(XValuesB, 0) + 1)
                        ReDim Preserve YValuesB(UboundArray(YValuesB, 0) + 1)

                        XValuesB(XValuesB.Length - 1) = m_DummyData.Measures(C).frequency

                        Select Case yaxisdef
                            Case structures.enum_PTSHORTZ_YAXIS.RK_
                                YValuesB(YValuesB.Length - 1) = m_DummyData.Measures(C).RkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.RKCALC_
                                YValuesB(YValuesB.Length - 1) = m_DummyData.Measures(C).Rkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.ZK_
                                YValuesB(YValuesB.Length - 1) = m_DummyData.Measures(C).ZkMeas

                            Case structures.enum_PTSHORTZ_YAXIS.ZKCALC_
                                YValuesB(YValuesB.Length - 1) = m_DummyData.Measures(C).Zkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.XK_
                                YValuesB(YValuesB.Length - 1) = m_DummyData.Measures(C).Xk
                            Case structures.enum_PTSHORTZ_YAXIS.LK_
                                YValuesB(YValuesB.Length - 1) = m_DummyData.Measures(C).Lk
                            Case structures.enum_PTSHORTZ_YAXIS.LOSS_
                                YValuesB(YValuesB.Length - 1) = m_DummyData.Measures(C).WattLoss
                        End Select
                    End If


                    ' Per-phase C points, filled the same way as A.
                    If m_DummyData.GraphC AndAlso m_DummyData.Measures(C).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_ Then
                        ReDim Preserve XValuesC(UboundArray(XValuesC, 0) + 1)
                        ReDim Preserve YValuesC(UboundArray(YValuesC, 0) + 1)

                        XValuesC(XValuesC.Length - 1) = m_DummyData.Measures(C).frequency

                        Select Case yaxisdef
                            Case structures.enum_PTSHORTZ_YAXIS.RK_
                                YValuesC(YValuesC.Length - 1) = m_DummyData.Measures(C).RkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.RKCALC_
                                YValuesC(YValuesC.Length - 1) = m_DummyData.Measures(C).Rkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.ZK_
                                YValuesC(YValuesC.Length - 1) = m_DummyData.Measures(C).ZkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.ZKCALC_
                                YValuesC(YValuesC.Length - 1) = m_DummyData.Measures(C).Zkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.XK_
                                YValuesC(YValuesC.Length - 1) = m_DummyData.Measures(C).Xk
                            Case structures.enum_PTSHORTZ_YAXIS.LK_
                                YValuesC(YValuesC.Length - 1) = m_DummyData.Measures(C).Lk
                            Case structures.enum_PTSHORTZ_YAXIS.LOSS_
                                YValuesC(YValuesC.Length - 1) = m_DummyData.Measures(C).WattLoss

                        End Select

                    End If

                    ' The A-B series collects the THREEPHASE_A_ measures when GraphAB is set;
                    ' points keep the order in which they appear in Measures.
                    If m_DummyData.GraphAB AndAlso m_DummyData.Measures(C).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_ Then
                        ReDim Preserve XValuesAandB(UboundArray(XValuesAandB, 0) + 1)
                        ReDim Preserve YValuesAandB(UboundArray(YValuesAandB, 0) + 1)

                        XValuesAandB(XValuesAandB.Length - 1) = m_DummyData.Measures(C).frequency

                        Select Case yaxisdef
                            Case structures.enum_PTSHORTZ_YAXIS.RK_
                                YValuesAandB(YValuesAandB.Length - 1) = m_DummyData.Measures(C).RkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.RKCALC_
                                YValuesAandB(YValuesAandB.Length - 1) = m_DummyData.Measures(C).Rkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.ZK_
                                YValuesAandB(YValuesAandB.Length - 1) = m_DummyData.Measures(C).ZkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.ZKCALC_
                                YValuesAandB(YValuesAandB.Length - 1) = m_DummyData.Measures(C).Zkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.XK_
                                YValuesAandB(YValuesAandB.Length - 1) = m_DummyData.Measures(C).Xk
                            Case structures.enum_PTSHORTZ_YAXIS.LK_
                                YValuesAandB(YValuesAandB.Length - 1) = m_DummyData.Measures(C).Lk
                            Case structures.enum_PTSHORTZ_YAXIS.LOSS_
                                YValuesAandB(YValuesAandB.Length - 1) = m_DummyData.Measures(C).WattLoss
                        End Select

                    End If

                    ' The B-C series collects the THREEPHASE_B_ measures when GraphBC is set.
                    If m_DummyData.GraphBC AndAlso m_DummyData.Measures(C).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_ Then
                        ReDim Preserve XValuesBandC(UboundArray(XValuesBandC, 0) + 1)
                        ReDim Preserve YValuesBandC(UboundArray(YValuesBandC, 0) + 1)

                        XValuesBandC(XValuesBandC.Length - 1) = m_DummyData.Measures(C).frequency

                        Select Case yaxisdef
                            Case structures.enum_PTSHORTZ_YAXIS.RK_
                                YValuesBandC(YValuesBandC.Length - 1) = m_DummyData.Measures(C).RkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.RKCALC_
                                YValuesBandC(YValuesBandC.Length - 1) = m_DummyData.Measures(C).Rkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.ZK_
                                YValuesBandC(YValuesBandC.Length - 1) = m_DummyData.Measures(C).ZkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.ZKCALC_
                                YValuesBandC(YValuesBandC.Length - 1) = m_DummyData.Measures(C).Zkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.XK_
                                YValuesBandC(YValuesBandC.Length - 1) = m_DummyData.Measures(C).Xk
                            Case structures.enum_PTSHORTZ_YAXIS.LK_
                                YValuesBandC(YValuesBandC.Length - 1) = m_DummyData.Measures(C).Lk
                            Case structures.enum_PTSHORTZ_YAXIS.LOSS_
                                YValuesBandC(YValuesBandC.Length - 1) = m_DummyData.Measures(C).WattLoss

                        End Select

                    End If

                    ' The C-A series collects the THREEPHASE_C_ measures when GraphCA is set.
                    If m_DummyData.GraphCA AndAlso m_DummyData.Measures(C).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_ Then
                        ReDim Preserve XValuesCandA(UboundArray(XValuesCandA, 0) + 1)
                        ReDim Preserve YValuesCandA(UboundArray(YValuesCandA, 0) + 1)

                        XValuesCandA(XValuesCandA.Length - 1) = m_DummyData.Measures(C).frequency

                        Select Case yaxisdef
                            Case structures.enum_PTSHORTZ_YAXIS.RK_
                                YValuesCandA(YValuesCandA.Length - 1) = m_DummyData.Measures(C).RkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.RKCALC_
                                YValuesCandA(YValuesCandA.Length - 1) = m_DummyData.Measures(C).Rkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.ZK_
                                YValuesCandA(YValuesCandA.Length - 1) = m_DummyData.Measures(C).ZkMeas
                            Case structures.enum_PTSHORTZ_YAXIS.ZKCALC_
                                YValuesCandA(YValuesCandA.Length - 1) = m_DummyData.Measures(C).Zkcalc
                            Case structures.enum_PTSHORTZ_YAXIS.XK_
                                YValuesCandA(YValuesCandA.Length - 1) = m_DummyData.Measures(C).Xk
                            Case structures.enum_PTSHORTZ_YAXIS.LK_
                                YValuesCandA(YValuesCandA.Length - 1) = m_DummyData.Measures(C).Lk
                            Case structures.enum_PTSHORTZ_YAXIS.LOSS_
                                YValuesCandA(YValuesCandA.Length - 1) = m_DummyData.Measures(C).WattLoss
                        End Select

                    End If

                Next
            End If


            'FRSL A
            If XValuesA IsNot Nothing Then
                Dim Serie As New CustomChart.CustomChart.struct_serie
                ' Resets the structure so that any field not set below keeps its default value.
                ' Each series block repeats this same set of assignments and differs only in
                ' colour index, name and source arrays.
                Serie = Nothing

                C = 0
                Serie.color = MyColors(C)
                Serie.name = "A"
                ' Every series is given index 0; series are told apart by name and colour.
                Serie.index = 0

                ' The point count equals the length of the arrays, which the fill loop keeps equal
                ' for X and Y.
                Serie.numberofelements = XValuesA.Length
                Serie.selected = False
                Serie.selectedcolor = Color.Yellow
                Serie.selectedpointidx = 0
                Serie.selectedsize = 3
                Serie.size = 1

                ' Clone gives the series its own arrays, so the chart does not share storage with
                ' these locals.
                Serie.xvalues = CType(XValuesA.Clone, Double())
                Serie.yvalues = CType(YValuesA.Clone, Double())
                Serie.visible = True

                'kneepoint        
                Serie.kneepoint.visible = False

                ' Series are added in the fixed order A, B, C, A-B, B-C, C-A, so the chart
                ' receives them in that order each time.
                .AddSerie(Serie)

                ' Widens the axis using the last point's frequency plus one. That is the largest
                ' frequency only when Measures is in rising frequency order. Example: a last point
                ' at 800 Hz raises the maximum from 500 to 801, and a later series ending at 600
                ' leaves it at 801.
                If MyChartArea.XAxis.maxvalue < XValuesA(XValuesA.Length - 1) + 1 Then
                    MyChartArea.XAxis.maxvalue = XValuesA(XValuesA.Length - 1) + 1
                End If
            End If

            'FRSL B
            If XValuesB IsNot Nothing Then
                Dim Serie As New CustomChart.CustomChart.struct_serie
                Serie = Nothing

                C = 1
                Serie.color = MyColors(C)
                Serie.name = "B"
                Serie.index = 0

                Serie.numberofelements = XValuesB.Length
                Serie.selected = False
                Serie.selectedcolor = Color.Yellow
                Serie.selectedpointidx = 0
                Serie.selectedsize = 3
                Serie.size = 1

                Serie.xvalues = CType(XValuesB.Clone, Double())
                Serie.yvalues = CType(YValuesB.Clone, Double())
                Serie.visible = True

                'kneepoint        
                Serie.kneepoint.visible = False

                .AddSerie(Serie)

                ' Same widening rule for series B, compared against whatever maximum series A
                ' left.
                If MyChartArea.XAxis.maxvalue < XValuesB(XValuesB.Length - 1) + 1 Then
                    MyChartArea.XAxis.maxvalue = XValuesB(XValuesB.Length - 1) + 1
                End If
            End If

            'FRSL C
            If XValuesC IsNot Nothing Then
                Dim Serie As New CustomChart.CustomChart.struct_serie
                Serie = Nothing

                C = 2
                Serie.color = MyColors(C)
                Serie.name = "C"
                Serie.index = 0

                Serie.numberofelements = XValuesC.Length
                Serie.selected = False
                Serie.selectedcolor = Color.Yellow
                Serie.selectedpointidx = 0
                Serie.selectedsize = 3
                Serie.size = 1

                Serie.xvalues = CType(XValuesC.Clone, Double())
                Serie.yvalues = CType(YValuesC.Clone, Double())
                Serie.visible = True

                'kneepoint        
                Serie.kneepoint.visible = False

                .AddSerie(Serie)

                ' Same widening rule for series C.
                If MyChartArea.XAxis.maxvalue < XValuesC(XValuesC.Length - 1) + 1 Then
                    MyChartArea.XAxis.maxvalue = XValuesC(XValuesC.Length - 1) + 1
                End If
            End If

            'FRSL AandB
            If XValuesAandB IsNot Nothing Then
                Dim Serie As New CustomChart.CustomChart.struct_serie
                Serie = Nothing

                C = 3
                Serie.color = MyColors(C)
                Serie.name = "A-B"
                Serie.index = 0

                Serie.numberofelements = XValuesAandB.Length
                Serie.selected = False
                Serie.selectedcolor = Color.Yellow
                Serie.selectedpointidx = 0
                Serie.selectedsize = 3
                Serie.size = 1

                Serie.xvalues = CType(XValuesAandB.Clone, Double())
                Serie.yvalues = CType(YValuesAandB.Clone, Double())
                Serie.visible = True

                'kneepoint        
                Serie.kneepoint.visible = False

                .AddSerie(Serie)

                ' Same widening rule for series A-B.
                If MyChartArea.XAxis.maxvalue < XValuesAandB(XValuesAandB.Length - 1) + 1 Then
                    MyChartArea.XAxis.maxvalue = XValuesAandB(XValuesAandB.Length - 1) + 1
                End If
            End If

            'FRSL BandC
            If XValuesBandC IsNot Nothing Then
                Dim Serie As New CustomChart.CustomChart.struct_serie
                Serie = Nothing

                C = 4
                Serie.color = MyColors(C)
                Serie.name = "B-C"
                Serie.index = 0

                Serie.numberofelements = XValuesBandC.Length
                Serie.selected = False
                Serie.selectedcolor = Color.Yellow
                Serie.selectedpointidx = 0
                Serie.selectedsize = 3
                Serie.size = 1

                Serie.xvalues = CType(XValuesBandC.Clone, Double())
                Serie.yvalues = CType(YValuesBandC.Clone, Double())
                Serie.visible = True

                'kneepoint        
                Serie.kneepoint.visible = False

                .AddSerie(Serie)

                ' Same widening rule for series B-C.
                If MyChartArea.XAxis.maxvalue < XValuesBandC(XValuesBandC.Length - 1) + 1 Then
                    MyChartArea.XAxis.maxvalue = XValuesBandC(XValuesBandC.Length - 1) + 1
                End If
            End If

            'FRSL CandA
            If XValuesCandA IsNot Nothing Then
                Dim Serie As New CustomChart.CustomChart.struct_serie
                Serie = Nothing

                C = 5
                Serie.color = MyColors(C)
                Serie.name = "C-A"
                Serie.index = 0

                Serie.numberofelements = XValuesCandA.Length
                Serie.selected = False
                Serie.selectedcolor = Color.Yellow
                Serie.selectedpointidx = 0
                Serie.selectedsize = 3
                Serie.size = 1

                Serie.xvalues = CType(XValuesCandA.Clone, Double())
                Serie.yvalues = CType(YValuesCandA.Clone, Double())
                Serie.visible = True

                'kneepoint        
                Serie.kneepoint.visible = False

                .AddSerie(Serie)


                ' Same widening rule for series C-A; after this the maximum is the largest of 500
                ' and each series' last frequency plus one.
                If MyChartArea.XAxis.maxvalue < XValuesCandA(XValuesCandA.Length - 1) + 1 Then
                    MyChartArea.XAxis.maxvalue = XValuesCandA(XValuesCandA.Length - 1) + 1
                End If
            End If

            ' Writes back the titles, units and X range collected above, before the redraw reads
            ' them.
            .ChartArea = MyChartArea

            ' Paints at once on a Graphics object made from the chart over its full client
            ' rectangle, instead of waiting for a paint message; Using disposes the Graphics after
            ' the redraw.
            Using ChartGraphics As System.Drawing.Graphics = chart.CreateGraphics
                .Redraw(New System.Windows.Forms.PaintEventArgs(ChartGraphics, New Rectangle(0, 0, chart.Width, chart.Height)), True)
            End Using

        End With
    End Sub


#End Region

#Region "Procedures"

    ''' <summary>
    ''' Shows the start and stop buttons only when the main form reports a valid licence, and hides
    ''' both otherwise.
    ''' </summary>
    Private Sub CheckLicense()
        ' Adds this method's name to gcNomProc; every exit path below removes it again, keeping
        ' the list in step with the call depth.
        gcNomProc.Add(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        On Error GoTo MANAGEERROR

        btnStart.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnStop.Visible = g_fMain.isPTTanDeltaLicenseValid
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
' GestError decides recovery: 1 runs the failing statement again, 2 continues with the statement
' after it, and 0 leaves the method. The name is removed before either Resume.
MANAGEERROR:
        nGestError = GestError(False)
        gcNomProc.Remove(gcNomProc.Count)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

#End Region

#Region "Eventhandlers"

    ''' <summary>
    ''' Sets up the control once on load. The combo handler is blocked by m_IsLoaded while the
    ''' licence check, layout and translation run, because these may change combo selections.
    ''' </summary>
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        On Error GoTo MANAGEERROR

        ' Must come before the setup calls so that combo events raised during setup return at
        ' once.
        m_IsLoaded = False

        CheckLicense()

        SetUserControlLayout()

        g_fMain.Translations.TranslateControls(Me.Name, Me)

        ' Set only after setup finishes. If an error ends the handler through GestError returning
        ' 0, the flag stays False and later combo changes are ignored.
        m_IsLoaded = True

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
MANAGEERROR:
        nGestError = GestError(False)
        gcNomProc.Remove(gcNomProc.Count)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the measures whenever the user switches tab; this handler has no error wrapper, so
    ''' any error leaves the handler unhandled.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_tcMeasures(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMeasures.SelectedIndexChanged
        LoadMeasures()
    End Sub

    ''' <summary>
    ''' Shared by the three tap combos and the ratio-type combo; each change records the new
    ''' selection, then updates and refills the controls for it.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbDataKey(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTapPrimary.SelectedIndexChanged, cmbTapSecondary.SelectedIndexChanged, cmbTapTertiary.SelectedIndexChanged, cmbRatioType.SelectedIndexChanged
        gcNomProc.Add(System.Reflection.MethodInfo.GetCurrentMethod.Name)

        On Error GoTo MANAGEERROR

        ' Ignores selection changes raised while the control is still loading; the name added
        ' above is removed before returning.
        If Not m_IsLoaded Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If

        Dim PtType As structures.PT_TYPES

        ' With no header data the PT type falls back to THREEWINDING_; otherwise it comes from the
        ' first header entry only.
        If m_MyData.PT_Header Is Nothing Then
            PtType = PT_TYPES.THREEWINDING_
        Else
            PtType = m_MyData.PT_Header(0).PtConfiguration.PTType
        End If

        ' Converts the ratio-type combo position into a short-impedance type, which depends on the
        ' PT type just found.
        m_LastSelectedShortZType = Combos.GetOutputPTShortZType(cmbRatioType.SelectedIndex, PtType)

        ' Tap numbers are stored one-based: SelectedIndex 0 gives tap 1, and no selection (-1)
        ' gives 0.
        m_HVLastSelectedTap = cmbTapPrimary.SelectedIndex + 1
        m_LVLastSelectedTap = cmbTapSecondary.SelectedIndex + 1
        m_TLastSelectedTap = cmbTapTertiary.SelectedIndex + 1

        ' The measure-input check box is shown only for the LV_HV_ type.
        chkMeasureInput.Visible = m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_HV_

        ' This order is kept: UpdateUI receives m_DummyData as it stands before ResetDummyData
        ' runs, and FillControlValues runs last for the new selection.
        UpdateUI(m_DummyData)
        ResetDummyData()
        FillControlValues()

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
MANAGEERROR:
        nGestError = GestError(False)
        gcNomProc.Remove(gcNomProc.Count)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Appends one test frequency of 50 and reloads the grid. Errors go to the main form's internal
    ''' error handler instead of the GestError path.
    ''' </summary>
    Private Sub ctxFrequencyAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxFrequencyAdd.Click
        Try

            ' A Nothing array becomes a zero-length array, so the Length reads below work on the
            ' first add.
            If m_DummyData.TestFrequencies Is Nothing Then
                ReDim m_DummyData.TestFrequencies(-1)
            End If
            ' Grows the array by one slot, keeping the existing entries in place.
            ReDim Preserve m_DummyData.TestFrequencies(m_DummyData.TestFrequencies.Length)

            ' Number is the one-based position of the new row. Example: with two frequencies
            ' already present, the array grows to three and the new row gets Number 3.
            m_DummyData.TestFrequencies(UBound(m_DummyData.TestFrequencies)).Number = m_DummyData.TestFrequencies.Length
            m_DummyData.TestFrequencies(UBound(m_DummyData.TestFrequencies)).Frequency = 50

            LoadGridPTTestFrequencies(m_DummyData.TestFrequencies)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the test frequency at the grid's current row, renumbers what is left and reloads the
    ''' grid. The grid row index is used directly as the array index, so rows must be listed in
    ''' array order.
    ''' </summary>
    Private Sub ctxFrequencyRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxFrequencyRemove.Click
        Try
            If griTestFrequencies.CurrentCell Is Nothing Then
                Exit Sub
            End If

            Dim RowSelected As Int32 = griTestFrequencies.CurrentCell.RowIndex

            ' Removes the row by copying the last entry into the selected slot and dropping the
            ' last slot, so the order changes. Example: removing row 0 of 50, 60, 70 leaves 70,
            ' 60.
            m_DummyData.TestFrequencies(RowSelected) = m_DummyData.TestFrequencies(UBound(m_DummyData.TestFrequencies))
            ' With a single entry this shrinks the array to zero length, since the new upper bound
            ' is -1.
            ReDim Preserve m_DummyData.TestFrequencies(UBound(m_DummyData.TestFrequencies) - 1)

            ' Renumbers from 1 so that Number matches the position again after the swap.
            For r As Integer = 0 To m_DummyData.TestFrequencies.GetUpperBound(0)
                m_DummyData.TestFrequencies(r).Number = r + 1
            Next

            LoadGridPTTestFrequencies(m_DummyData.TestFrequencies)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

End Class
