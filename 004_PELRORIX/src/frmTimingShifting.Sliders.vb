' Lets the user place four vertical markers on each of three phase plots by dragging sliders, and
' reports the time gaps between them. A slider's value is an index into its phase's line series.
' The ValueChanged handler copies that point's X onto the annotation named by the slider's Tag,
' records the index in the phase's markers array, refreshes the text boxes and recomputes the
' per-phase and cross-phase gaps. The Scroll handler clamps the dragged slider so the order A ≤ C1
' ≤ C2 ≤ B is kept. Each routine pushes its name onto gcNomProc on entry and removes the last
' entry at L_EXIT, and GestError's result picks retry, skip or exit.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DPLibrary
Imports DPLibrary.DP_Transformer
Imports DPLibrary.DP_WindingSection
Imports DPLibrary.DP_wsDefinition
Imports DPLibrary.DP_Network
Imports DPLibrary.DP_Connector
Imports DPLibrary.DP_Reading
Imports DPLibrary.DP_ShortCircuit
Imports DPLibrary.DPConst
Imports DPLibrary.DP_SourceCharacteristic
Imports DPLibrary.dpBSPTIndicators
Imports DPLibrary.dpLoadCurve

Imports OxyPlot
Imports OxyPlot.Series
Imports OxyPlot.Annotations
Imports System.Math

Imports STSRegistry
Imports PELRORIX.DPsetting

