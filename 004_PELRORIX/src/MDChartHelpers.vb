Imports CustomChart.CustomChart

''' <summary>
''' Charts of the Rogowski coil panel (error or secondary phase against primary current) and of the
''' earth resistance panel (R, phase or Z against distance). Each Initialize call replaces the
''' chart's settings; each Redraw call replaces its series with the executed points of the item.
''' </summary>
Public Module MDChartHelpers

    ''' <summary>
    ''' The settings every panel chart shares, in the style of the report charts: white back,
    ''' dashed grids, round markers, automatic axes and no legend. Titles and number formats are
    ''' the caller's.
    ''' </summary>
    Friend Function BaseChartSettings(ByVal xTitle As String, ByVal yTitle As String, ByVal xFormat As String, ByVal yFormat As String) As struct_chart
        Dim cs As New struct_chart
        Dim titleFont As New Font("Tahoma", 8, FontStyle.Regular)

        cs.BackColor = Color.White
        cs.Borders.color = Color.DarkGray
        cs.Borders.size = 2
        cs.Borders.style = BordStyle.SOLID_
        cs.Borders.visible = True
        cs.SelectionMargins.bottom = 4
        cs.SelectionMargins.left = 4
        cs.SelectionMargins.top = 4
        cs.SelectionMargins.right = 4

        With cs.ChartArea
            .BackColor = Color.AntiqueWhite
            .Borders.color = Color.AntiqueWhite
            .Borders.size = 1
            .Borders.style = BordStyle.SOLID_
            .Borders.visible = True
            .HorizontalGrid.color = Color.LightGray
            .HorizontalGrid.size = 1
            .HorizontalGrid.style = Drawing2D.DashStyle.Dash
            .HorizontalGrid.visible = True
            .VerticalGrid = .HorizontalGrid
            .Margins.bottom = 40
            .Margins.left = 80
            .Margins.right = 50
            .Margins.top = 10
            .Markers.useseriecolor = True
            .Markers.bordercolor = Color.Blue
            .Markers.bordersize = 1
            .Markers.shape = enum_markershape.CIRCLE_
            .Markers.size = 5
            .Markers.visible = True
            .Markers.selectedbordercolor = Color.RoyalBlue
            .Markers.selectedcolor = Color.Orange
            .Markers.selectedshowvalue = True
            .Markers.xvalueformat = xFormat
            .Markers.yvalueformat = yFormat

            .XAxis.automatic = True
            .XAxis.visible = True
            .XAxis.color = Color.DarkGray
            .XAxis.size = 2
            .XAxis.majorticks.color = Color.DarkGray
            .XAxis.majorticks.lenght = 5
            .XAxis.majorticks.size = 2
            .XAxis.majorticks.visible = True
            .XAxis.minorticks.color = Color.Gray
            .XAxis.minorticks.lenght = 3
            .XAxis.minorticks.size = 1
            .XAxis.minorticks.visible = True
            .XAxis.numbers.color = Color.Black
            .XAxis.numbers.visible = True
            .XAxis.numticks = 10
            .XAxis.maxvalue = 1
            ' The Y axis takes every X setting above; only its format, tick count and title differ.
            .Yaxis = .XAxis
            .Yaxis.numticks = 5
            .XAxis.numbers.format = xFormat
            .Yaxis.numbers.format = yFormat

            .XAxis.title.backcolor = cs.BackColor
            .XAxis.title.font = titleFont
            .XAxis.title.forecolor = Color.Black
            .XAxis.title.visible = True
            .Yaxis.title = .XAxis.title
            .XAxis.title.text = xTitle
            .Yaxis.title.text = yTitle
        End With

        cs.GraphTitle.visible = False
        cs.Legend.visible = False
        cs.Legend.font = titleFont
        cs.SelectionMode = False
        Return cs
    End Function

    ''' <summary>
    ''' One line series named name; the arrays are copied, so the caller may reuse them.
    ''' </summary>
    Friend Function NewSerie(ByVal name As String, ByVal color As Color, ByVal xvalues() As Double, ByVal yvalues() As Double) As struct_serie
        Dim s As New struct_serie
        s.name = name
        s.color = color
        s.size = 1
        s.numberofelements = xvalues.Length
        s.xvalues = CType(xvalues.Clone, Double())
        s.yvalues = CType(yvalues.Clone, Double())
        s.selectedcolor = Color.Yellow
        s.selectedsize = 3
        s.visible = True
        Return s
    End Function

    Public Sub InitializeCTRogowskyChart(ByRef chart As CustomChart.CustomChart)
        chart.ChartSettings = BaseChartSettings("Current (A)", MDMessages.Combos(241), "##0.###", "##0.###")
    End Sub

    ''' <summary>
    ''' One point per executed measure, at its primary current: the secondary voltage error in %
    ''' (V100ERR_) or the secondary voltage phase in degrees (FIVSEC_). Points are sorted by
    ''' current so the line runs left to right. Without an executed measure the chart stays empty.
    ''' </summary>
    Public Sub RedrawCTRogowskyChart(ByRef chart As CustomChart.CustomChart, ByVal yAxis As CommonEnums.enum_CTROGOWSKI_YAXIS, ByVal item As structures.struct_CT_ROGOWSKI)
        Dim xs As New List(Of Double)
        Dim ys As New List(Of Double)

        chart.RemoveAllSeries()
        If item.Measures IsNot Nothing Then
            For Each m As structures.struct_ctrogowski_measures In item.Measures
                If m.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                    xs.Add(m.IPrim)
                    If yAxis = CommonEnums.enum_CTROGOWSKI_YAXIS.FIVSEC_ Then ys.Add(m.FiVSec) Else ys.Add(m.VErr100)
                End If
            Next
        End If

        Dim ca As struct_chartArea = chart.ChartArea
        If yAxis = CommonEnums.enum_CTROGOWSKI_YAXIS.FIVSEC_ Then
            ca.Yaxis.title.text = MDMessages.Combos(242)
            ca.Markers.yvalueum = "°"
        Else
            ca.Yaxis.title.text = MDMessages.Combos(241)
            ca.Markers.yvalueum = "%"
        End If
        ca.Markers.xvalueum = "A"
        chart.ChartArea = ca

        If xs.Count = 0 Then Exit Sub
        Dim x() As Double = xs.ToArray
        Dim y() As Double = ys.ToArray
        Array.Sort(x, y)
        chart.AddSerie(NewSerie("Rogowski", Color.Red, x, y))
    End Sub

    Public Sub InitializeGGEarthChart(ByRef chart As CustomChart.CustomChart)
        chart.ChartSettings = BaseChartSettings("Distance (m)", MDMessages.Combos(217), "##0.#", "##0.###")
    End Sub

    ''' <summary>
    ''' One point per executed test point, at its distance: R (RMIS_), the current phase (FI_) or Z
    ''' (ZMIS_). The points are the fall-of-potential curve; they are sorted by distance.
    ''' </summary>
    Public Sub RedrawGGEarthChart(ByRef chart As CustomChart.CustomChart, ByVal yAxis As structures.enum_GGEARTH_YAXIS, ByVal item As structures.struct_GGEARTH_RESISTANCE)
        Dim xs As New List(Of Double)
        Dim ys As New List(Of Double)

        chart.RemoveAllSeries()
        If item.TestPoints IsNot Nothing Then
            For Each p As structures.struct_GGEARTH In item.TestPoints
                If p.Evaluate.execution = structures.EXECUTION_.EXECUTED_ Then
                    xs.Add(p.Distance)
                    Select Case yAxis
                        Case structures.enum_GGEARTH_YAXIS.FI_ : ys.Add(p.IPhase)
                        Case structures.enum_GGEARTH_YAXIS.ZMIS_ : ys.Add(p.Z)
                        Case Else : ys.Add(p.R)
                    End Select
                End If
            Next
        End If

        Dim ca As struct_chartArea = chart.ChartArea
        Select Case yAxis
            Case structures.enum_GGEARTH_YAXIS.FI_
                ca.Yaxis.title.text = MDMessages.Combos(218)
                ca.Markers.yvalueum = "°"
            Case structures.enum_GGEARTH_YAXIS.ZMIS_
                ca.Yaxis.title.text = MDMessages.Combos(238)
                ca.Markers.yvalueum = "Ω"
            Case Else
                ca.Yaxis.title.text = MDMessages.Combos(217)
                ca.Markers.yvalueum = "Ω"
        End Select
        ca.Markers.xvalueum = "m"
        chart.ChartArea = ca

        If xs.Count = 0 Then Exit Sub
        Dim x() As Double = xs.ToArray
        Dim y() As Double = ys.ToArray
        Array.Sort(x, y)
        chart.AddSerie(NewSerie("Earth", Color.Blue, x, y))
    End Sub

End Module
