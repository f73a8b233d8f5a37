Imports CustomChart.CustomChart

''' <summary>
''' Chart of the demagnetizer panel: the current samples of one winding and phase against time,
''' with the discharge threshold as a flat line.
''' </summary>
Public Module MDPTDemagnetizer

    Public Sub PrepareChart(ByRef chart As CustomChart.CustomChart)
        chart.ChartSettings = MDChartHelpers.BaseChartSettings("Time (s)", "Current (A)", "##0.###", "##0.####")
    End Sub

    ''' <summary>
    ''' Draws the first Count samples (fewer when an array is shorter) as current against time.
    ''' With showThreshold, a second series at dischargeCurrent spans the same time range. A sample
    ''' set without values leaves the chart empty.
    ''' </summary>
    Public Sub RedrawGraph(ByRef chart As CustomChart.CustomChart, ByVal samples As structures.structResistances, ByVal dischargeCurrent As Double, ByVal showThreshold As Boolean)
        chart.RemoveAllSeries()
        If samples.CurrentMeas Is Nothing OrElse samples.TimeOfMeas Is Nothing Then Exit Sub

        Dim n As Integer = Math.Min(samples.Count, Math.Min(samples.CurrentMeas.Length, samples.TimeOfMeas.Length))
        If n <= 0 Then Exit Sub
        Dim t(n - 1) As Double
        Dim i(n - 1) As Double
        Array.Copy(samples.TimeOfMeas, t, n)
        Array.Copy(samples.CurrentMeas, i, n)

        Dim ca As struct_chartArea = chart.ChartArea
        ca.Markers.xvalueum = "s"
        ca.Markers.yvalueum = "A"
        chart.ChartArea = ca

        chart.AddSerie(MDChartHelpers.NewSerie("I", Color.Red, t, i))
        If showThreshold Then
            chart.AddSerie(MDChartHelpers.NewSerie("I discharge", Color.Green, New Double() {t(0), t(n - 1)}, New Double() {dischargeCurrent, dischargeCurrent}))
        End If
    End Sub

End Module
