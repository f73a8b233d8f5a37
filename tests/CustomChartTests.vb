Imports CustomChart

Public Class CustomChartTests

    ' 400 x 200 chart, default margins (left 50, right 20, top 20, bottom 40): plot 330 x 140.
    Private Shared Function NewChart(xs As Double(), ys As Double()) As CustomChart.CustomChart
        Dim chart As New CustomChart.CustomChart With {.Size = New Size(400, 200)}
        Dim s As New CustomChart.CustomChart.struct_serie
        s.color = Color.Red
        s.size = 1
        s.selectedcolor = Color.Blue
        s.selectedsize = 1
        s.visible = True
        s.numberofelements = xs.Length
        s.xvalues = xs
        s.yvalues = ys
        chart.AddSerie(s)
        Return chart
    End Function

    Private Shared Sub Linear(chart As CustomChart.CustomChart)
        Dim area = chart.ChartArea
        area.XAxis.logarithmic = False
        area.Yaxis.logarithmic = False
        chart.ChartArea = area
    End Sub

    Private Shared Function Argb(bmp As Bitmap, x As Integer, y As Integer) As Integer
        Return bmp.GetPixel(x, y).ToArgb()
    End Function

    ' True when the colour appears within 2 pixels of (x, y): lines are rasterised to +-1 pixel.
    Private Shared Function Near(bmp As Bitmap, x As Integer, y As Integer, c As Color) As Boolean
        For dx = -2 To 2
            For dy = -2 To 2
                If Argb(bmp, x + dx, y + dy) = c.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub DrawsSeriesAndSelectedPoint()
        ' Automatic linear axes pad 0..10 by 20 %: -1..11 on both axes.
        ' x 5 -> 50 + 6/12*330 = 215; y 5 -> 200 - 40 - 6/12*140 = 90.
        Dim chart = NewChart({0, 5, 10}, {0, 5, 10})
        Linear(chart)
        chart.SelectionMode = True
        chart.SeriesSelected(0) = True
        chart.SeriesPointSelected(0) = 1

        Using bmp = chart.GetBitmap()
            Assert.Equal(Color.Orange.ToArgb(), Argb(bmp, 215, 90))        ' enlarged selected marker
            Assert.Equal(Color.Green.ToArgb(), Argb(bmp, 215, 130))        ' left cursor through the point
            Assert.Equal(Color.Green.ToArgb(), Argb(bmp, 300, 90))         ' top cursor through the point
            Assert.True(Near(bmp, 146, 119, Color.Blue))                   ' selected series line, (0,0) to (5,5)
        End Using
    End Sub

    <Fact>
    Public Sub LogAxisPlacesDecadesEvenly()
        ' Manual log x axis 1..1000: 1, 10 and 100 sit at 0, 1/3 and 2/3 of 330 pixels.
        ' y linear 0..20, y = 10 -> row 200 - 40 - 70 = 90.
        Dim chart = NewChart({1, 10, 100}, {10, 10, 10})
        Dim area = chart.ChartArea
        area.XAxis.automatic = False
        area.XAxis.minvalue = 1
        area.XAxis.maxvalue = 1000
        area.Yaxis.logarithmic = False
        area.Yaxis.automatic = False
        area.Yaxis.minvalue = 0
        area.Yaxis.maxvalue = 20
        area.VerticalGrid.visible = False
        area.HorizontalGrid.visible = False
        area.Markers.visible = False
        chart.ChartArea = area

        Using bmp = chart.GetBitmap()
            Assert.Equal(Color.Red.ToArgb(), Argb(bmp, 100, 90))            ' between 1 (x=50) and 10 (x=160)
            Assert.Equal(Color.Red.ToArgb(), Argb(bmp, 230, 90))            ' between 10 and 100 (x=270)
            Assert.NotEqual(Color.Red.ToArgb(), Argb(bmp, 280, 90))         ' nothing past 100
        End Using
    End Sub

    <Fact>
    Public Sub SelectionModeWithoutSelectedSeriesDrawsNoSelection()
        Dim chart = NewChart({0, 5, 10}, {0, 5, 10})
        Linear(chart)
        chart.SelectionMode = True
        chart.SeriesPointSelected(0) = 1

        Using bmp = chart.GetBitmap()
            Assert.NotEqual(Color.Orange.ToArgb(), Argb(bmp, 215, 90))
            Assert.NotEqual(Color.Green.ToArgb(), Argb(bmp, 215, 130))
        End Using
    End Sub

    <Fact>
    Public Sub SelectedPointUsesItsOwnCustomMarker()
        ' Point 1 has a visible square marker, the last point none: the enlarged selected marker
        ' follows point 1's own marker.
        Dim chart = NewChart({0, 5, 10}, {0, 5, 10})
        Linear(chart)
        Dim settings = chart.ChartSettings
        Dim m(2) As CustomChart.CustomChart.struct_markers
        m(1).visible = True
        m(1).shape = CustomChart.CustomChart.enum_markershape.SQUARE_
        settings.Series(0).custommarkers = True
        settings.Series(0).markers = m
        settings.Series(0).hideline = True
        chart.ChartSettings = settings
        chart.SelectionMode = True
        chart.SeriesSelected(0) = True
        chart.SeriesPointSelected(0) = 1

        Using bmp = chart.GetBitmap()
            Assert.Equal(Color.Orange.ToArgb(), Argb(bmp, 222, 83))         ' inside the 18 px square
        End Using
    End Sub
End Class
