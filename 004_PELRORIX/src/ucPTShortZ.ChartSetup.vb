' Gives a chart on this user control one fixed appearance. A single method fills a local
' struct_chart with colours, borders, margins, grids, markers, axes, titles and a legend, and then
' hands the whole set to the chart in one final assignment. Every value is a constant, except the
' two axis titles, which come from the message table. Option Compare Text makes string comparisons
' in this file case-insensitive.
Option Compare Text

Imports CustomChart.CustomChart

Imports STSPrint.ServicePrint

Partial Public Class ucPTShortZ
  Inherits System.Windows.Forms.UserControl

#Region "Funzioni Private"

  ''' <summary>
  ''' Nothing is read from the chart. Its ChartSettings property is only written once, at the end,
  ''' and the chart reference itself is never replaced.
  ''' </summary>
  Private Sub PrepareChartFRSL(ByRef chart As CustomChart.CustomChart)
    Dim myChartSettings As New struct_chart
    myChartSettings.BackColor = Color.White
    myChartSettings.Borders.color = Color.DarkGray
    myChartSettings.Borders.size = 2
    myChartSettings.Borders.style = BordStyle.SOLID_
    myChartSettings.Borders.visible = True
    myChartSettings.SelectionMargins.bottom = 4
    myChartSettings.SelectionMargins.left = 4
    myChartSettings.SelectionMargins.top = 4
    myChartSettings.SelectionMargins.right = 4
    ' The plot area gets its own antique-white background and grey border, inside the white outer
    ' background set above.
    myChartSettings.ChartArea.BackColor = Color.AntiqueWhite
    myChartSettings.ChartArea.Borders.color = Color.Gray
    myChartSettings.ChartArea.Borders.size = 1
    myChartSettings.ChartArea.Borders.style = BordStyle.SOLID_
    myChartSettings.ChartArea.Borders.visible = True
    myChartSettings.ChartArea.BottomCursor.visible = False
    myChartSettings.ChartArea.HorizontalGrid.color = Color.LightGray
    myChartSettings.ChartArea.HorizontalGrid.size = 1
    myChartSettings.ChartArea.HorizontalGrid.style = Drawing2D.DashStyle.Dash
    myChartSettings.ChartArea.HorizontalGrid.visible = True
    myChartSettings.ChartArea.LeftCursor.color = Color.RoyalBlue
    myChartSettings.ChartArea.LeftCursor.position = 0
    myChartSettings.ChartArea.LeftCursor.size = 2
    myChartSettings.ChartArea.LeftCursor.visible = False
    ' The left margin of 80 is twice the bottom margin of 40, which leaves room for the Y axis
    ' numbers and the Y title beside them.
    myChartSettings.ChartArea.Margins.bottom = 40
    myChartSettings.ChartArea.Margins.left = 80
    myChartSettings.ChartArea.Margins.right = 50
    myChartSettings.ChartArea.Margins.top = 10
    myChartSettings.ChartArea.Markers.useseriecolor = True
    myChartSettings.ChartArea.Markers.color = Color.LightSkyBlue
    myChartSettings.ChartArea.Markers.bordercolor = Color.Blue
    myChartSettings.ChartArea.Markers.bordersize = 1
    myChartSettings.ChartArea.Markers.shape = enum_markershape.CIRCLE_
    myChartSettings.ChartArea.Markers.size = 5
    myChartSettings.ChartArea.Markers.visible = True
    myChartSettings.ChartArea.Markers.useseriecolor = True
    ' The selected marker's border reuses the left cursor colour, so this line must stay after the
    ' LeftCursor colour is set; changing that colour also changes the border.
    myChartSettings.ChartArea.Markers.selectedbordercolor = myChartSettings.ChartArea.LeftCursor.color
    myChartSettings.ChartArea.Markers.selectedcolor = Color.Orange
    myChartSettings.ChartArea.Markers.selectedshowvalue = True
    ' Marker values use .NET custom numeric formats. For example, 12.34 Hz shows as "12.3", and
    ' 0.04 Hz shows as "0" because at least one integer digit is always kept.
    myChartSettings.ChartArea.Markers.xvalueformat = "##0.#"
    ' The Y format keeps up to three decimals, so 1.23456 Ω shows as "1.235" and 2.5 shows as
    ' "2.5".
    myChartSettings.ChartArea.Markers.yvalueformat = "##0.###"
    myChartSettings.ChartArea.Markers.xvalueum = "Hz"
    myChartSettings.ChartArea.Markers.yvalueum = "Ω"

    myChartSettings.ChartArea.RightCursor.visible = False
    myChartSettings.ChartArea.TopCursor.color = Color.RoyalBlue
    myChartSettings.ChartArea.TopCursor.position = 0
    myChartSettings.ChartArea.TopCursor.size = 2
    myChartSettings.ChartArea.TopCursor.visible = False
    myChartSettings.ChartArea.VerticalGrid.color = Color.LightGray
    myChartSettings.ChartArea.VerticalGrid.size = 1
    myChartSettings.ChartArea.VerticalGrid.style = Drawing2D.DashStyle.Dash
    myChartSettings.ChartArea.VerticalGrid.visible = True
    ' With automatic scaling off, the X axis is given fixed limits below: minvalue 0, maxvalue 21
    ' and numticks 10.
    myChartSettings.ChartArea.XAxis.automatic = False
    myChartSettings.ChartArea.XAxis.color = Color.DarkGray
    myChartSettings.ChartArea.XAxis.logarithmic = False
    myChartSettings.ChartArea.XAxis.majorticks.color = Color.DarkGray
    myChartSettings.ChartArea.XAxis.majorticks.lenght = 5
    myChartSettings.ChartArea.XAxis.majorticks.size = 2
    myChartSettings.ChartArea.XAxis.majorticks.visible = True
    myChartSettings.ChartArea.XAxis.maxvalue = 21
    myChartSettings.ChartArea.XAxis.minorticks.color = Color.Gray
    myChartSettings.ChartArea.XAxis.minorticks.lenght = 3
    myChartSettings.ChartArea.XAxis.minorticks.size = 1
    myChartSettings.ChartArea.XAxis.minorticks.visible = True
    myChartSettings.ChartArea.XAxis.minvalue = 0
    myChartSettings.ChartArea.XAxis.numbers.color = Color.Black
    myChartSettings.ChartArea.XAxis.numbers.format = "##0.#"
    myChartSettings.ChartArea.XAxis.numbers.visible = True
    myChartSettings.ChartArea.XAxis.numticks = 10
    myChartSettings.ChartArea.XAxis.size = 2
    ' The title background copies the outer BackColor (white), so it only matches while this
    ' assignment stays after that colour is set.
    myChartSettings.ChartArea.XAxis.title.backcolor = myChartSettings.BackColor
    myChartSettings.ChartArea.XAxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
    myChartSettings.ChartArea.XAxis.title.forecolor = Color.Black
    ' The axis title text is looked up in the message table, so it changes with whatever that
    ' table holds at run time.
    myChartSettings.ChartArea.XAxis.title.text = MDMessages.Messages(196)
    myChartSettings.ChartArea.XAxis.title.visible = True

    ' Unlike the X axis, the Y axis has automatic scaling switched on, although minvalue 0 and
    ' maxvalue 100 are still filled in.
    myChartSettings.ChartArea.Yaxis.automatic = True
    myChartSettings.ChartArea.Yaxis.color = Color.DarkGray
    myChartSettings.ChartArea.Yaxis.logarithmic = False
    myChartSettings.ChartArea.Yaxis.majorticks.color = Color.DarkGray
    myChartSettings.ChartArea.Yaxis.majorticks.lenght = 5
    myChartSettings.ChartArea.Yaxis.majorticks.size = 2
    myChartSettings.ChartArea.Yaxis.majorticks.visible = True
    myChartSettings.ChartArea.Yaxis.maxvalue = 100
    myChartSettings.ChartArea.Yaxis.minorticks.color = Color.Gray
    myChartSettings.ChartArea.Yaxis.minorticks.lenght = 3
    myChartSettings.ChartArea.Yaxis.minorticks.size = 1
    myChartSettings.ChartArea.Yaxis.minorticks.visible = True
    myChartSettings.ChartArea.Yaxis.minvalue = 0
    myChartSettings.ChartArea.Yaxis.numbers.color = Color.Black
    myChartSettings.ChartArea.Yaxis.numbers.format = "##0.###"
    myChartSettings.ChartArea.Yaxis.numbers.visible = True
    myChartSettings.ChartArea.Yaxis.numticks = 5
    myChartSettings.ChartArea.Yaxis.size = 2
    myChartSettings.ChartArea.Yaxis.title.backcolor = myChartSettings.BackColor
    myChartSettings.ChartArea.Yaxis.title.font = New Font("Tahoma", 8, FontStyle.Regular)
    myChartSettings.ChartArea.Yaxis.title.forecolor = Color.Black
    myChartSettings.ChartArea.Yaxis.title.text = MDMessages.Messages(334)
    myChartSettings.ChartArea.Yaxis.title.visible = True

    myChartSettings.GraphTitle.backcolor = myChartSettings.BackColor
    myChartSettings.GraphTitle.font = New Font("Tahoma", 9, FontStyle.Regular)
    myChartSettings.GraphTitle.forecolor = Color.RoyalBlue
    ' The graph title is left empty and hidden, so only the axis titles and the legend label the
    ' plot.
    myChartSettings.GraphTitle.text = ""
    myChartSettings.GraphTitle.visible = False
    myChartSettings.Legend.visible = True
    myChartSettings.Legend.backcolor = Color.White
    myChartSettings.Legend.border.visible = True
    myChartSettings.Legend.border.color = Color.Black
    myChartSettings.Legend.border.size = 1
    myChartSettings.Legend.border.style = BordStyle.SOLID_
    myChartSettings.Legend.font = New Font("Tahoma", 10, FontStyle.Regular)
    ' The legend sits on the right with size 40, next to a right plot margin of 50.
    myChartSettings.Legend.position = enum_legendposition.RIGHT_
    myChartSettings.Legend.size = 40
    ' Selection is switched off, although selection margins and selected-marker colours are set
    ' above.
    myChartSettings.SelectionMode = False
    ' This one assignment is what passes every setting built above to the chart.
    chart.ChartSettings = myChartSettings
  End Sub

#End Region

End Class
