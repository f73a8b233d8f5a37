' Sets up three OxyPlot charts, one per phase, each showing a supplied line series with vertical
' marker lines and four sliders that are enabled only when that series has points. On load, each
' chart gets its model and axes first, then its marker lines, then the marker positions. Stored
' point indices are reused when none is negative. Otherwise the positions are derived from the
' curve's lowest point and the highest point before it. The marker arrays are filled in place and
' then passed to SetSlider, so the sliders start at the drawn positions.
Imports Ext_Controls
Imports OxyPlot
Imports OxyPlot.Annotations
Imports OxyPlot.Axes
Imports OxyPlot.WindowsForms
Imports OxyPlot.Series
Imports System.Drawing

Partial Public Class frmTimingShifting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in Load and InitializeGraph. Each may be Nothing or empty, in which case its chart
    ''' gets no marker lines and its sliders stay disabled.
    ''' </summary>
    Public Property SeriePhaseA As LineSeries
    Public Property SeriePhaseB As LineSeries
    Public Property SeriePhaseC As LineSeries

    ''' <summary>
    ''' Each marker array holds four point indices into the matching series, in slider order A, B,
    ''' C1, C2; each starts with four slots, 0 to 3. A Nothing array or any negative entry makes Load recompute all four.
    ''' </summary>
    Public Property MarkersPhaseA As Integer() = New Integer(3) {}
    Public Property MarkersPhaseB As Integer() = New Integer(3) {}
    Public Property MarkersPhaseC As Integer() = New Integer(3) {}

    ''' <summary>
    ''' Order matters: models must exist before AddMarker adds annotations, and annotations before
    ''' ResetMarker or SetMarker move them. Any exception reaching this Try, including one from
    ''' ResetMarker, which has no handler of its own, goes to ManageInternalError and skips the
    ''' remaining setup.
    ''' </summary>
    Private Sub frmTimingShifting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            InitializeGraph(plotPhaseA, SeriePhaseA)
            InitializeGraph(plotPhaseB, SeriePhaseB)
            InitializeGraph(plotPhaseC, SeriePhaseC)

            cmbPlotZoomType.Items.Add(MDMessages.ReportMessages(917))
            cmbPlotZoomType.Items.Add(MDMessages.ReportMessages(918))
            cmbPlotZoomType.Items.Add(MDMessages.ReportMessages(919))
            cmbPlotZoomType.SelectedIndex = 0

            AddMarker(plotPhaseA, SeriePhaseA)
            AddMarker(plotPhaseB, SeriePhaseB)
            AddMarker(plotPhaseC, SeriePhaseC)

            Dim canMove As Boolean
            canMove = Not IsNothing(SeriePhaseA) AndAlso SeriePhaseA.Points.Any
            trbPhaseA_A.Enabled = canMove
            trbPhaseA_B.Enabled = canMove
            trbPhaseA_C1.Enabled = canMove
            trbPhaseA_C2.Enabled = canMove

            canMove = Not IsNothing(SeriePhaseB) AndAlso SeriePhaseB.Points.Any
            trbPhaseB_A.Enabled = canMove
            trbPhaseB_B.Enabled = canMove
            trbPhaseB_C1.Enabled = canMove
            trbPhaseB_C2.Enabled = canMove

            canMove = Not IsNothing(SeriePhaseC) AndAlso SeriePhaseC.Points.Any
            trbPhaseC_A.Enabled = canMove
            trbPhaseC_B.Enabled = canMove
            trbPhaseC_C1.Enabled = canMove
            trbPhaseC_C2.Enabled = canMove

            ' Each term is guarded by its own AndAlso, so the non-short-circuit Or never
            ' dereferences a Nothing series.
            btnReset.Enabled = (Not IsNothing(SeriePhaseA) AndAlso SeriePhaseA.Points.Any) Or (Not IsNothing(SeriePhaseB) AndAlso SeriePhaseB.Points.Any) Or _
                (Not IsNothing(SeriePhaseC) AndAlso SeriePhaseC.Points.Any)
            btnOk.Enabled = btnReset.Enabled

            ' For example, {3, 9, 5, 7} is reused as is, while {3, -1, 5, 7} is fully recomputed.
            ' A Nothing array is first replaced so ResetMarker has four slots to write into.
            If IsNothing(MarkersPhaseA) OrElse Enumerable.Any(MarkersPhaseA, Function(kvp) kvp < 0) Then
                If IsNothing(MarkersPhaseA) Then MarkersPhaseA = New Integer(3) {}
                ResetMarker(plotPhaseA, SeriePhaseA, MarkersPhaseA)
            Else
                SetMarker(plotPhaseA, MarkersPhaseA, SeriePhaseA)
            End If

            If IsNothing(MarkersPhaseB) OrElse Enumerable.Any(MarkersPhaseB, Function(kvp) kvp < 0) Then
                If IsNothing(MarkersPhaseB) Then MarkersPhaseB = New Integer(3) {}
                ResetMarker(plotPhaseB, SeriePhaseB, MarkersPhaseB)
            Else
                SetMarker(plotPhaseB, MarkersPhaseB, SeriePhaseB)
            End If

            If IsNothing(MarkersPhaseC) OrElse Enumerable.Any(MarkersPhaseC, Function(kvp) kvp < 0) Then
                If IsNothing(MarkersPhaseC) Then MarkersPhaseC = New Integer(3) {}
                ResetMarker(plotPhaseC, SeriePhaseC, MarkersPhaseC)
            Else
                SetMarker(plotPhaseC, MarkersPhaseC, SeriePhaseC)
            End If

            SetSlider(trbPhaseA_A, SeriePhaseA, MarkersPhaseA(0))
            SetSlider(trbPhaseA_B, SeriePhaseA, MarkersPhaseA(1))
            SetSlider(trbPhaseA_C1, SeriePhaseA, MarkersPhaseA(2))
            SetSlider(trbPhaseA_C2, SeriePhaseA, MarkersPhaseA(3))

            SetSlider(trbPhaseB_A, SeriePhaseB, MarkersPhaseB(0))
            SetSlider(trbPhaseB_B, SeriePhaseB, MarkersPhaseB(1))
            SetSlider(trbPhaseB_C1, SeriePhaseB, MarkersPhaseB(2))
            SetSlider(trbPhaseB_C2, SeriePhaseB, MarkersPhaseB(3))

            SetSlider(trbPhaseC_A, SeriePhaseC, MarkersPhaseC(0))
            SetSlider(trbPhaseC_B, SeriePhaseC, MarkersPhaseC(1))
            SetSlider(trbPhaseC_C1, SeriePhaseC, MarkersPhaseC(2))
            SetSlider(trbPhaseC_C2, SeriePhaseC, MarkersPhaseC(3))

            g_fMain.Translations.TranslateControls(Name, Me)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces any earlier model on the plot, with a zoomable bottom axis and a fixed left axis
    ''' labelled in scientific notation.
    ''' </summary>
    Private Sub InitializeGraph(plot As Plot, serie As LineSeries)

        ' Pushes the procedure name; Remove at ExitProc pops the newest entry, so the stack stays
        ' balanced only if the method leaves through ExitProc.
        gcNomProc.Add("frmTimingShifting:InitializeGraph", Nothing, Nothing, Nothing)
        On Error GoTo ErrorHandler

        plot.Model = New PlotModel()
        plot.Model.PlotType = OxyPlot.PlotType.XY
        plot.Model.Background = OxyColor.FromRgb(255, 255, 255)
        plot.Model.TextColor = OxyColor.FromRgb(0, 0, 0)
        plot.Model.IsLegendVisible = False
        plot.Model.Axes.Add(New LinearAxis() With {.Title = MDMessages.ReportMessages(912), .Position = AxisPosition.Bottom, .FontSize = 12, .TitleFontWeight = 700,
                             .MajorGridlineStyle = OxyPlot.LineStyle.Solid, .MinorGridlineStyle = OxyPlot.LineStyle.Solid, .IsZoomEnabled = True})

        plot.Model.Axes.Add(New LinearAxis() With {
                            .Position = AxisPosition.Left,
                            .FontSize = 12,
                            .TitleFontWeight = 700,
                            .Title = MDMessages.ReportMessages(913),
                            .MajorGridlineStyle = LineStyle.Solid,
                            .MinorGridlineStyle = LineStyle.Solid,
                            .StringFormat = "0.0##E0",
                            .IsZoomEnabled = False}
            )

        ' Each call sets the tracker text of all three series, not only the one being added. In
        ' OxyPlot's tracker format, {2} is the X value and {4} the Y value.
        If (Not IsNothing(SeriePhaseA)) Then
            SeriePhaseA.TrackerFormatString = plot.Model.Axes(0).Title + ": {2:F3}" + Environment.NewLine + plot.Model.Axes(1).Title + ": {4:0.0##E0}"
        End If
        If (Not IsNothing(SeriePhaseB)) Then
            SeriePhaseB.TrackerFormatString = plot.Model.Axes(0).Title + ": {2:F3}" + Environment.NewLine + plot.Model.Axes(1).Title + ": {4:0.0##E0}"
        End If
        If (Not IsNothing(SeriePhaseC)) Then
            SeriePhaseC.TrackerFormatString = plot.Model.Axes(0).Title + ": {2:F3}" + Environment.NewLine + plot.Model.Axes(1).Title + ": {4:0.0##E0}"
        End If

        If (Not IsNothing(serie)) Then
            plot.Model.Series.Add(serie)
        End If

        GoTo ExitProc