Partial Public Class frmTimingShifting

    ''' <summary>
    ''' Sizes a slider to span every point of the series, so a slider value can be used directly as
    ''' a point index, then places it at markerIndex. A series that is Nothing, has no point list or
    ''' has no points leaves the slider untouched. Example: 501 points give the range 0 to 500.
    ''' </summary>
    Private Sub SetSlider(ByVal trackBar As TrackBar, serie As OxyPlot.Series.LineSeries, markerIndex As Integer)

        ' The name pushed here is removed by index Count at L_EXIT, and both the normal and the
        ' error-exit paths below go through that label.
        gcNomProc.Add("frmTimingShifting:SetSlider")
        On Error GoTo L_ERROR

        If IsNothing(serie) OrElse IsNothing(serie.Points) OrElse serie.Points.Any = False Then GoTo L_EXIT

        trackBar.Minimum = 0
        trackBar.Maximum = serie.Points.Count - 1
        ' Setting Value raises ValueChanged when the value differs, and a value outside 0..Maximum
        ' makes the TrackBar throw, which lands in L_ERROR.
        trackBar.Value = markerIndex


L_EXIT:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

L_ERROR:
        ' GestError's result decides what happens next: 1 retries the failing line, 2 continues
        ' after it, and 0 leaves through L_EXIT.
        nGestError = GestError()
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo L_EXIT
        End Select
    End Sub

    ''' <summary>
    ''' Lets ResetMarker restore each phase's markers, then moves the four sliders to the series
    ''' indexes whose X equals the annotations' X, with annotations 0 to 3 matching sliders A, B, C1
    ''' and C2. Each Value assignment fires trbPhase_ValueChanged, which rewrites the marker, the
    ''' text boxes and the gaps from the new index.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ResetMarker(plotPhaseA, SeriePhaseA, MarkersPhaseA)

        If Not IsNothing(plotPhaseA.Model.Annotations) AndAlso plotPhaseA.Model.Annotations.Any Then
            With plotPhaseA.Model.Annotations
                ' The match relies on exact Double equality, which holds when the annotation X was
                ' copied from a series point, as trbPhase_ValueChanged does.
                trbPhaseA_A.Value = SeriePhaseA.Points.IndexOf(SeriePhaseA.Points.Where(Function(p) p.X = CType(.Item(0), LineAnnotation).X).FirstOrDefault)
                trbPhaseA_B.Value = SeriePhaseA.Points.IndexOf(SeriePhaseA.Points.Where(Function(p) p.X = CType(.Item(1), LineAnnotation).X).FirstOrDefault)
                trbPhaseA_C1.Value = SeriePhaseA.Points.IndexOf(SeriePhaseA.Points.Where(Function(p) p.X = CType(.Item(2), LineAnnotation).X).FirstOrDefault)
                trbPhaseA_C2.Value = SeriePhaseA.Points.IndexOf(SeriePhaseA.Points.Where(Function(p) p.X = CType(.Item(3), LineAnnotation).X).FirstOrDefault)
            End With
        End If

        '//Move to the positions of key events's markers into the grid.
        ResetMarker(plotPhaseB, SeriePhaseB, MarkersPhaseB)
        ' Same realignment for phase B's plot, series and sliders.
        If Not IsNothing(plotPhaseB.Model.Annotations) AndAlso plotPhaseB.Model.Annotations.Any Then
            With plotPhaseB.Model.Annotations
                trbPhaseB_A.Value = SeriePhaseB.Points.IndexOf(SeriePhaseB.Points.Where(Function(p) p.X = CType(.Item(0), LineAnnotation).X).FirstOrDefault)
                trbPhaseB_B.Value = SeriePhaseB.Points.IndexOf(SeriePhaseB.Points.Where(Function(p) p.X = CType(.Item(1), LineAnnotation).X).FirstOrDefault)
                trbPhaseB_C1.Value = SeriePhaseB.Points.IndexOf(SeriePhaseB.Points.Where(Function(p) p.X = CType(.Item(2), LineAnnotation).X).FirstOrDefault)
                trbPhaseB_C2.Value = SeriePhaseB.Points.IndexOf(SeriePhaseB.Points.Where(Function(p) p.X = CType(.Item(3), LineAnnotation).X).FirstOrDefault)
            End With
        End If

        '//Move to the positions of key events's markers into the grid.
        ResetMarker(plotPhaseC, SeriePhaseC, MarkersPhaseC)
        ' Same realignment for phase C's plot, series and sliders.
        If Not IsNothing(plotPhaseC.Model.Annotations) AndAlso plotPhaseC.Model.Annotations.Any Then
            With plotPhaseC.Model.Annotations
                trbPhaseC_A.Value = SeriePhaseC.Points.IndexOf(SeriePhaseC.Points.Where(Function(p) p.X = CType(.Item(0), LineAnnotation).X).FirstOrDefault)
                trbPhaseC_B.Value = SeriePhaseC.Points.IndexOf(SeriePhaseC.Points.Where(Function(p) p.X = CType(.Item(1), LineAnnotation).X).FirstOrDefault)
                trbPhaseC_C1.Value = SeriePhaseC.Points.IndexOf(SeriePhaseC.Points.Where(Function(p) p.X = CType(.Item(2), LineAnnotation).X).FirstOrDefault)
                trbPhaseC_C2.Value = SeriePhaseC.Points.IndexOf(SeriePhaseC.Points.Where(Function(p) p.X = CType(.Item(3), LineAnnotation).X).FirstOrDefault)
            End With
        End If

    End Sub

    ''' <summary>
    ''' OK and Cancel both just close the form; this handler saves nothing itself.
    ''' </summary>
    Private Sub Close_Click(sender As Object, e As EventArgs) Handles btnCancel.Click, btnOk.Click
        Close()
    End Sub

    ''' <summary>
    ''' One handler serves all twelve sliders. The slider's name picks the phase, and its Tag
    ''' string, parsed as an Integer, gives the annotation index, so each slider's Tag must match
    ''' its annotation's position in the plot's list.
    ''' </summary>
    Private Sub trbPhase_ValueChanged(sender As Object, e As EventArgs) Handles _
                                                                                trbPhaseA_A.ValueChanged, trbPhaseA_B.ValueChanged, trbPhaseA_C1.ValueChanged, trbPhaseA_C2.ValueChanged,
                                                                                trbPhaseB_A.ValueChanged, trbPhaseB_B.ValueChanged, trbPhaseB_C1.ValueChanged, trbPhaseB_C2.ValueChanged,
                                                                                trbPhaseC_A.ValueChanged, trbPhaseC_B.ValueChanged, trbPhaseC_C1.ValueChanged, trbPhaseC_C2.ValueChanged

        gcNomProc.Add("frmTimingShifting:trbPhase_ValueChanged")
        On Error GoTo L_ERROR

        Dim markerIdx As Integer
        Dim plot As OxyPlot.WindowsForms.Plot = Nothing
        Dim serie As OxyPlot.Series.LineSeries = Nothing

        '//Input the position through the slider
        Dim slider As System.Windows.Forms.TrackBar = TryCast(sender, System.Windows.Forms.TrackBar)
        ' A name matching none of these cases leaves plot and serie as Nothing, so the lines below
        ' fail into L_ERROR.
        Select Case slider.Name
            Case "trbPhaseA_A", "trbPhaseA_B", "trbPhaseA_C1", "trbPhaseA_C2" : plot = plotPhaseA : serie = SeriePhaseA
            Case "trbPhaseB_A", "trbPhaseB_B", "trbPhaseB_C1", "trbPhaseB_C2" : plot = plotPhaseB : serie = SeriePhaseB
            Case "trbPhaseC_A", "trbPhaseC_B", "trbPhaseC_C1", "trbPhaseC_C2" : plot = plotPhaseC : serie = SeriePhaseC
        End Select

        '//Get the annotation associated with the given slider.
        markerIdx = Integer.Parse(DirectCast(slider.Tag, String))
        ' Annotations are fetched by position, so it is the order of the list, not any property of
        ' the annotation, that ties a marker to its slider.
        Dim marker As LineAnnotation = plot.Model.Annotations(markerIdx)
        ' The slider value is used directly as the point index, which is valid because SetSlider
        ' gave the slider the range 0 to Count - 1.
        Dim pointSerie As OxyPlot.DataPoint = serie.Points(slider.Value)

        '//Set the new value into the marker
        marker.X = pointSerie.X

        ' Stores the index rather than the X value, so the MarkersPhase arrays hold positions in
        ' series-point units. Example: a slider at 120 on a series whose point 120 has X 0.06
        ' stores 120, while the marker and its text box show 0.06.
        Select Case slider.Name
            Case "trbPhaseA_A", "trbPhaseA_B", "trbPhaseA_C1", "trbPhaseA_C2" : MarkersPhaseA(markerIdx) = slider.Value
            Case "trbPhaseB_A", "trbPhaseB_B", "trbPhaseB_C1", "trbPhaseB_C2" : MarkersPhaseB(markerIdx) = slider.Value
            Case "trbPhaseC_A", "trbPhaseC_B", "trbPhaseC_C1", "trbPhaseC_C2" : MarkersPhaseC(markerIdx) = slider.Value
        End Select


        '//Position the textbox
        Select Case slider.Name
            ' Each text box shows the X that was just copied onto the marker above.
            Case "trbPhaseA_A"
                txtPhaseAMarkerAValue.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseA_B"
                txtPhaseAMarkerBValue.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseA_C1"
                txtPhaseAMarkerC1Value.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseA_C2"
                txtPhaseAMarkerC2Value.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseB_A"
                txtPhaseBMarkerAValue.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseB_B"
                txtPhaseBMarkerBValue.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseB_C1"
                txtPhaseBMarkerC1Value.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseB_C2"
                txtPhaseBMarkerC2Value.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseC_A"
                txtPhaseCMarkerAValue.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseC_B"
                txtPhaseCMarkerBValue.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseC_C1"
                txtPhaseCMarkerC1Value.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
            Case "trbPhaseC_C2"
                txtPhaseCMarkerC2Value.PT_TxtValue = CType(plot.Model.Annotations(markerIdx), LineAnnotation).X
        End Select

        ' Gaps are recomputed for this plot only, then the cross-phase spread is recomputed, which
        ' reads all three plots.
        ComputeDeltaT(plot)
        ComputePhaseAll()

        '//Redraw the plot.
        plot.Model.InvalidatePlot(False)