' GestError picks recovery: 1 retries the failing statement, 2 continues after it, and 0 falls
' through to ExitProc so the name is still popped.
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Adds one vertical line per entry of colors, all at X = 0 until positioned. Nothing is added
    ''' for a missing or empty series, which later makes ResetMarker and SetMarker return early.
    ''' </summary>
    Private Sub AddMarker(plot As Plot, serie As LineSeries)

        gcNomProc.Add("frmTimingShifting:AddMarker", Nothing, Nothing, Nothing)
        On Error GoTo ErrorHandler

        If (IsNothing(serie) OrElse Not serie.Points.Any) Then
            GoTo ExitProc
        End If

        Dim color As OxyColor
        For i = 0 To colors.Length - 1
            color = colors(i)
            plot.Model.Annotations.Add(New LineAnnotation() With
                   {
                   .Type = LineAnnotationType.Vertical,
                   .StrokeThickness = 2,
                   .Color = color,
                   .X = 0
                   }
            )
        Next

        GoTo ExitProc

ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Writes both line positions and point indices, annotations 0 to 3 matching markers 0 to 3.
    ''' </summary>
    Private Sub ResetMarker(plot As Plot, serie As LineSeries, markers As Integer())
        'Riposiziono marker non impostati
        If (Not plot.Model.Annotations.Any) Then Exit Sub
        ' OrderBy is stable, so this is the earliest point with the lowest Y, used for annotation
        ' 1. Its stored index is that of the first point sharing its X, which can differ when X
        ' values repeat.
        Dim pointA1 = serie.Points.OrderBy(Function(kvp) kvp.Y).FirstOrDefault
        CType(plot.Model.Annotations(1), LineAnnotation).X = pointA1.X
        markers(1) = serie.Points.IndexOf(serie.Points.Where(Function(kvp) kvp.X = pointA1.X).FirstOrDefault)

        ' Last after an ascending sort gives the highest point before the minimum, or the minimum
        ' itself when it is the first point. Ties resolve to the latest such point, which becomes marker A.
        Dim pointC2 = serie.Points.Take(serie.Points.IndexOf(pointA1)).OrderBy(Function(kvp) kvp.Y).DefaultIfEmpty(pointA1).Last
        CType(plot.Model.Annotations(0), LineAnnotation).X = pointC2.X
        markers(0) = serie.Points.IndexOf(serie.Points.Where(Function(kvp) kvp.X = pointC2.X).FirstOrDefault)

        ' The candidates run from marker A inclusive up to marker B exclusive, or are marker B
        ' alone when A and B coincide.
        Dim tempPoints = serie.Points.Skip(serie.Points.IndexOf(pointC2)).Take(Math.Max(Math.Abs(serie.Points.IndexOf(pointA1) - serie.Points.IndexOf(pointC2)), 1)).ToList()
        ' C1 targets a quarter of the X span from marker A to marker B, and C2 targets three
        ' quarters; distance ties go to the earlier point. Example: A at index 2 (X = 10) and B at
        ' index 6 (X = 18) give candidates 2 to 5; with X values 10, 12, 14, 16, the targets 12
        ' and 16 pick indices 3 and 5.
        Dim pointM2 As DataPoint, xValue = pointC2.X + Math.Abs(pointA1.X - pointC2.X) * 0.25
        pointM2 = tempPoints.OrderBy(Function(kvp) Math.Abs(kvp.X - xValue)).First()
        CType(plot.Model.Annotations(2), LineAnnotation).X = pointM2.X
        markers(2) = serie.Points.IndexOf(serie.Points.Where(Function(kvp) kvp.X = pointM2.X).FirstOrDefault)

        tempPoints = serie.Points.Skip(serie.Points.IndexOf(pointC2)).Take(Math.Max(Math.Abs(serie.Points.IndexOf(pointA1) - serie.Points.IndexOf(pointC2)), 1)).ToList()
        xValue = pointC2.X + Math.Abs(pointA1.X - pointC2.X) * 0.75
        pointM2 = tempPoints.OrderBy(Function(kvp) Math.Abs(kvp.X - xValue)).First()
        CType(plot.Model.Annotations(3), LineAnnotation).X = pointM2.X
        markers(3) = serie.Points.IndexOf(serie.Points.Where(Function(kvp) kvp.X = pointM2.X).FirstOrDefault)

        ' False redraws without re-reading series data, since only annotation positions changed.
        plot.Model.InvalidatePlot(False)
    End Sub

    ''' <summary>
    ''' Indices are not range-checked here. An index outside the series raises an error handled by
    ''' GestError, and with Resume Next the remaining lines are still placed.
    ''' </summary>
    Private Sub SetMarker(plot As Plot, markers As Integer(), serie As LineSeries)

        gcNomProc.Add("frmTimingShifting:SetMarker", Nothing, Nothing, Nothing)
        On Error GoTo ErrorHandler

        If (Not plot.Model.Annotations.Any) Then GoTo ExitProc

        CType(plot.Model.Annotations(0), LineAnnotation).X = serie.Points(markers(0)).X
        CType(plot.Model.Annotations(1), LineAnnotation).X = serie.Points(markers(1)).X
        CType(plot.Model.Annotations(2), LineAnnotation).X = serie.Points(markers(2)).X
        CType(plot.Model.Annotations(3), LineAnnotation).X = serie.Points(markers(3)).X

        plot.Model.InvalidatePlot(False)

        GoTo ExitProc

ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

End Class