L_EXIT:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

L_ERROR:
        nGestError = GestError()
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo L_EXIT
        End Select
    End Sub

    ''' <summary>
    ''' Description of the DeltaT's cut of the trace
    ''' </summary>
    ''' <param name="plot">
    ''' Plot associeted
    ''' </param>
    ''' <remarks></remarks>
    Private Sub ComputeDeltaT(ByVal plot As OxyPlot.WindowsForms.Plot)
        ' Reads annotations 0 to 3 as A, B, C1 and C2, splits the A-to-B span into A-C1, C1-C2 and
        ' C2-B, and writes the results to the text boxes of the phase named by plot.Name.
        gcNomProc.Add("frmTimingShifting:ComputeDeltaT")
        On Error GoTo L_ERROR

        Dim marker1 As LineAnnotation
        Dim marker2 As LineAnnotation
        Dim marker3 As LineAnnotation
        Dim marker4 As LineAnnotation

        marker1 = CType(plot.Model.Annotations.Item(0), LineAnnotation)
        marker2 = CType(plot.Model.Annotations.Item(1), LineAnnotation)
        marker3 = CType(plot.Model.Annotations.Item(2), LineAnnotation)
        marker4 = CType(plot.Model.Annotations.Item(3), LineAnnotation)

        ' Absolute values keep each gap positive even if markers cross. With the order A ≤ C1 ≤ C2
        ' ≤ B, the three parts add up to the total. Example: A 10, C1 12, C2 15 and B 20 give 2,
        ' 3, 5 and 10.
        Dim DeltaT1 As Double = Math.Abs(marker3.X - marker1.X)
        Dim DeltaT2 As Double = Math.Abs(marker4.X - marker3.X)
        Dim DeltaT3 As Double = Math.Abs(marker2.X - marker4.X)
        Dim DeltaTTotal = Math.Abs(marker2.X - marker1.X)

        ' A plot whose Name matches none of the three cases still computes the gaps but shows
        ' nothing.
        Select Case plot.Name
            Case "plotPhaseA"
                txtPhaseADeltaT1.PT_TxtValue = DeltaT1
                txtPhaseADeltaT2.PT_TxtValue = DeltaT2
                txtPhaseADeltaT3.PT_TxtValue = DeltaT3
                txtPhaseADeltaTTotal.PT_TxtValue = DeltaTTotal
            Case "plotPhaseB"
                txtPhaseBDeltaT1.PT_TxtValue = DeltaT1
                txtPhaseBDeltaT2.PT_TxtValue = DeltaT2
                txtPhaseBDeltaT3.PT_TxtValue = DeltaT3
                txtPhaseBDeltaTTotal.PT_TxtValue = DeltaTTotal
            Case "plotPhaseC"
                txtPhaseCDeltaT1.PT_TxtValue = DeltaT1
                txtPhaseCDeltaT2.PT_TxtValue = DeltaT2
                txtPhaseCDeltaT3.PT_TxtValue = DeltaT3
                txtPhaseCDeltaTTotal.PT_TxtValue = DeltaTTotal
        End Select

L_EXIT:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

L_ERROR:
        nGestError = GestError()
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo L_EXIT
        End Select

    End Sub

    ''' <summary>
    ''' Description of the DeltaT's cuts of the global tap movement 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ComputePhaseAll()
        ' Measures how far apart the three phases' A markers are and, separately, how far apart
        ' their B markers are.
        gcNomProc.Add("frmTimingShifting:ComputePhaseAll")
        On Error GoTo L_ERROR

        ' If any phase has no series or no points, both results are shown as 0.
        If IsNothing(SeriePhaseA) OrElse SeriePhaseA.Points.Any = False Then GoTo L_noTime
        If IsNothing(SeriePhaseB) OrElse SeriePhaseB.Points.Any = False Then GoTo L_noTime
        If IsNothing(SeriePhaseC) OrElse SeriePhaseC.Points.Any = False Then GoTo L_noTime

        Dim marker1 As LineAnnotation
        Dim marker2 As LineAnnotation
        Dim marker3 As LineAnnotation
        Dim marker4 As LineAnnotation
        Dim marker5 As LineAnnotation
        Dim marker6 As LineAnnotation

        marker1 = CType(plotPhaseA.Model.Annotations.Item(0), LineAnnotation)
        marker3 = CType(plotPhaseB.Model.Annotations.Item(0), LineAnnotation)
        marker5 = CType(plotPhaseC.Model.Annotations.Item(0), LineAnnotation)
        marker2 = CType(plotPhaseA.Model.Annotations.Item(1), LineAnnotation)
        marker4 = CType(plotPhaseB.Model.Annotations.Item(1), LineAnnotation)
        marker6 = CType(plotPhaseC.Model.Annotations.Item(1), LineAnnotation)

        ' The largest of the three pairwise distances equals the maximum minus the minimum of the
        ' three X values. Example: A markers at 10, 11.5 and 10.7 give max(1.5, 0.8, 0.7) = 1.5.
        Dim DeltaTapStart As Double = Math.Max(Math.Max(Math.Abs(marker1.X - marker3.X), Math.Abs(marker3.X - marker5.X)), Math.Abs(marker5.X - marker1.X))
        ' Same spread, computed for annotation 1 of each phase.
        Dim DeltaTapEnd As Double = Math.Max(Math.Max(Math.Abs(marker2.X - marker4.X), Math.Abs(marker4.X - marker6.X)), Math.Abs(marker6.X - marker2.X))

        txtDeltaTapStart.PT_TxtValue = DeltaTapStart
        txtDeltaTapEnd.PT_TxtValue = DeltaTapEnd

L_EXIT:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

L_noTime:
        txtDeltaTapStart.PT_TxtValue = 0
        txtDeltaTapEnd.PT_TxtValue = 0
        GoTo L_EXIT

L_ERROR:
        nGestError = GestError()
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo L_EXIT
        End Select

    End Sub

    ''' <summary>
    ''' Scroll is raised by user moves, not by code setting Value, so the order constraints apply to
    ''' dragging, while resets and SetSlider are not clamped.
    ''' </summary>
    Private Sub trbPhase_Scroll(sender As Object, e As EventArgs) Handles _
                                                                        trbPhaseA_A.Scroll, trbPhaseA_B.Scroll, trbPhaseA_C1.Scroll, trbPhaseA_C2.Scroll,
                                                                        trbPhaseB_A.Scroll, trbPhaseB_B.Scroll, trbPhaseB_C1.Scroll, trbPhaseB_C2.Scroll,
                                                                        trbPhaseC_A.Scroll, trbPhaseC_B.Scroll, trbPhaseC_C1.Scroll, trbPhaseC_C2.Scroll

        ' Any exception here, including a Tag that is not an integer, is discarded without calling
        ' GestError.
        Try

            Dim slider As System.Windows.Forms.TrackBar = sender
            Dim markerIdx As Integer
            Dim selectedTab As Integer
            markerIdx = Integer.Parse(DirectCast(slider.Tag, String))
            ' The phase is taken from the selected tab rather than from the slider's name, so tabs
            ' 0, 1 and 2 are expected to hold phases A, B and C. Any other index does nothing.
            selectedTab = tbPhases.SelectedIndex

            Select Case selectedTab
                Case 0
                    CheckMarkerPosition(markerIdx, slider, trbPhaseA_A, trbPhaseA_B, trbPhaseA_C1, trbPhaseA_C2)
                Case 1
                    CheckMarkerPosition(markerIdx, slider, trbPhaseB_A, trbPhaseB_B, trbPhaseB_C1, trbPhaseB_C2)
                Case 2
                    CheckMarkerPosition(markerIdx, slider, trbPhaseC_A, trbPhaseC_B, trbPhaseC_C1, trbPhaseC_C2)
                Case Else
                    Exit Sub
            End Select

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Clamps the moved slider between its neighbours so positions keep the order A ≤ C1 ≤ C2 ≤ B,
    ''' which are Tag indexes 0, 2, 3 and 1. Example: dragging A to 60 while C1 sits at 45 snaps A
    ''' back to 45. Each clamp assigns Value, which raises ValueChanged so the marker follows the
    ''' clamped index. Equal positions are allowed.
    ''' </summary>
    Private Sub CheckMarkerPosition(ByVal sourceIdx As Integer, ByVal source As TrackBar, ByVal markerA As TrackBar, ByVal markerB As TrackBar,
                                    ByVal markerC1 As TrackBar, ByVal markerC2 As TrackBar)
        gcNomProc.Add("frmTimingShifting:MarkerConstraints")
        On Error GoTo L_ERROR

        ' Upper bounds: A is limited by C1, C1 by C2, and C2 by B.
        If sourceIdx = 0 AndAlso source.Value > markerC1.Value Then source.Value = markerC1.Value '//Avoid marker overlap.
        If sourceIdx = 2 AndAlso source.Value > markerC2.Value Then source.Value = markerC2.Value '//Avoid marker overlap.
        If sourceIdx = 3 AndAlso source.Value > markerB.Value Then source.Value = markerB.Value '//Avoid marker overlap.
        ' Lower bounds: B is limited by C2, C2 by C1, and C1 by A.
        If sourceIdx = 1 AndAlso source.Value < markerC2.Value Then source.Value = markerC2.Value '//Avoid marker overlap.
        If sourceIdx = 3 AndAlso source.Value < markerC1.Value Then source.Value = markerC1.Value '//Avoid marker overlap.
        If sourceIdx = 2 AndAlso source.Value < markerA.Value Then source.Value = markerA.Value '//Avoid marker overlap.

L_EXIT:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

L_ERROR:
        nGestError = GestError()
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo L_EXIT
        End Select
    End Sub

End Class
