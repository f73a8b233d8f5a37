Public Class CustomChart

    ''' <summary>
    ''' Holds every chart setting and the series list as one value-type structure. Assigning or
    ''' returning it copies the scalar fields, but the Series array, each series' point arrays and
    ''' each Font are reference types that a plain copy would share, which is why ChartSettings,
    ''' ChartArea, AddSerie and the series setters go through Clone. The drawing methods also write
    ''' into it: DrawGrids replaces automatic axis limits and DrawSerie stores cursor pixel
    ''' positions.
    ''' </summary>
    Private m_chart As struct_chart

    ''' <summary>
    ''' Fills m_chart with the default look before the control is first painted. Series is left
    ''' Nothing, so a new chart has no data and SetGraphLimits applies its empty-chart ranges; both
    ''' axes start logarithmic and automatic, the legend starts hidden and every title text is
    ''' empty.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call
        With m_chart
            ' Colour of the outer rectangle that DrawBackGraph fills inside the selection margins;
            ' the strip outside those margins keeps the control's own BackColor, which OnPaint
            ' clears to.
            .BackColor = Color.White
            'Borders
            With .Borders
                ' Outer border: size is both the pen width and, halved and rounded by CInt, the
                ' inset DrawBackGraph applies so a wide pen stays inside the control; DrawTitles
                ' also adds size to push the titles inward.
                .color = Color.Red
                .size = 1
                .style = BordStyle.SOLID_
                .visible = True
            End With
            'maintitle
            With .GraphTitle
                ' Main title that DrawTitles centres at the top; the text starts empty and is set
                ' through GraphTitle or ChartSettings.
                .visible = True
                .backcolor = Color.AntiqueWhite
                .forecolor = Color.Blue
                .font = New Font("Tahoma", 12, FontStyle.Bold)
                .text = ""
            End With
            'charaArea
            With .ChartArea
                ' Fill colour of the plot rectangle inside Margins, painted by DrawAreaChart;
                ' DrawSerie also reuses it behind the selected-point value label so the text stays
                ' readable over lines and grid.
                .BackColor = Color.BlanchedAlmond
                'borders
                With .Borders
                    .visible = True
                    ' Chart-area border width in pixels: DrawAreaChart uses it as pen width and
                    ' inset, and the selection cursors in DrawSerie stop this many pixels short of
                    ' each plot edge so they do not cover the border.
                    .size = 2
                    .style = BordStyle.SOLID_
                End With
                'bottomcursor
                With .BottomCursor
                    .visible = False
                End With
                'grid
                With .HorizontalGrid
                    ' Horizontal grid lines mark y-axis values and are drawn by DrawGrids across
                    ' the full plot width with this colour, width and GDI+ dash style.
                    .visible = True
                    .color = Color.Gray
                    .size = 1
                    .style = Drawing2D.DashStyle.Dash
                End With
                With .LeftCursor
                    ' LeftCursor is the vertical line through the selected point; when it is
                    ' visible in selection mode, DrawSerie overwrites position with the point's
                    ' pixel x, so the 10 here is only a starting value.
                    .visible = True
                    .color = Color.Green
                    .position = 10
                    .size = 2
                End With
                'margins
                With .Margins
                    ' Pixel distances from each control edge to the plot rectangle. Xposition and
                    ' Yposition map data only into the space between them, so in a 400-pixel-wide
                    ' control left 50 and right 20 leave 330 pixels for the x range; the wider
                    ' left and bottom margins leave room for tick labels and axis titles.
                    .left = 50
                    .top = 20
                    .bottom = 40
                    .right = 20
                End With
                'markers
                With .Markers
                    ' When useseriecolor is True the chart-wide marker fill takes each series'
                    ' colour, and its selectedcolor while highlighted, instead of color;
                    ' DrawLegend follows the same rule.
                    .useseriecolor = True
                    .color = Color.LightSkyBlue
                    .bordercolor = Color.Blue
                    .bordersize = 1
                    .shape = enum_markershape.CIRCLE_
                    .visible = True
                    ' Marker side in pixels. Shapes are placed at x - CInt((size - 1) / 2), so
                    ' size 9 gives an offset of 4 and a box running from 4 pixels left of the
                    ' point to 5 pixels right of it.
                    .size = 9
                    ' selectedcolor and selectedbordercolor paint the double-size marker that
                    ' DrawSerie puts on the selected point in selection mode.
                    .selectedcolor = Color.Orange
                    .selectedbordercolor = Color.SaddleBrown
                    .selectedbordersize = 1
                    ' When True, DrawSerie writes the selected point's values next to it as y then
                    ' x separated by a semicolon, each passed through FormatValue with the formats
                    ' below and followed by its unit suffix string.
                    .selectedshowvalue = True
                    .xvalueformat = "##0.#"
                    .xvalueum = ""
                    .yvalueformat = "##0.###"
                    .yvalueum = ""
                End With
                'right cursor
                With .RightCursor
                    .visible = False
                End With
                'top cursor
                With .TopCursor
                    ' TopCursor is the horizontal line through the selected point; DrawSerie
                    ' likewise overwrites position with the point's pixel y.
                    .visible = True
                    .color = Color.Green
                    .position = 10
                    .size = 2
                End With
                'grid
                With .VerticalGrid
                    ' Vertical grid lines mark x-axis values: one per multiple within each decade
                    ' on a logarithmic axis, or one per GiveMeDelta step on a linear one.
                    .visible = True
                    .color = Color.Gray
                    .size = 1
                    .style = Drawing2D.DashStyle.Dash
                End With
                'x axis
                With .XAxis
                    .color = Color.DarkGray
                    ' With logarithmic True, point values are turned into Log10 before mapping and
                    ' non-positive values are pinned to the left edge; minvalue and maxvalue stay
                    ' in data units and ScaleLeft and ScaleWidth take their logarithms.
                    .logarithmic = True
                    ' automatic makes SetGraphLimits overwrite minvalue and maxvalue from the data
                    ' on every DrawGrids call, so the 0 and 100 set below only matter once
                    ' automatic is switched off.
                    .automatic = True
                    'majorticks
                    With .majorticks
                        .color = Color.Black
                        ' Tick lengths are pixels outward from the x axis line; the major length
                        ' also sets how far below the plot the x labels start.
                        .lenght = 5
                        .size = 2
                        .visible = True
                    End With
                    .maxvalue = 100
                    'minor ticks
                    With .minorticks
                        .visible = True
                        .color = Color.Green
                        .size = 2
                        .lenght = 3
                    End With
                    .minvalue = 0
                    'numbers
                    With .numbers
                        .color = Color.Black
                        ' Format string handed to FormatValue for the tick labels; it is applied
                        ' after FormatValue has scaled the number for its engineering suffix.
                        .format = "##0.##"
                        .visible = True
                    End With
                    ' numticks is the target count of intervals: GiveMeDelta divides the linear
                    ' span by it, and the linear grid loop tries multiples of the resulting step
                    ' from -numticks to +numticks.
                    .numticks = 10
                    .size = 2
                    .visible = True
                    'title
                    With .title
                        .visible = True
                        .backcolor = Color.AntiqueWhite
                        .forecolor = Color.Black
                        .font = New Font("Tahoma", 10, FontStyle.Regular)
                        .text = ""
                    End With
                End With
                'y axis
                With .Yaxis
                    .color = Color.DarkGray
                    .logarithmic = True
                    .automatic = True
                    'majorticks
                    With .majorticks
                        .color = Color.Black
                        .lenght = 5
                        .size = 2
                        .visible = True
                    End With
                    'minor ticks
                    With .minorticks
                        .visible = True
                        .color = Color.Green
                        .size = 2
                        .lenght = 3
                    End With
                    .maxvalue = 100
                    ' This overrides the visible = True set in the block above, so the y axis
                    ' starts with minor ticks hidden while the x axis shows them.
                    .minorticks.visible = False
                    .minvalue = 0
                    'numbers
                    With .numbers
                        .color = Color.Black
                        .format = "##0.##"
                        .visible = True
                    End With
                    .numticks = 10
                    .size = 2
                    .visible = True
                    'title
                    With .title
                        .visible = True
                        .backcolor = Color.AntiqueWhite
                        .forecolor = Color.Black
                        .font = New Font("Tahoma", 8, FontStyle.Regular)
                        .text = ""
                    End With
                End With
                With .SafeZone
                    ' The safe zone is a filled horizontal band between two y limits, drawn first
                    ' by DrawGrids so grid lines lie over it; the limits go to Yposition as given
                    ' and the result is clamped to the plot rectangle.
                    .Visible = False
                    .SafeColor = Color.Green
                    .SafeHighLimit = 0
                    .SafeLowLimit = 0
                End With
            End With
            'legend
            With .Legend
                ' The legend starts hidden. size is the legend box width in pixels, and RIGHT_ is
                ' the only position DrawLegend has a case for, so TOP_ draws no legend.
                .visible = False
                .backcolor = Color.White
                With .border
                    .color = Color.Black
                    .size = 2
                    .style = BordStyle.SOLID_
                End With
                .font = New Font("Tahoma", 10, FontStyle.Regular)
                .position = enum_legendposition.RIGHT_
                .size = 60
            End With
        End With 'm_chart

    End Sub
    Private Structure struct_scaling
        Dim scaleleft As Double
        Dim scaletop As Double
        Dim scaleheight As Double
        Dim scalewidth As Double
    End Structure

    Enum BordStyle
        NO_BORDER_ = 0
        SOLID_ = 1
        DASH_ = 2
        DOT_ = 3
    End Enum

    ''' <summary>
    ''' DrawSerie draws all four shapes for per-point markers, but the chart-wide marker path and
    ''' DrawLegend only have code for CIRCLE_ and SQUARE_, so the arrow shapes draw nothing there.
    ''' </summary>
    Enum enum_markershape
        CIRCLE_ = 0
        SQUARE_ = 1
        ARROWUP_ = 2
        ARROWDOWN_ = 3
    End Enum
    ''' <summary>
    ''' PIN_ is drawn as a plus-shaped cross with the knee point pen only; CIRCLE_ and SQUARE_ are
    ''' filled and then outlined.
    ''' </summary>
    Enum enum_kneepointstyle
        CIRCLE_ = 0
        PIN_ = 1
        SQUARE_ = 2
    End Enum
    Enum enum_legendposition
        TOP_ = 0
        RIGHT_ = 1
    End Enum

    ''' <summary>
    ''' Title settings shared by the main title and both axis titles. Clone copies each field; Font
    ''' is a class, so the clone refers to the same Font object rather than a new one.
    ''' </summary>
    Public Structure struct_title
        Implements ICloneable
        Dim visible As Boolean
        Dim text As String
        Dim backcolor As System.Drawing.Color
        Dim forecolor As System.Drawing.Color
        Dim font As System.Drawing.Font
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_title
            With Me
                temp.backcolor = .backcolor
                temp.font = .font
                temp.forecolor = .forecolor
                temp.text = .text
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' Band settings for DrawGrids; every field is a value type, so Clone yields a fully
    ''' independent copy.
    ''' </summary>
    Public Structure struct_safezone
        Implements ICloneable
        Dim Visible As Boolean
        Dim SafeColor As System.Drawing.Color
        Dim SafeHighLimit, SafeLowLimit As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_safezone
            With Me
                temp.SafeColor = .SafeColor
                temp.Visible = .Visible
                temp.SafeHighLimit = .SafeHighLimit
                temp.SafeLowLimit = .SafeLowLimit
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' Groups everything drawn inside and around the plot rectangle. Clone rebuilds it member by
    ''' member through each nested structure's Clone and returns it boxed as Object, so callers
    ''' CType it back to struct_chartArea.
    ''' </summary>
    Public Structure struct_chartArea
        Implements ICloneable
        Dim BackColor As System.Drawing.Color
        Dim Borders As struct_border
        Dim Margins As struct_margins
        Dim LeftCursor As struct_cursor
        Dim RightCursor As struct_cursor
        Dim TopCursor As struct_cursor
        Dim BottomCursor As struct_cursor
        Dim HorizontalGrid As struct_grid
        Dim VerticalGrid As struct_grid
        Dim XAxis As struct_axis
        Dim Yaxis As struct_axis
        Dim Markers As struct_markers
        Dim SafeZone As struct_safezone
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_chartArea
            With Me
                temp.BackColor = .BackColor
                temp.Borders = CType(.Borders.Clone, struct_border)
                temp.BottomCursor = CType(.BottomCursor.Clone, struct_cursor)
                temp.HorizontalGrid = CType(.HorizontalGrid.Clone, struct_grid)
                temp.LeftCursor = CType(.LeftCursor.Clone, struct_cursor)
                temp.Margins = CType(.Margins.Clone, struct_margins)
                temp.Markers = CType(.Markers.Clone, struct_markers)
                temp.RightCursor = CType(.RightCursor.Clone, struct_cursor)
                temp.TopCursor = CType(.TopCursor.Clone, struct_cursor)
                temp.VerticalGrid = CType(.VerticalGrid.Clone, struct_grid)
                temp.XAxis = CType(.XAxis.Clone, struct_axis)
                temp.Yaxis = CType(.Yaxis.Clone, struct_axis)
                temp.SafeZone = CType(.SafeZone.Clone, struct_safezone)
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' Marker settings used two ways: chart-wide in ChartArea.Markers, where every field applies,
    ''' and per point in struct_serie.markers, where DrawSerie reads only visible and shape and
    ''' still takes colours and size from the chart-wide copy.
    ''' </summary>
    Public Structure struct_markers
        Implements ICloneable
        Dim useseriecolor As Boolean
        Dim visible As Boolean
        Dim color As System.Drawing.Color
        Dim bordercolor As System.Drawing.Color
        Dim bordersize As Integer
        Dim shape As enum_markershape
        Dim size As Integer
        Dim selectedcolor As System.Drawing.Color
        Dim selectedbordercolor As System.Drawing.Color
        Dim selectedbordersize As Integer
        Dim selectedshowvalue As Boolean
        Dim xvalueformat As String
        Dim xvalueum As String
        Dim yvalueformat As String
        Dim yvalueum As String
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_markers
            With Me
                temp.useseriecolor = .useseriecolor
                temp.bordercolor = .bordercolor
                temp.bordersize = .bordersize
                temp.color = .color
                temp.shape = .shape
                temp.size = .size
                temp.visible = .visible
                temp.selectedcolor = .selectedcolor
                temp.selectedbordercolor = .selectedbordercolor
                temp.selectedbordersize = .selectedbordersize
                temp.selectedshowvalue = .selectedshowvalue
                temp.xvalueformat = .xvalueformat
                temp.xvalueum = .xvalueum
                temp.yvalueformat = .yvalueformat
                temp.yvalueum = .yvalueum
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' Legend settings. Clone copies the border fields one by one, which gives the same result as
    ''' struct_border.Clone; the font is shared by reference as in struct_title.
    ''' </summary>
    Public Structure struct_legend
        Implements ICloneable
        Dim border As struct_border
        Dim visible As Boolean
        Dim backcolor As System.Drawing.Color
        Dim font As System.Drawing.Font
        Dim position As enum_legendposition
        Dim size As Integer
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_legend
            With Me
                temp.border.color = .border.color
                temp.border.size = .border.size
                temp.border.style = .border.style
                temp.border.visible = .border.visible
                temp.backcolor = .backcolor
                temp.font = .font
                temp.position = .position
                temp.size = .size
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' Top-level chart state. AddSerie, RemoveSerieAt and RemoveAllSeries leave Series as Nothing,
    ''' not as an empty array, when no series remain, and each method that walks it tests Is Nothing
    ''' first; the list grows and shrinks one slot at a time with ReDim Preserve.
    ''' </summary>
    Public Structure struct_chart
        Implements ICloneable
        Dim SelectionMode As Boolean
        Dim SelectionMargins As struct_margins
        Dim BackColor As Color
        Dim Borders As struct_border
        Dim GraphTitle As struct_title
        Dim Legend As struct_legend
        Dim ChartArea As struct_chartArea
        Dim Series() As struct_serie
        ''' <summary>
        ''' Removes the series at idx by moving each later series down one slot and trimming the
        ''' last slot. With three series and idx 0, slot 1 moves to 0, slot 2 to 1, and the array
        ''' shrinks to two; removing the last of several only trims, and removing the only series
        ''' sets Series to Nothing.
        ''' </summary>
        Public Sub RemoveSerieAt(ByVal idx As Integer)
            Dim i As Integer
            If Series Is Nothing Then Exit Sub
            'shift the element
            If idx < Series.Length - 1 Then
                For i = idx + 1 To Series.Length - 1
                    ' Each moved series is cloned, so the slot it lands in gets its own copies of
                    ' the point and marker arrays.
                    Series(i - 1) = Series(i).Clone
                Next
                ' After the shift the last slot duplicates its neighbour, so lowering the upper
                ' bound by one drops it.
                ReDim Preserve Series(Series.Length - 2)
            Else
                If Series.Length > 1 Then
                    ReDim Preserve Series(Series.Length - 2)
                Else
                    ' Series becomes Nothing rather than a zero-length array, because SeriesCount,
                    ' DrawSeries and the other readers treat Nothing as the empty case.
                    Series = Nothing
                End If
            End If
        End Sub
        Public Sub RemoveAllSeries()
            Series = Nothing
        End Sub
        ''' <summary>
        ''' Stores a clone of s, so later changes to the caller's xvalues or yvalues arrays do not
        ''' reach the chart. struct_serie.Clone calls Clone on both point arrays, so s needs both
        ''' set before it is added.
        ''' </summary>
        Public Sub AddSerie(ByVal s As struct_serie)
            If Series Is Nothing Then
                ReDim Series(0)
                Series(0) = CType(s.Clone, struct_serie)
            Else
                ' ReDim Preserve with an upper bound equal to the old length adds one slot: two
                ' series at 0 and 1 become slots 0 to 2, and the new clone goes into slot 2.
                ReDim Preserve Series(Series.Length)
                Series(Series.Length - 1) = CType(s.Clone, struct_serie)
            End If
        End Sub
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_chart
            Dim i As Integer
            ' Starting from Nothing gives every field its default value before the copies below
            ' fill it.
            temp = Nothing
            With Me
                temp.BackColor = .BackColor
                temp.Borders = CType(.Borders.Clone, struct_border)
                temp.ChartArea = CType(.ChartArea.Clone, struct_chartArea)
                temp.GraphTitle = CType(.GraphTitle.Clone, struct_title)
                temp.Legend = CType(.Legend.Clone, struct_legend)
                temp.SelectionMargins = CType(.SelectionMargins.Clone, struct_margins)
                temp.SelectionMode = .SelectionMode
                ' A Nothing series list stays Nothing; otherwise a new array of the same length is
                ' filled with per-series clones, so the copy shares no point arrays with this
                ' chart.
                If .Series Is Nothing Then
                    temp.Series = Nothing
                Else
                    ReDim temp.Series(.Series.Length - 1)
                    For i = 0 To .Series.Length - 1
                        temp.Series(i) = CType(.Series(i).Clone, struct_serie)
                    Next
                End If
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' Axis settings. minvalue and maxvalue are always in data units, even for a logarithmic axis;
    ''' the Scale properties take Log10 of them when logarithmic is set.
    ''' </summary>
    Public Structure struct_axis
        Implements ICloneable
        Dim visible As Boolean
        Dim automatic As Boolean
        Dim color As Color
        Dim size As Integer
        Dim logarithmic As Boolean
        Dim minvalue As Double
        Dim maxvalue As Double
        Dim numbers As struct_numbers
        Dim numticks As Integer
        Dim majorticks As struct_tick
        Dim minorticks As struct_tick
        Dim title As struct_title
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_axis
            With Me
                temp.automatic = .automatic
                temp.color = .color
                temp.logarithmic = .logarithmic
                temp.majorticks = CType(.majorticks.Clone, struct_tick)
                temp.maxvalue = .maxvalue
                temp.minorticks = CType(.minorticks.Clone, struct_tick)
                temp.minvalue = .minvalue
                temp.numbers = CType(.numbers.Clone, struct_numbers)
                temp.numticks = .numticks
                temp.size = .size
                temp.title = CType(.title.Clone, struct_title)
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' Tick mark style; lenght is the pixel length of the mark outward from the axis line.
    ''' </summary>
    Public Structure struct_tick
        Implements ICloneable
        Dim visible As Boolean
        Dim color As Color
        Dim lenght As Integer
        Dim size As Integer
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_tick
            With Me
                temp.color = .color
                temp.lenght = .lenght
                temp.size = .size
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure
    Public Structure struct_numbers
        Implements ICloneable
        Dim visible As Boolean
        Dim color As Color
        Dim format As String
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_numbers
            With Me
                temp.color = .color
                temp.format = .format
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' style is a GDI+ DashStyle copied straight onto the grid pen by DrawGrids.
    ''' </summary>
    Public Structure struct_grid
        Implements ICloneable
        Dim visible As Boolean
        Dim color As Color
        Dim style As System.Drawing.Drawing2D.DashStyle
        Dim size As Integer
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_grid
            With Me
                temp.color = .color
                temp.size = .size
                temp.style = .style
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure
    Public Structure struct_border
        Implements ICloneable
        Dim visible As Boolean
        Dim color As Color
        Dim style As BordStyle
        Dim size As Integer
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_border
            With Me
                temp.color = .color
                temp.size = .size
                temp.style = .style
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' Margins in pixels; all four are integers, so a plain structure copy is already independent,
    ''' which is why ChartAreaMargins returns and stores it without Clone.
    ''' </summary>
    Public Structure struct_margins
        Implements ICloneable
        Dim left As Integer
        Dim right As Integer
        Dim bottom As Integer
        Dim top As Integer
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_margins
            With Me
                temp.bottom = .bottom
                temp.left = .left
                temp.right = .right
                temp.top = .top
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' One data series. xvalues and yvalues are parallel arrays, and numberofelements, not the
    ''' array lengths, decides how many points DrawSerie and SetGraphLimits read, so both arrays,
    ''' and markers when custommarkers is set, need at least that many entries. selectedpointidx
    ''' indexes the same arrays for the highlighted point.
    ''' </summary>
    Public Structure struct_serie
        Implements ICloneable
        Dim name As String
        Dim index As Integer
        Dim color As Color
        Dim size As Integer
        Dim numberofelements As Double
        Dim xvalues() As Double
        Dim yvalues() As Double
        Dim selected As Boolean
        Dim selectedcolor As Color
        Dim selectedsize As Integer
        Dim selectedpointidx As Integer
        Dim visible As Boolean
        Dim kneepoint As struct_kneepoint
        Dim hideline As Boolean
        Dim custommarkers As Boolean
        Dim markers() As struct_markers
        ''' <summary>
        ''' Array.Clone copies elements one level deep; for Double arrays and arrays of
        ''' struct_markers that is a full value copy, so the clone shares no point data with the
        ''' source.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_serie
            With Me
                temp.name = .name
                temp.color = .color
                temp.index = .index
                temp.numberofelements = .numberofelements
                temp.selected = .selected
                temp.selectedcolor = .selectedcolor
                temp.selectedpointidx = .selectedpointidx
                temp.selectedsize = .selectedsize
                temp.size = .size
                temp.xvalues = CType(.xvalues.Clone, Double())
                temp.yvalues = CType(.yvalues.Clone, Double())
                temp.visible = .visible
                temp.kneepoint = .kneepoint.Clone
                temp.hideline = .hideline
                temp.custommarkers = .custommarkers
                If .markers Is Nothing Then
                    temp.markers = Nothing
                Else
                    temp.markers = CType(.markers.Clone, struct_markers())
                End If
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' Knee point marker for one series. It is drawn only when both valid and visible are True;
    ''' positionx and positiony are in data units and go through the same logarithm and pinning
    ''' rules as the points.
    ''' </summary>
    Public Structure struct_kneepoint
        Implements ICloneable
        Dim useseriecolor As Boolean
        Dim visible As Boolean
        Dim valid As Boolean
        Dim color As Color
        Dim bordercolor As Color
        Dim bordersize As Integer
        Dim positionx As Double
        Dim positiony As Double
        Dim shape As enum_kneepointstyle
        Dim size As Integer
        Dim selectedcolor As Color
        Dim selectedbordercolor As Color
        Dim selectedbordersize As Integer
        Dim selectedshowvalue As Boolean
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_kneepoint
            With Me
                temp.useseriecolor = .useseriecolor
                temp.bordercolor = .bordercolor
                temp.bordersize = .bordersize
                temp.color = .color
                temp.shape = .shape
                temp.size = .size
                temp.visible = .visible
                temp.valid = .valid
                temp.positionx = .positionx
                temp.positiony = .positiony
                temp.selectedcolor = .selectedcolor
                temp.selectedbordercolor = .selectedbordercolor
                temp.selectedbordersize = .selectedbordersize
                temp.selectedshowvalue = .selectedshowvalue
            End With
            Return temp
        End Function
    End Structure
    ''' <summary>
    ''' Cursor line style; position receives the pixel coordinate of the selected point from
    ''' DrawSerie, x for LeftCursor and y for TopCursor.
    ''' </summary>
    Public Structure struct_cursor
        Implements ICloneable
        Dim visible As Boolean
        Dim position As Integer
        Dim color As Color
        Dim size As Integer
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As struct_cursor
            With Me
                temp.color = .color
                temp.position = .position
                temp.size = .size
                temp.visible = .visible
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' Whole-chart snapshot: the getter returns a clone and the setter stores one, so neither side
    ''' can change the other's series arrays afterwards.
    ''' </summary>
    Public Property ChartSettings() As struct_chart
        Get
            Return CType(m_chart.Clone, struct_chart)
        End Get
        Set(ByVal Value As struct_chart)
            m_chart = CType(Value.Clone, struct_chart)
        End Set
    End Property
    ''' <summary>
    ''' Reads and replaces only the ChartArea part, by clone; this is how callers read the cursor
    ''' positions DrawSerie wrote.
    ''' </summary>
    Public Property ChartArea() As struct_chartArea
        Get
            Return CType(m_chart.ChartArea.Clone, struct_chartArea)
        End Get
        Set(ByVal Value As struct_chartArea)
            m_chart.ChartArea = CType(Value.Clone, struct_chartArea)
        End Set
    End Property

    ''' <summary>
    ''' Pixel height left for the plot after both selection margins and both chart-area margins.
    ''' Example: Height 300, selection margins 0, chart margins top 20 and bottom 40 give 240.
    ''' DrawGrids clamps the safe zone with it; Yposition ignores the selection margins, so the two
    ''' spans match only while those are zero.
    ''' </summary>
    Public ReadOnly Property ChartAreaHeight() As Integer
        Get
            Return (MyBase.Height - m_chart.SelectionMargins.top - m_chart.SelectionMargins.bottom - m_chart.ChartArea.Margins.top - m_chart.ChartArea.Margins.bottom)
        End Get
    End Property
    ''' <summary>
    ''' Width counterpart of ChartAreaHeight: Width 400 with chart margins left 50 and right 20 and
    ''' no selection margins gives 330.
    ''' </summary>
    Public ReadOnly Property ChartAreaWidth() As Integer
        Get
            Return (MyBase.Width - m_chart.SelectionMargins.left - m_chart.SelectionMargins.right - m_chart.ChartArea.Margins.left - m_chart.ChartArea.Margins.right)
        End Get
    End Property
    ''' <summary>
    ''' The getter returns the stored title as a structure copy without Clone, so its Font is the
    ''' same object the chart uses; the setter clones.
    ''' </summary>
    Public Property GraphTitle() As struct_title
        Get
            Return m_chart.GraphTitle
        End Get
        Set(ByVal Value As struct_title)
            m_chart.GraphTitle = CType(Value.Clone, struct_title)
        End Set
    End Property
    ''' <summary>
    ''' These forwarders leave the resizing and cloning to the struct_chart list methods.
    ''' </summary>
    Public Sub RemoveAt(ByVal idx As Integer)
        m_chart.RemoveSerieAt(idx)
    End Sub
    Public Sub RemoveAllSeries()
        m_chart.RemoveAllSeries()
    End Sub
    Public Sub AddSerie(ByVal s As struct_serie)
        m_chart.AddSerie(s)
    End Sub
    ''' <summary>
    ''' In selection mode the selected series is drawn last with its selectedcolor and selectedsize,
    ''' and its selectedpointidx point gets cursors, an enlarged marker and an optional value label.
    ''' </summary>
    Public Property SelectionMode() As Boolean
        Get
            Return (m_chart.SelectionMode)
        End Get
        Set(ByVal Value As Boolean)
            m_chart.SelectionMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero when the list is Nothing, otherwise the array length.
    ''' </summary>
    Public ReadOnly Property SeriesCount() As Integer
        Get
            If m_chart.Series Is Nothing Then Return 0
            Return (m_chart.Series.Length)
        End Get
    End Property

    ''' <summary>
    ''' Default property, so chart(i) reads or writes the x values of series i. index is untyped, so
    ''' any value that converts to an array index works. The getter returns the stored array itself,
    ''' so writing into it changes the chart directly; the setter stores a copy, or Nothing. With no
    ''' series, Series is Nothing and the access raises NullReferenceException.
    ''' </summary>
    Default Public Property SeriesX(ByVal index) As Double()
        Get
            Return m_chart.Series(index).xvalues
        End Get
        Set(ByVal Value As Double())
            If Value Is Nothing Then
                m_chart.Series(index).xvalues = Nothing
            Else
                m_chart.Series(index).xvalues = CType(Value.Clone(), Double())
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same contract as SeriesX for the y values: the getter hands out the live array, the setter
    ''' stores a copy or Nothing.
    ''' </summary>
    Public Property SeriesY(ByVal index) As Double()
        Get
            Return m_chart.Series(index).yvalues
        End Get
        Set(ByVal Value As Double())
            If Value Is Nothing Then
                m_chart.Series(index).yvalues = Nothing
            Else
                m_chart.Series(index).yvalues = CType(Value.Clone(), Double())
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns -1 when there are no series or none is selected. Otherwise it returns the first
    ''' series flagged as selected.
    ''' </summary>
    Public ReadOnly Property SeriesSelectedIndex() As Integer
        Get
            Dim i As Integer
            If m_chart.Series Is Nothing Then Return -1
            For i = 0 To m_chart.Series.Length - 1
                If m_chart.Series(i).selected Then
                    Return i
                End If
            Next
            Return -1
        End Get
    End Property
    ''' <summary>
    ''' The setter first clears selected on every series, then sets the flag for index, so at most
    ''' one series is flagged afterwards and assigning False clears them all. Example: with series 1
    ''' selected, SeriesSelected(2) = True leaves only series 2 selected.
    ''' </summary>
    Public Property SeriesSelected(ByVal index As Integer) As Boolean
        Get
            Return (m_chart.Series(index).selected)
        End Get
        Set(ByVal Value As Boolean)
            Dim i As Integer
            If m_chart.Series Is Nothing Then Exit Property
            For i = 0 To m_chart.Series.Length - 1
                m_chart.Series(i).selected = False
            Next
            m_chart.Series(index).selected = Value
        End Set
    End Property

    ''' <summary>
    ''' Index into the series' xvalues and yvalues of the point highlighted in selection mode;
    ''' DrawSerie reads both arrays at this index, so it must lie inside both.
    ''' </summary>
    Public Property SeriesPointSelected(ByVal index As Integer) As Integer
        Get
            Return (m_chart.Series(index).selectedpointidx)
        End Get
        Set(ByVal Value As Integer)
            If m_chart.Series Is Nothing Then Exit Property
            m_chart.Series(index).selectedpointidx = Value
        End Set
    End Property
    Public Property ChartAreaMargins() As struct_margins
        Get
            Return (m_chart.ChartArea.Margins)
        End Get
        Set(ByVal Value As struct_margins)
            m_chart.ChartArea.Margins = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets and sets the legend as plain structure copies without Clone; the assignment copies
    ''' every value field and only the Font reference is shared.
    ''' </summary>
    Public Property Legend() As struct_legend
        Get
            Return m_chart.Legend
        End Get
        Set(ByVal Value As struct_legend)
            m_chart.Legend = Value
        End Set
    End Property
    Public Property LegendBackColor() As System.Drawing.Color
        Get
            Return (m_chart.Legend.backcolor)
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_chart.Legend.backcolor = Value
        End Set
    End Property
    ''' <summary>
    ''' Width in pixels of the legend box; DrawLegend anchors the box this far in from the right
    ''' selection margin plus a 2-pixel gap.
    ''' </summary>
    Public Property LegendSize() As Integer
        Get
            Return (m_chart.Legend.size)
        End Get
        Set(ByVal Value As Integer)
            m_chart.Legend.size = Value
        End Set
    End Property
    Public Property LegendVisible() As Boolean
        Get
            Return (m_chart.Legend.visible)
        End Get
        Set(ByVal Value As Boolean)
            m_chart.Legend.visible = Value
        End Set
    End Property

    ''' <summary>
    ''' The per-series properties below index Series directly, so a missing list or an out-of-range
    ''' index raises the usual array exceptions, and changes show on the next paint.
    ''' </summary>
    Public Property SeriesColor(ByVal index As Integer) As System.Drawing.Color
        Get
            Return (m_chart.Series(index).color)
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_chart.Series(index).color = Value
        End Set
    End Property
    ''' <summary>
    ''' Line width in pixels of the series pen while the series is not highlighted.
    ''' </summary>
    Public Property SeriesSize(ByVal index As Integer) As Integer
        Get
            Return (m_chart.Series(index).size)
        End Get
        Set(ByVal Value As Integer)
            m_chart.Series(index).size = Value
        End Set
    End Property
    Public Property SeriesSelectedColor(ByVal index As Integer) As System.Drawing.Color
        Get
            Return (m_chart.Series(index).selectedcolor)
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_chart.Series(index).selectedcolor = Value
        End Set
    End Property
    ''' <summary>
    ''' Used in place of SeriesSize, and SeriesSelectedColor in place of SeriesColor, while
    ''' selection mode highlights this series.
    ''' </summary>
    Public Property SeriesSelectedSize(ByVal index As Integer) As Integer
        Get
            Return (m_chart.Series(index).selectedsize)
        End Get
        Set(ByVal Value As Integer)
            m_chart.Series(index).selectedsize = Value
        End Set
    End Property
    ''' <summary>
    ''' numberofelements is a Double in struct_serie; this property converts it to and from Integer,
    ''' and the value caps how many points are drawn and scanned regardless of the array lengths.
    ''' </summary>
    Public Property SeriesNumberOfElements(ByVal index As Integer) As Integer
        Get
            Return (m_chart.Series(index).numberofelements)
        End Get
        Set(ByVal Value As Integer)
            m_chart.Series(index).numberofelements = Value
        End Set
    End Property


    ''' <summary>
    ''' Paints the outer chart background and border, both inset by SelectionMargins. The fill is
    ''' one pixel narrower and shorter than the space between the margins, and the border rectangle
    ''' is inset by half the pen width so a thick pen stays inside. Example: border size 2 gives
    ''' CInt(1) = 1 pixel of inset at the top left and a width of Width - 3 minus the left and right
    ''' selection margins.
    ''' </summary>
    Public Sub DrawBackGraph(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim mypen As System.Drawing.Pen
        Dim mysolidbrush As New SolidBrush(m_chart.BackColor)
        With Me
            e.Graphics.FillRectangle(mysolidbrush, m_chart.SelectionMargins.left, m_chart.SelectionMargins.top, MyBase.Width - 1 - m_chart.SelectionMargins.left - m_chart.SelectionMargins.right, MyBase.Height - 1 - m_chart.SelectionMargins.top - m_chart.SelectionMargins.bottom)
            If m_chart.Borders.visible Then
                mypen = New Pen(m_chart.Borders.color, CType(m_chart.Borders.size, Single))
                e.Graphics.DrawRectangle(mypen, m_chart.SelectionMargins.left + CInt(m_chart.Borders.size / 2), _
                   m_chart.SelectionMargins.top + CInt(m_chart.Borders.size / 2), MyBase.Width - 1 - CInt(m_chart.Borders.size / 2) - 1 - m_chart.SelectionMargins.left - m_chart.SelectionMargins.right, MyBase.Height - 1 - CInt(m_chart.Borders.size / 2) - 1 - m_chart.SelectionMargins.top - m_chart.SelectionMargins.bottom)
            End If
        End With
    End Sub
    'only after undrawasxis
    Public Sub DrawSeries(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Draws every visible series over the plot. With selection mode on, a flagged series is
        ' skipped in the loop and drawn once at the end so it lands on top; serieSelectedIdx keeps
        ' the last flagged index, and the SeriesSelected setter leaves at most one. With selection
        ' mode off the flags are ignored and series are drawn in array order. Redraw and GetBitmap
        ' call it after DrawGrids, which sets the axis limits the pixel mapping uses.
        Dim i As Integer
        Dim serieSelectedIdx As Integer
        serieSelectedIdx = -1
        If m_chart.Series Is Nothing Then Exit Sub
        For i = 0 To m_chart.Series.Length - 1
            If m_chart.SelectionMode And m_chart.Series(i).selected Then
                serieSelectedIdx = i
            Else
                If m_chart.Series(i).visible Then DrawSerie(i, e)
            End If
        Next
        If serieSelectedIdx < 0 Then Exit Sub
        'draw the selected one
        If m_chart.Series(serieSelectedIdx).visible Then DrawSerie(serieSelectedIdx, e)
    End Sub
    ''' <summary>
    ''' Replaces the Graphics clip with rect. DrawSerie clips to the plot rectangle before drawing
    ''' and restores a whole-control clip at the end, so lines and markers outside the axis range
    ''' are cut at the plot edge without limiting the drawing that follows.
    ''' </summary>
    Private Sub ClipRegion(ByVal rect As Rectangle, ByVal e As System.Windows.Forms.PaintEventArgs)

        'here we can add the clipping of the graphics
        Dim r As New System.Drawing.Region(rect)
        e.Graphics.Clip = r
    End Sub
    'serie selected
    Public Sub DrawSerie(ByVal index As Integer, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Draws one series: a line segment and a start-point marker for each consecutive pair, the
        ' last point's marker, the knee point, and in selection mode the cursors, enlarged marker
        ' and value label for the selected point. All pixel positions come from Xposition and
        ' Yposition, with Log10 applied first on logarithmic axes. The series needs at least one
        ' point, because the last-point step reads index numberofelements - 1.
        Dim markersize, kneepointsize, markerbordersize As Integer
        Dim i, x1, y1, x2, y2 As Integer
        Dim x0, y0 As Integer
        Dim X, Y As Double
        ' Line pen and marker tools are built from the series and chart-wide settings, then
        ' recoloured below for the selection state.
        Dim Pserie As New Pen(m_chart.Series(index).color, CType(m_chart.Series(index).size, Single))
        Pserie.DashStyle = Drawing2D.DashStyle.Solid
        Dim BMarker As New SolidBrush(m_chart.Series(index).color)
        Dim PMarkerBorder As New Pen(m_chart.ChartArea.Markers.bordercolor, CType(m_chart.ChartArea.Markers.bordersize, Single))
        PMarkerBorder.DashStyle = Drawing2D.DashStyle.Solid
        Dim BMarkerColor As New SolidBrush(m_chart.ChartArea.Markers.color)
        Dim Fstring As System.Drawing.Font
        Dim BString As SolidBrush


        ' Fill colour for normal markers: the series colour when useseriecolor is set, otherwise
        ' the chart-wide marker colour.
        If m_chart.ChartArea.Markers.useseriecolor Then
            BMarkerColor.Color = m_chart.Series(index).color
        Else
            BMarkerColor.Color = m_chart.ChartArea.Markers.color
        End If
        'kneepoint
        Dim PKneepoint As New Pen(m_chart.Series(index).kneepoint.bordercolor, CType(m_chart.Series(index).kneepoint.bordersize, Single))
        PKneepoint.DashStyle = Drawing2D.DashStyle.Solid
        Dim BKneepoint As New SolidBrush(m_chart.Series(index).kneepoint.color)
        If m_chart.Series(index).kneepoint.useseriecolor Then
            BKneepoint.Color = m_chart.Series(index).color
        Else
            BKneepoint.Color = m_chart.Series(index).kneepoint.color
        End If


        ' Clip to the plot rectangle shrunk by one pixel on every side so the series never draws
        ' over the chart-area border. Example: Width 400 with margins left 50 and right 20 gives x
        ' 51 and width 328.
        ClipRegion(New Rectangle(m_chart.ChartArea.Margins.left + 1, m_chart.ChartArea.Margins.top + 1, MyBase.Width - m_chart.ChartArea.Margins.left - m_chart.ChartArea.Margins.right - 2, MyBase.Height - m_chart.ChartArea.Margins.top - m_chart.ChartArea.Margins.bottom - 2), e)


        ' A selected series in selection mode switches its line to selectedcolor and selectedsize,
        ' and its marker fill to a selected colour chosen by the same useseriecolor rule.
        If m_chart.SelectionMode And m_chart.Series(index).selected Then
            Pserie.Color = m_chart.Series(index).selectedcolor
            Pserie.Width = CType(m_chart.Series(index).selectedsize, Single)
            If m_chart.ChartArea.Markers.useseriecolor Then
                BMarkerColor.Color = m_chart.Series(index).selectedcolor
            Else
                BMarkerColor.Color = m_chart.ChartArea.Markers.selectedcolor
            End If
        End If
        ' Marker size goes into a local because the selected-point step doubles it without
        ' touching the stored setting.
        markersize = m_chart.ChartArea.Markers.size
        kneepointsize = m_chart.Series(index).kneepoint.size
        markerbordersize = m_chart.ChartArea.Markers.bordersize
        'lines
        For i = 1 To m_chart.Series(index).numberofelements - 1
            ' On a logarithmic axis Log10 of a non-positive value has no finite result, so such
            ' points are pinned to the left plot edge and positive values are mapped as their
            ' Log10. Example: on a 1 to 1000 axis, x = 100 is passed to Xposition as 2, two thirds
            ' of the way across.
            If m_chart.ChartArea.XAxis.logarithmic Then
                If m_chart.Series(index).xvalues(i - 1) <= 0 Then
                    x1 = m_chart.ChartArea.Margins.left
                Else
                    x1 = Xposition(Math.Log10(m_chart.Series(index).xvalues(i - 1)))
                End If
                If m_chart.Series(index).xvalues(i) <= 0 Then
                    x2 = m_chart.ChartArea.Margins.left
                Else
                    x2 = Xposition(Math.Log10(m_chart.Series(index).xvalues(i)))
                End If
            Else
                x1 = Xposition(m_chart.Series(index).xvalues(i - 1))
                x2 = Xposition(m_chart.Series(index).xvalues(i))
            End If
            ' Same rule vertically: a non-positive y on a logarithmic axis goes to the bottom plot
            ' edge, Height minus the bottom margin.
            If m_chart.ChartArea.Yaxis.logarithmic Then
                If m_chart.Series(index).yvalues(i - 1) <= 0 Then
                    y1 = MyBase.Height - m_chart.ChartArea.Margins.bottom
                Else
                    y1 = Yposition(Math.Log10(m_chart.Series(index).yvalues(i - 1)))
                End If
                If m_chart.Series(index).yvalues(i) <= 0 Then
                    y2 = MyBase.Height - m_chart.ChartArea.Margins.bottom
                Else
                    y2 = Yposition(Math.Log10(m_chart.Series(index).yvalues(i)))
                End If
            Else
                y1 = Yposition(m_chart.Series(index).yvalues(i - 1))
                y2 = Yposition(m_chart.Series(index).yvalues(i))
            End If
            'draw curve
            If Not m_chart.Series(index).hideline Then
                e.Graphics.DrawLine(Pserie, x1, y1, x2, y2)
            End If
            'draw markers
            If m_chart.Series(index).custommarkers Then
                'per ogni marker
                If m_chart.Series(index).markers(i - 1).visible = True Then
                    ' Per-point markers take visibility and shape from markers(i - 1), but the
                    ' fill, the border pen and the size stay chart-wide, so markers must have at
                    ' least numberofelements entries.
                    If m_chart.Series(index).markers(i - 1).shape = enum_markershape.SQUARE_ Then
                        ' Squares and circles are centred by the (size - 1) / 2 offset: size 9
                        ' puts the 9-pixel box from x1 - 4 to x1 + 5.
                        e.Graphics.FillRectangle(BMarkerColor, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                        e.Graphics.DrawRectangle(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                    End If
                    If m_chart.Series(index).markers(i - 1).shape = enum_markershape.CIRCLE_ Then
                        e.Graphics.FillEllipse(BMarkerColor, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                        e.Graphics.DrawEllipse(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                    End If
                    ' ARROWUP_ is a filled circle with a stem running 2 * size pixels below the
                    ' point and a chevron whose two strokes meet at (x1, y1 + offset), pointing up
                    ' at the point; screen y grows downward.
                    If m_chart.Series(index).markers(i - 1).shape = enum_markershape.ARROWUP_ Then
                        e.Graphics.FillEllipse(BMarkerColor, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                        e.Graphics.DrawLine(PMarkerBorder, x1, y1 + markersize, x1, y1 + 2 * markersize)
                        e.Graphics.DrawLine(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 + markersize, x1, y1 + CInt((markersize - 1) / 2))
                        e.Graphics.DrawLine(PMarkerBorder, x1 + CInt((markersize - 1) / 2), y1 + markersize, x1, y1 + CInt((markersize - 1) / 2))
                        e.Graphics.DrawLine(PMarkerBorder, x1, y1, x1, y1 + 2 * markersize)
                        e.Graphics.DrawEllipse(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                    End If
                    ' ARROWDOWN_ mirrors it above the point: the stem rises to y1 - 2 * size and
                    ' the chevron meets at y1 - offset, pointing down at the point.
                    If m_chart.Series(index).markers(i - 1).shape = enum_markershape.ARROWDOWN_ Then
                        e.Graphics.FillEllipse(BMarkerColor, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                        e.Graphics.DrawLine(PMarkerBorder, x1, y1, x1, y1 - 2 * markersize)
                        e.Graphics.DrawLine(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 - markersize, x1, y1 - CInt((markersize - 1) / 2))
                        e.Graphics.DrawLine(PMarkerBorder, x1 + CInt((markersize - 1) / 2), y1 - markersize, x1, y1 - CInt((markersize - 1) / 2))
                        e.Graphics.DrawEllipse(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                    End If
                End If
            Else
                'seleziono lo stile di marker
                If m_chart.ChartArea.Markers.visible Then
                    ' Without per-point markers only the chart-wide CIRCLE_ and SQUARE_ shapes are
                    ' drawn, and Markers.visible False hides them all.
                    If m_chart.ChartArea.Markers.shape = enum_markershape.SQUARE_ Then
                        e.Graphics.FillRectangle(BMarkerColor, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                        e.Graphics.DrawRectangle(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                    End If
                    If m_chart.ChartArea.Markers.shape = enum_markershape.CIRCLE_ Then
                        e.Graphics.FillEllipse(BMarkerColor, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                        e.Graphics.DrawEllipse(PMarkerBorder, x1 - CInt((markersize - 1) / 2), y1 - CInt((markersize - 1) / 2), markersize, markersize)
                    End If
                End If
            End If
        Next
        'ultimo punto
        If m_chart.ChartArea.XAxis.logarithmic Then
            If m_chart.Series(index).xvalues(m_chart.Series(index).numberofelements - 1) <= 0 Then
                x2 = m_chart.ChartArea.Margins.left
            Else
                x2 = Xposition(Math.Log10(m_chart.Series(index).xvalues(m_chart.Series(index).numberofelements - 1)))
            End If
        Else
            x2 = Xposition(m_chart.Series(index).xvalues(m_chart.Series(index).numberofelements - 1))
        End If
        If m_chart.ChartArea.Yaxis.logarithmic Then
            If m_chart.Series(index).yvalues(m_chart.Series(index).numberofelements - 1) <= 0 Then
                y2 = MyBase.Height - m_chart.ChartArea.Margins.bottom
            Else
                y2 = Yposition(Math.Log10(m_chart.Series(index).yvalues(m_chart.Series(index).numberofelements - 1)))
            End If
        Else
            y2 = Yposition(m_chart.Series(index).yvalues(m_chart.Series(index).numberofelements - 1))
        End If
        If m_chart.Series(index).custommarkers Then
            If m_chart.Series(index).markers(m_chart.Series(index).numberofelements - 1).visible = True Then
                ' Same per-point shape choice as inside the loop, for index numberofelements - 1.
                If m_chart.Series(index).markers(m_chart.Series(index).numberofelements - 1).shape = enum_markershape.SQUARE_ Then
                    e.Graphics.FillRectangle(BMarkerColor, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                    e.Graphics.DrawRectangle(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                End If
                If m_chart.Series(index).markers(m_chart.Series(index).numberofelements - 1).shape = enum_markershape.CIRCLE_ Then
                    e.Graphics.FillEllipse(BMarkerColor, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                    e.Graphics.DrawEllipse(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                End If
                If m_chart.Series(index).markers(m_chart.Series(index).numberofelements - 1).shape = enum_markershape.ARROWUP_ Then
                    e.Graphics.FillEllipse(BMarkerColor, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                    e.Graphics.DrawLine(PMarkerBorder, x2, y2, x2, y2 + 2 * markersize)
                    e.Graphics.DrawLine(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 + markersize, x2, y2 + CInt((markersize - 1) / 2))
                    e.Graphics.DrawLine(PMarkerBorder, x2 + CInt((markersize - 1) / 2), y2 + markersize, x2, y2 + CInt((markersize - 1) / 2))
                    e.Graphics.DrawEllipse(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                End If
                'draw markers
                If m_chart.Series(index).markers(m_chart.Series(index).numberofelements - 1).shape = enum_markershape.ARROWDOWN_ Then

                    e.Graphics.FillEllipse(BMarkerColor, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                    e.Graphics.DrawLine(PMarkerBorder, x2, y2, x2, y2 - 2 * markersize)
                    e.Graphics.DrawLine(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 - markersize, x2, y2 - CInt((markersize - 1) / 2))
                    e.Graphics.DrawLine(PMarkerBorder, x2 + CInt((markersize - 1) / 2), y2 - markersize, x2, y2 - CInt((markersize - 1) / 2))
                    e.Graphics.DrawEllipse(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                End If
            End If
        Else
            If m_chart.ChartArea.Markers.visible Then
                If m_chart.ChartArea.Markers.shape = enum_markershape.SQUARE_ Then
                    e.Graphics.FillRectangle(BMarkerColor, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                    e.Graphics.DrawRectangle(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                End If
                If m_chart.ChartArea.Markers.shape = enum_markershape.CIRCLE_ Then
                    e.Graphics.FillEllipse(BMarkerColor, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                    e.Graphics.DrawEllipse(PMarkerBorder, x2 - CInt((markersize - 1) / 2), y2 - CInt((markersize - 1) / 2), markersize, markersize)
                End If
            End If
        End If

        'knee point
        If m_chart.ChartArea.XAxis.logarithmic Then
            If m_chart.Series(index).kneepoint.positionx <= 0 Then
                x0 = m_chart.ChartArea.Margins.left
            Else
                x0 = Xposition(Math.Log10(m_chart.Series(index).kneepoint.positionx))
            End If
        Else
            x0 = Xposition(m_chart.Series(index).kneepoint.positionx)
        End If
        If m_chart.ChartArea.Yaxis.logarithmic Then
            If m_chart.Series(index).kneepoint.positiony <= 0 Then
                y0 = MyBase.Height - m_chart.ChartArea.Margins.bottom
            Else
                y0 = Yposition(Math.Log10(m_chart.Series(index).kneepoint.positiony))
            End If
        Else
            y0 = Yposition(m_chart.Series(index).kneepoint.positiony)
        End If

        If m_chart.Series(index).kneepoint.valid And m_chart.Series(index).kneepoint.visible Then
            If m_chart.Series(index).kneepoint.shape = enum_kneepointstyle.PIN_ Then
                ' PIN_ is a plus sign with arms of CInt((size - 1) / 2) pixels: size 9 gives arms
                ' of 4 pixels each way from the knee point.
                e.Graphics.DrawLine(PKneepoint, x0, y0 - CInt((kneepointsize - 1) / 2), x0, y0 + CInt((kneepointsize - 1) / 2))
                e.Graphics.DrawLine(PKneepoint, x0 - CInt((kneepointsize - 1) / 2), y0, x0 + CInt((kneepointsize - 1) / 2), y0)
            End If
            If m_chart.Series(index).kneepoint.shape = enum_kneepointstyle.SQUARE_ Then
                e.Graphics.FillRectangle(BKneepoint, x0 - CInt((kneepointsize - 1) / 2), y0 - CInt((kneepointsize - 1) / 2), kneepointsize, kneepointsize)
                e.Graphics.DrawRectangle(PKneepoint, x0 - CInt((kneepointsize - 1) / 2), y0 - CInt((kneepointsize - 1) / 2), kneepointsize, kneepointsize)
            End If
            If m_chart.Series(index).kneepoint.shape = enum_kneepointstyle.CIRCLE_ Then
                e.Graphics.FillEllipse(BKneepoint, x0 - CInt((kneepointsize - 1) / 2), y0 - CInt((kneepointsize - 1) / 2), kneepointsize, kneepointsize)
                e.Graphics.DrawEllipse(PKneepoint, x0 - CInt((kneepointsize - 1) / 2), y0 - CInt((kneepointsize - 1) / 2), kneepointsize, kneepointsize)
            End If
        End If


        'rechangedraw selected graph
        If m_chart.SelectionMode Then
            ' Only the first selected series, as found by SeriesSelectedIndex, gets the highlight.
            ' X and Y keep the raw data values for the label, while x0 and y0 are reused for the
            ' point's pixel position.
            If SeriesSelectedIndex = index Then
                'seleziono lo stile di marker
                X = m_chart.Series(index).xvalues(m_chart.Series(index).selectedpointidx)
                If m_chart.ChartArea.XAxis.logarithmic Then
                    If m_chart.Series(index).xvalues(m_chart.Series(index).selectedpointidx) <= 0 Then
                        x0 = m_chart.ChartArea.Margins.left
                    Else
                        x0 = Xposition(Math.Log10(X))
                    End If
                Else
                    x0 = Xposition(X)
                End If
                Y = m_chart.Series(index).yvalues(m_chart.Series(index).selectedpointidx)
                If m_chart.ChartArea.Yaxis.logarithmic Then
                    If m_chart.Series(index).yvalues(m_chart.Series(index).selectedpointidx) <= 0 Then
                        y0 = MyBase.Height - m_chart.ChartArea.Margins.bottom
                    Else
                        y0 = Yposition(Math.Log10(Y))
                    End If
                Else
                    y0 = Yposition(Y)
                End If
                'check left cursor enabled
                If m_chart.ChartArea.LeftCursor.visible Then
                    ' The vertical cursor spans the plot height, inset at both ends by the
                    ' chart-area border size; its pixel x is stored back into LeftCursor.position
                    ' for callers reading the ChartArea property.
                    PMarkerBorder.Color = m_chart.ChartArea.LeftCursor.color
                    PMarkerBorder.Width = CType(m_chart.ChartArea.LeftCursor.size, Single)
                    m_chart.ChartArea.LeftCursor.position = x0
                    e.Graphics.DrawLine(PMarkerBorder, x0, m_chart.ChartArea.Margins.top + m_chart.ChartArea.Borders.size, x0, MyBase.Height - m_chart.ChartArea.Margins.bottom - m_chart.ChartArea.Borders.size)
                End If

                'check top cursor enabled
                If m_chart.ChartArea.TopCursor.visible Then
                    ' The horizontal cursor spans the plot width, inset by the border size, and
                    ' stores its pixel y in TopCursor.position. PMarkerBorder carries the cursor
                    ' colour and width, and only its colour is reset before the marker below.
                    PMarkerBorder.Color = m_chart.ChartArea.TopCursor.color
                    PMarkerBorder.Width = CType(m_chart.ChartArea.TopCursor.size, Single)
                    m_chart.ChartArea.TopCursor.position = y0
                    e.Graphics.DrawLine(PMarkerBorder, m_chart.ChartArea.Margins.left + m_chart.ChartArea.Borders.size, y0, MyBase.Width - m_chart.ChartArea.Margins.right - m_chart.ChartArea.Borders.size, y0)
                End If


                BMarkerColor.Color = m_chart.ChartArea.Markers.selectedcolor
                PMarkerBorder.Color = m_chart.ChartArea.Markers.selectedbordercolor

                ' The selected-point marker is twice the normal size: 9 becomes 18, and the offset
                ' CInt(17 / 2) rounds 8.5 to the even 8, so the box spans x0 - 8 to x0 + 10.
                markersize *= 2
                'draw markers
                If m_chart.Series(index).custommarkers Then
                    If m_chart.Series(index).markers(m_chart.Series(index).selectedpointidx).visible = True Then
                        ' Same per-point shape rules as the normal markers, applied at
                        ' selectedpointidx with the doubled size.
                        If m_chart.Series(index).markers(m_chart.Series(index).selectedpointidx).shape = enum_markershape.SQUARE_ Then
                            e.Graphics.FillRectangle(BMarkerColor, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                            e.Graphics.DrawRectangle(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                        End If
                        If m_chart.Series(index).markers(m_chart.Series(index).selectedpointidx).shape = enum_markershape.CIRCLE_ Then
                            e.Graphics.FillEllipse(BMarkerColor, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                            e.Graphics.DrawEllipse(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                        End If
                        If m_chart.Series(index).markers(m_chart.Series(index).selectedpointidx).shape = enum_markershape.ARROWUP_ Then
                            e.Graphics.FillEllipse(BMarkerColor, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                            e.Graphics.DrawLine(PMarkerBorder, x0, y0, x0, y0 + 2 * markersize)
                            e.Graphics.DrawLine(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 + markersize, x0, y0 + CInt((markersize - 1) / 2))
                            e.Graphics.DrawLine(PMarkerBorder, x0 + CInt((markersize - 1) / 2), y0 + markersize, x0, y0 + CInt((markersize - 1) / 2))
                            e.Graphics.DrawEllipse(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                        End If
                        'draw markers
                        If m_chart.Series(index).markers(m_chart.Series(index).selectedpointidx).shape = enum_markershape.ARROWDOWN_ Then

                            e.Graphics.FillEllipse(BMarkerColor, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                            e.Graphics.DrawLine(PMarkerBorder, x0, y0, x0, y0 - 2 * markersize)
                            e.Graphics.DrawLine(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 - markersize, x0, y0 - CInt((markersize - 1) / 2))
                            e.Graphics.DrawLine(PMarkerBorder, x0 + CInt((markersize - 1) / 2), y0 - markersize, x0, y0 - CInt((markersize - 1) / 2))
                            e.Graphics.DrawEllipse(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                        End If
                    End If
                Else
                    If m_chart.ChartArea.Markers.visible Then
                        If m_chart.ChartArea.Markers.shape = enum_markershape.SQUARE_ Then
                            e.Graphics.FillRectangle(BMarkerColor, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                            e.Graphics.DrawRectangle(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                        End If
                        If m_chart.ChartArea.Markers.shape = enum_markershape.CIRCLE_ Then
                            e.Graphics.FillEllipse(BMarkerColor, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                            e.Graphics.DrawEllipse(PMarkerBorder, x0 - CInt((markersize - 1) / 2), y0 - CInt((markersize - 1) / 2), markersize, markersize)
                        End If
                    End If
                End If
                If m_chart.ChartArea.Markers.selectedshowvalue Then
                    ' afficho il valore del marker selezionato
                    BString = New SolidBrush(m_chart.ChartArea.XAxis.numbers.color)
                    Fstring = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)
                    Dim xvalue, yvalue, subs As String
                    ' The label text is y, its unit, a semicolon, x, its unit. Example: Y = 12.25
                    ' with format ##0.### and X = 2.5 with format ##0.#, both units empty, gives
                    ' 12.25;2.5.
                    xvalue = FormatValue(X, m_chart.ChartArea.Markers.xvalueformat)
                    yvalue = FormatValue(Y, m_chart.ChartArea.Markers.yvalueformat)
                    subs = yvalue & m_chart.ChartArea.Markers.yvalueum & ";" & xvalue & m_chart.ChartArea.Markers.xvalueum
                    Dim xx, yy As Single
                    ' The label goes above and to the left of the point, clear of it by the normal
                    ' marker size; if that would cross the left or top plot margin it moves to 2
                    ' pixels right of or below the point instead.
                    xx = x0 - e.Graphics.MeasureString(subs, Fstring).Width - m_chart.ChartArea.Markers.size
                    If xx < m_chart.ChartArea.Margins.left Then
                        xx = x0 + 2
                    End If
                    yy = y0 - e.Graphics.MeasureString(subs, Fstring).Height
                    If yy < m_chart.ChartArea.Margins.top Then
                        yy = y0 + 2
                    End If
                    ' The label background reuses the marker brush recoloured to the chart-area
                    ' colour, padded 2 pixels up and left, so lines under the text are hidden.
                    BMarkerColor.Color = m_chart.ChartArea.BackColor
                    e.Graphics.FillRectangle(BMarkerColor, xx - 2, yy - 2, e.Graphics.MeasureString(subs, Fstring).Width + 1, e.Graphics.MeasureString(subs, Fstring).Height + 1)
                    e.Graphics.DrawString(subs, Fstring, BString, xx, yy)
                End If
            End If
        End If
        'end of cliping
        ClipRegion(New Rectangle(0, 0, MyBase.Width, MyBase.Height), e)
    End Sub

    Private Function IsWithinChartArea(ByVal x As Integer, ByVal y As Integer)
        Dim IsWithin As Boolean = True
        If x >= m_chart.ChartArea.Margins.left And x <= MyBase.Width - m_chart.ChartArea.Margins.right Then
            If y >= m_chart.ChartArea.Margins.top And y <= MyBase.Height - m_chart.ChartArea.Margins.bottom Then
                Return True
            End If
        End If
        Return IsWithin
    End Function


    ''' <summary>
    ''' Fills the plot rectangle with ChartArea.BackColor and, when visible, outlines it inset by
    ''' half the border width. Example: Width 400, margins left 50 and right 20 and border size 2
    ''' give a rectangle starting at x 51 and 327 pixels wide, that is 400 - 20 - 50 - 4 + 1.
    ''' </summary>
    Public Sub DrawAreaChart(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim mypen As System.Drawing.Pen
        Dim m_leftborder, m_topborder, m_rightborder, m_bottomborder As Integer
        Dim mysolidbrush As New SolidBrush(m_chart.ChartArea.BackColor)
        With Me
            e.Graphics.FillRectangle(mysolidbrush, m_chart.ChartArea.Margins.left, m_chart.ChartArea.Margins.top, MyBase.Width - (m_chart.ChartArea.Margins.left + m_chart.ChartArea.Margins.right), MyBase.Height - (m_chart.ChartArea.Margins.top + m_chart.ChartArea.Margins.bottom))
            If m_chart.ChartArea.Borders.visible Then
                mypen = New Pen(m_chart.ChartArea.Borders.color, CType(m_chart.ChartArea.Borders.size, Single))
                m_leftborder = m_chart.ChartArea.Margins.left
                m_rightborder = m_chart.ChartArea.Margins.right
                m_topborder = m_chart.ChartArea.Margins.top
                m_bottomborder = m_chart.ChartArea.Margins.bottom
                e.Graphics.DrawRectangle(mypen, m_leftborder + CType(m_chart.ChartArea.Borders.size / 2, Integer), _
                  m_topborder + CType(m_chart.ChartArea.Borders.size / 2, Integer), _
                  MyBase.Width - m_rightborder - m_leftborder - 2 * m_chart.ChartArea.Borders.size + 1, _
                 MyBase.Height - m_bottomborder - m_topborder - 2 * m_chart.ChartArea.Borders.size + 1)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Data value at the left plot edge in scale units: minvalue, or its Log10 on a logarithmic
    ''' axis, so a minimum of 1 gives 0. Xposition expects values in these same units.
    ''' </summary>
    Private ReadOnly Property ScaleLeft() As Double
        Get
            If m_chart.ChartArea.XAxis.logarithmic Then
                Return (Math.Log10(m_chart.ChartArea.XAxis.minvalue))
            Else
                Return (m_chart.ChartArea.XAxis.minvalue)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Span of the x axis in scale units: max - min, or the number of decades on a logarithmic
    ''' axis, so 1 to 1000 gives 3.
    ''' </summary>
    Private ReadOnly Property ScaleWidth() As Double
        Get
            If m_chart.ChartArea.XAxis.logarithmic Then
                Return ((Math.Log10(m_chart.ChartArea.XAxis.maxvalue) - Math.Log10(m_chart.ChartArea.XAxis.minvalue)))
            Else
                Return ((m_chart.ChartArea.XAxis.maxvalue - m_chart.ChartArea.XAxis.minvalue))
            End If
        End Get
    End Property
    ''' <summary>
    ''' Value at the top plot edge: the maximum, as Log10 on a logarithmic axis; Yposition recovers
    ''' the minimum as ScaleTop - ScaleHeight.
    ''' </summary>
    Private ReadOnly Property ScaleTop() As Double
        Get
            If m_chart.ChartArea.Yaxis.logarithmic Then
                Return (Math.Log10(m_chart.ChartArea.Yaxis.maxvalue))
            Else
                Return (m_chart.ChartArea.Yaxis.maxvalue)
            End If
        End Get
    End Property
    Private ReadOnly Property ScaleHeight() As Double
        Get
            If m_chart.ChartArea.Yaxis.logarithmic Then
                Return ((Math.Log10(m_chart.ChartArea.Yaxis.maxvalue) - Math.Log10(m_chart.ChartArea.Yaxis.minvalue)))
            Else
                Return (m_chart.ChartArea.Yaxis.maxvalue - m_chart.ChartArea.Yaxis.minvalue)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Maps an x value in scale units, already Log10 on a logarithmic axis, to a pixel column.
    ''' Example: linear 0 to 100, Width 400 and margins 50 and 20 give 330 pixels and about 0.303
    ''' units per pixel, so 50 maps to 165 + 50 = 215. A zero span gives the left margin. Converting
    ''' NaN or an out-of-range Double to Integer raises OverflowException, which the Try turns into
    ''' an offset of 0, again the left margin.
    ''' </summary>
    Private Function Xposition(ByVal value As Double) As Integer
        Dim scalePerPixel As Double
        scalePerPixel = ScaleWidth / (MyBase.Width - (m_chart.ChartArea.Margins.right + m_chart.ChartArea.Margins.left)) 'Scale per pixel in the x-direction
        If scalePerPixel = 0 Then
            Xposition = 0
        Else
            Try
                Xposition = CType(((value - (ScaleLeft)) / scalePerPixel), Integer)
            Catch ex As Exception
                Xposition = 0
            End Try
        End If
        Xposition += m_chart.ChartArea.Margins.left
        Return Xposition
    End Function
    ''' <summary>
    ''' Maps a y value in scale units to a pixel row, measured up from the bottom margin because
    ''' screen y grows downward; ScaleTop - ScaleHeight is the axis minimum. Example: linear 0 to
    ''' 200, Height 300 and margins 20 and 40 give 240 pixels, so 100 sits 120 pixels up, at row 300
    ''' - 40 - 120 = 140. A zero span or a failed conversion puts the value on the bottom edge.
    ''' </summary>
    Private Function Yposition(ByVal value As Double) As Integer
        Dim scalePerPixel As Double
        scalePerPixel = ScaleHeight / (MyBase.Height - (m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.Margins.top)) 'Scale per pixel in the y-direction
        If scalePerPixel = 0 Then
            Yposition = 0
        Else
            Try
                Yposition = CType((value - ((ScaleTop) - ScaleHeight)) / scalePerPixel, Integer)
            Catch ex As Exception
                Yposition = 0
            End Try
        End If
        Yposition = MyBase.Height - m_chart.ChartArea.Margins.bottom - Yposition
        Return Yposition
    End Function
    ''' <summary>
    ''' Computes the limits of both axes and returns them through the ByRef arguments. An axis not
    ''' set to automatic just reports its stored limits. An automatic axis takes them from the data
    ''' and writes them into the axis, so Xposition and Yposition use them from then on; DrawGrids
    ''' calls this on every paint before anything maps data to pixels.
    ''' </summary>
    Public Sub SetGraphLimits(ByRef minx As Double, ByRef maxx As Double, ByRef miny As Double, ByRef maxy As Double)

        Dim i, j As Integer
        Dim deltax, deltay As Double
        ' With no series, automatic axes get fixed ranges, and a logarithmic axis starts above
        ' zero so that the Log10 taken by the Scale properties is finite.
        If m_chart.Series Is Nothing Then
            If m_chart.ChartArea.XAxis.automatic Then
                If m_chart.ChartArea.XAxis.logarithmic Then
                    minx = 0.0001
                    maxx = 1
                Else
                    minx = 0
                    maxx = 1
                End If
                m_chart.ChartArea.XAxis.minvalue = minx
                m_chart.ChartArea.XAxis.maxvalue = maxx
            Else
                minx = m_chart.ChartArea.XAxis.minvalue
                maxx = m_chart.ChartArea.XAxis.maxvalue
            End If
            If m_chart.ChartArea.Yaxis.automatic Then
                If m_chart.ChartArea.Yaxis.logarithmic Then
                    miny = 1
                    maxy = 200
                Else
                    miny = 0
                    maxy = 200
                End If
                m_chart.ChartArea.Yaxis.minvalue = miny
                m_chart.ChartArea.Yaxis.maxvalue = maxy
            Else
                miny = m_chart.ChartArea.Yaxis.minvalue
                maxy = m_chart.ChartArea.Yaxis.maxvalue
            End If
        Else
            If m_chart.ChartArea.XAxis.automatic Then 'la scala x è configurata in automatico
                ' Scan the first numberofelements x values of every series; the MaxValue and
                ' MinValue sentinels survive only when no series has any points, and are then
                ' replaced by 0 and 1.
                minx = Double.MaxValue
                maxx = Double.MinValue
                For i = 0 To m_chart.Series.Length - 1
                    For j = 0 To m_chart.Series(i).numberofelements - 1
                        If minx > m_chart.Series(i).xvalues(j) Then
                            minx = m_chart.Series(i).xvalues(j)
                        End If
                        If maxx < m_chart.Series(i).xvalues(j) Then
                            maxx = m_chart.Series(i).xvalues(j)
                        End If
                    Next
                Next
                'ritorno i valori
                If minx = Double.MaxValue Then minx = 0
                If maxx = Double.MinValue Then maxx = 1
                m_chart.ChartArea.XAxis.minvalue = minx
                m_chart.ChartArea.XAxis.maxvalue = maxx
                ' A linear axis is widened by 20 percent around its midpoint so the end points do
                ' not sit on the border. Example: data 0 to 10 gives a span of 12 around 5, so -1
                ' to 11. The ByRef minx and maxx keep the unwidened data range, and a logarithmic
                ' axis is not widened.
                If Not m_chart.ChartArea.XAxis.logarithmic Then
                    deltax = (maxx - minx)
                    deltax *= 1.2
                    m_chart.ChartArea.XAxis.minvalue = (maxx + minx) / 2 - deltax / 2
                    m_chart.ChartArea.XAxis.maxvalue = (maxx + minx) / 2 + deltax / 2
                End If
            Else
                minx = m_chart.ChartArea.XAxis.minvalue
                maxx = m_chart.ChartArea.XAxis.maxvalue
            End If
            If m_chart.ChartArea.Yaxis.automatic Then
                miny = Double.MaxValue
                maxy = Double.MinValue
                For i = 0 To m_chart.Series.Length - 1
                    For j = 0 To m_chart.Series(i).numberofelements - 1
                        If miny > m_chart.Series(i).yvalues(j) Then
                            miny = m_chart.Series(i).yvalues(j)
                        End If
                        If maxy < m_chart.Series(i).yvalues(j) Then
                            maxy = m_chart.Series(i).yvalues(j)
                        End If
                    Next
                Next
                'ritorno i valori
                If miny = Double.MaxValue Then miny = 0
                If maxy = Double.MinValue Then maxy = 1
                m_chart.ChartArea.Yaxis.minvalue = miny
                m_chart.ChartArea.Yaxis.maxvalue = maxy
                ' The y axis gets the same 20 percent widening. If all values are equal the span
                ' becomes half the value instead: all 4 gives a span of 2 and limits 3 to 5. All 0
                ' gives a minimum equal to the maximum, which the linear grid code in DrawGrids
                ' raises by 1 when the horizontal grid is shown.
                If Not m_chart.ChartArea.Yaxis.logarithmic Then
                    deltay = (maxy - miny)

                    If deltay = 0 Then
                        deltay = maxy * 0.5 'Aggiunta 2006/03/10
                    Else
                        deltay *= 1.2
                    End If
                    m_chart.ChartArea.Yaxis.minvalue = (maxy + miny) / 2 - deltay / 2
                    m_chart.ChartArea.Yaxis.maxvalue = (maxy + miny) / 2 + deltay / 2
                End If
            Else
                miny = m_chart.ChartArea.Yaxis.minvalue
                maxy = m_chart.ChartArea.Yaxis.maxvalue
            End If
        End If 'ci sono valori
    End Sub

    ''' <summary>
    ''' Draws, in order, the safe zone band, the vertical grid with x ticks and labels, and the
    ''' horizontal grid with y ticks and labels. It starts with SetGraphLimits, so it also fixes the
    ''' automatic axis limits that every later drawing step uses; Redraw and GetBitmap therefore
    ''' call it before DrawAxes and DrawSeries.
    ''' </summary>
    Public Sub DrawGrids(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim mypen1 As System.Drawing.Pen
        Dim mysolidbrush As SolidBrush
        Dim Fstring As System.Drawing.Font
        Dim textToDisplay As String
        Dim dimension As Single
        Dim i, j, JJ As Integer
        Dim phase As Double
        Dim phase2 As Double 'fase di stampa della griglia verticale
        Dim deltax, deltay As Double 'Intervallo tra le linee che rappresentano il gradicolo
        Dim minx, maxx, miny, maxy As Double
        SetGraphLimits(minx, maxx, miny, maxy)

        'disegno la zona di sicurezza
        If m_chart.ChartArea.SafeZone.Visible Then
            'Disegno la safe zone
            mysolidbrush = New SolidBrush(m_chart.ChartArea.SafeZone.SafeColor)
            Dim highY, lowY As Integer
            ' Both band edges are mapped with Yposition and clamped into the plot; the high limit
            ' maps to the smaller row, so the fill runs from highY down to lowY. Example: on the 0
            ' to 200 axis above, limits 150 and 50 map to rows 80 and 200 for a 120-pixel band.
            highY = Yposition(m_chart.ChartArea.SafeZone.SafeHighLimit)
            ' controllo che la separazione sia all'interno del grafico
            If highY < m_chart.ChartArea.Margins.top Then
                highY = m_chart.ChartArea.Margins.top
            End If
            If highY > m_chart.ChartArea.Margins.top + ChartAreaHeight Then
                highY = m_chart.ChartArea.Margins.top + ChartAreaHeight
            End If
            lowY = Yposition(m_chart.ChartArea.SafeZone.SafeLowLimit)
            ' controllo che la separazione sia all'interno del grafico
            If lowY < m_chart.ChartArea.Margins.top Then
                lowY = m_chart.ChartArea.Margins.top
            End If
            If lowY > m_chart.ChartArea.Margins.top + ChartAreaHeight Then
                lowY = m_chart.ChartArea.Margins.top + ChartAreaHeight
            End If
            With Me
                e.Graphics.FillRectangle(mysolidbrush, m_chart.ChartArea.Margins.left, highY, MyBase.Width - (m_chart.ChartArea.Margins.left + m_chart.ChartArea.Margins.right), lowY - highY)
            End With 'Me
        End If

        If m_chart.ChartArea.VerticalGrid.visible Then
            mysolidbrush = New SolidBrush(m_chart.ChartArea.XAxis.numbers.color)
            Fstring = New System.Drawing.Font("Tahoma", CType(8, System.Single), FontStyle.Regular)
            ' On a logarithmic x axis there is one grid line at each whole multiple 1 to 9 of
            ' every power of ten inside the range, with labels and major ticks at the powers of
            ' ten.
            If m_chart.ChartArea.XAxis.logarithmic Then
                'Disegno griglia verticale
                mypen1 = New System.Drawing.Pen(m_chart.ChartArea.VerticalGrid.color, CType(m_chart.ChartArea.VerticalGrid.size, Single))
                mypen1.DashStyle = m_chart.ChartArea.VerticalGrid.style
                Dim mypen3 As New System.Drawing.Pen(m_chart.ChartArea.XAxis.majorticks.color, CType(m_chart.ChartArea.XAxis.majorticks.size, Single))
                Dim mypen4 As New System.Drawing.Pen(m_chart.ChartArea.XAxis.minorticks.color, CType(m_chart.ChartArea.XAxis.minorticks.size, Single))
                Dim phaseend As Double
                'maxx, maxy e minx,miny contengono nella state variable i valori massimi e minimi da diagrammare
                'Forzo il valore di minimo a 10^-2
                If minx <= 0 Then
                    minx = 1 / 100
                End If
                'Forzo il valore di massimo almeno pari a 10^-1
                If maxx <= minx Then
                    maxx = minx + 1
                End If
                phase = Math.Log10(maxx)
                phaseend = Math.Log10(minx)
                'Stampo le griglie verticali
                For i = CType(phaseend, Integer) To CType(phase + 0.5, Integer)
                    For j = 1 To 9
                        phase2 = Math.Log10(Math.Pow(10, CType(i, Double)) - (10 - j) * Math.Pow(10, CType(i - 1, Double)))

                        If phase2 >= phaseend And phase2 <= phase Then
                            e.Graphics.DrawLine(mypen1, Xposition(phase2), m_chart.ChartArea.Margins.top, Xposition(phase2), MyBase.Height - m_chart.ChartArea.Margins.bottom)
                            ' j = 1 marks the power of ten and gets the major tick; other lines
                            ' get a minor tick, and so does j = 1 when major ticks are hidden but
                            ' minor ones are shown.
                            If ((j = 1) Or (j = 10)) And m_chart.ChartArea.XAxis.majorticks.visible Then
                                e.Graphics.DrawLine(mypen3, Xposition(phase2), MyBase.Height - m_chart.ChartArea.Margins.bottom, Xposition(phase2), MyBase.Height - m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.XAxis.majorticks.lenght)
                            Else
                                If m_chart.ChartArea.XAxis.minorticks.visible Then
                                    e.Graphics.DrawLine(mypen4, Xposition(phase2), MyBase.Height - m_chart.ChartArea.Margins.bottom, Xposition(phase2), MyBase.Height - m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.XAxis.minorticks.lenght)
                                End If
                            End If
                            If m_chart.ChartArea.XAxis.numbers.visible Then
                                If (j = 1) Or (j = 10) Then
                                    textToDisplay = FormatValue(Math.Pow(10, phase2), m_chart.ChartArea.XAxis.numbers.format)
                                    dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                                    ' Labels are centred under their line, starting just below the
                                    ' major tick length.
                                    e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, Xposition(phase2) - dimension / 2, CType(MyBase.Height - m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.XAxis.majorticks.lenght, Single))
                                End If
                            End If
                        End If

                    Next
                Next
            Else
                ' A linear x axis needs a positive span for the step, so an empty or inverted
                ' range is widened to minimum + 1 and stored back into the axis.
                If m_chart.ChartArea.XAxis.maxvalue <= m_chart.ChartArea.XAxis.minvalue Then
                    m_chart.ChartArea.XAxis.maxvalue = m_chart.ChartArea.XAxis.minvalue + 1
                End If
                deltax = GiveMeDelta(m_chart.ChartArea.XAxis.maxvalue - m_chart.ChartArea.XAxis.minvalue, m_chart.ChartArea.XAxis.numticks)
                'Stampo le griglia
                'Disegno griglia verticale

                Dim mypen3 As New System.Drawing.Pen(m_chart.ChartArea.VerticalGrid.color, CType(m_chart.ChartArea.VerticalGrid.size, Single))
                mypen3.DashStyle = m_chart.ChartArea.VerticalGrid.style
                Dim mypen4 As New System.Drawing.Pen(m_chart.ChartArea.XAxis.majorticks.color, CType(m_chart.ChartArea.XAxis.majorticks.size, Single))
                Dim tickvisible As Integer
                tickvisible = 0
                ' Grid lines sit at whole multiples of deltax counted from zero, from -numticks to
                ' +numticks steps, and only multiples strictly inside the axis range are drawn.
                ' Example: range -1 to 11 with 10 ticks gives a span of 12, a step of 2.5 from
                ' GiveMeDelta, and lines at 0, 2.5, 5, 7.5 and 10.
                For i = -m_chart.ChartArea.XAxis.numticks To m_chart.ChartArea.XAxis.numticks
                    If deltax * i > m_chart.ChartArea.XAxis.minvalue And deltax * i < m_chart.ChartArea.XAxis.maxvalue Then
                        tickvisible += 1
                        e.Graphics.DrawLine(mypen3, Xposition(deltax * i), m_chart.ChartArea.Margins.top, Xposition(deltax * i), MyBase.Height - m_chart.ChartArea.Margins.bottom)
                        If m_chart.ChartArea.XAxis.majorticks.visible Then e.Graphics.DrawLine(mypen4, Xposition(deltax * i), MyBase.Height - m_chart.ChartArea.Margins.bottom, Xposition(deltax * i), MyBase.Height - m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.XAxis.majorticks.lenght)
                        If m_chart.ChartArea.XAxis.numbers.visible Then
                            textToDisplay = FormatValue(deltax * i, m_chart.ChartArea.XAxis.numbers.format)
                            dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                            e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, Xposition(deltax * i) - dimension / 2, CType(MyBase.Height - m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.XAxis.majorticks.lenght, Single))
                        End If
                    End If
                Next i
                'Controllo se è visibile almeno una linea se non lo è stampo le due estreme
                If tickvisible = 0 Then
                    ' When no multiple of the step falls inside the range, as for data 1000 to
                    ' 1010 (axis 999 to 1011, step 2.5, multiples only up to 25), lines and labels
                    ' go at the smallest and largest x over all series instead. MinArray and
                    ' MaxArray scan whole arrays, not just numberofelements points, and nothing is
                    ' drawn when there are no series.
                    Dim endx, startx As Double
                    ' devo disegnare soltanto le tacche esterne
                    endx = Double.MaxValue
                    startx = Double.MinValue
                    If Not m_chart.Series Is Nothing Then
                        For i = 0 To m_chart.Series.Length - 1
                            If endx > MinArray(m_chart.Series(i).xvalues) Then
                                endx = MinArray(m_chart.Series(i).xvalues)
                            End If
                            If startx < MaxArray(m_chart.Series(i).xvalues) Then
                                startx = MaxArray(m_chart.Series(i).xvalues)
                            End If
                        Next
                        'ritorno i valori
                        If endx = Double.MaxValue Then endx = 0
                        If startx = Double.MinValue Then startx = 1

                        e.Graphics.DrawLine(mypen3, Xposition(endx), m_chart.ChartArea.Margins.top, Xposition(endx), MyBase.Height - m_chart.ChartArea.Margins.bottom)
                        textToDisplay = FormatValue(endx, m_chart.ChartArea.XAxis.numbers.format)
                        dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                        e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, Xposition(endx) - dimension / 2, CType(MyBase.Height - m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.XAxis.majorticks.lenght, Single))

                        e.Graphics.DrawLine(mypen3, Xposition(startx), m_chart.ChartArea.Margins.top, Xposition(startx), MyBase.Height - m_chart.ChartArea.Margins.bottom)
                        textToDisplay = FormatValue(startx, m_chart.ChartArea.XAxis.numbers.format)
                        dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                        e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, Xposition(startx) - dimension / 2, CType(MyBase.Height - m_chart.ChartArea.Margins.bottom + m_chart.ChartArea.XAxis.majorticks.lenght, Single))
                    End If
                End If

            End If
        End If
        ' The horizontal grid mirrors the vertical one for the y axis; tick marks point left from
        ' the left margin, and labels are right-aligned against them and centred vertically on
        ' their line.
        If m_chart.ChartArea.HorizontalGrid.visible Then
            mysolidbrush = New SolidBrush(m_chart.ChartArea.Yaxis.numbers.color)
            'legenda
            Fstring = New System.Drawing.Font("Tahoma", CType(8, System.Single), FontStyle.Regular)
            If m_chart.ChartArea.Yaxis.logarithmic Then
                mypen1 = New Pen(m_chart.ChartArea.HorizontalGrid.color, CType(m_chart.ChartArea.HorizontalGrid.size, Single))
                mypen1.DashStyle = m_chart.ChartArea.HorizontalGrid.style

                Dim mypen3 As New Pen(m_chart.ChartArea.Yaxis.majorticks.color, CType(m_chart.ChartArea.Yaxis.majorticks.size, Single))
                Dim mypen4 As New Pen(m_chart.ChartArea.Yaxis.minorticks.color, CType(m_chart.ChartArea.Yaxis.minorticks.size, Single))
                Dim phaseend As Double
                'Forzo il valore di minimo a 10^-2
                If miny <= 0 Then
                    miny = 1 / 100
                End If
                'Forzo il valore di massimo almeno pari a 10^-1
                If maxy <= miny Then
                    maxy = miny + 1
                End If
                phase = Math.Log10(maxy)
                phaseend = Math.Log10(miny)
                'Stampo le griglie orizzontali
                For JJ = CType(phaseend, Integer) To CType(phase + 0.5, Integer)
                    For j = 1 To 9
                        phase2 = Math.Log10(Math.Pow(10, CType(JJ, Double)) - (10 - j) * Math.Pow(10, CType(JJ - 1, Double)))

                        If phase2 >= phaseend And phase2 <= phase Then
                            e.Graphics.DrawLine(mypen1, m_chart.ChartArea.Margins.left, Yposition(phase2), MyBase.Width - m_chart.ChartArea.Margins.right, Yposition(phase2))
                            If ((j = 1) Or (j = 10)) And m_chart.ChartArea.Yaxis.majorticks.visible Then
                                e.Graphics.DrawLine(mypen3, m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Yposition(phase2), m_chart.ChartArea.Margins.left, Yposition(phase2))
                            Else
                                If m_chart.ChartArea.Yaxis.minorticks.visible Then e.Graphics.DrawLine(mypen4, m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.minorticks.lenght, Yposition(phase2), m_chart.ChartArea.Margins.left, Yposition(phase2))
                            End If
                            If m_chart.ChartArea.Yaxis.numbers.visible Then
                                If (j = 1) Or (j = 10) Then
                                    textToDisplay = FormatValue(Math.Pow(10, phase2), m_chart.ChartArea.Yaxis.numbers.format)
                                    dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                                    e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, CType(m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Single) - dimension, CType(Yposition(phase2), Single) - e.Graphics.MeasureString(textToDisplay, Fstring).Height / 2)
                                End If
                            End If
                        End If
                    Next
                Next
            Else
                ' Same positive-span guard as for x; this is what lifts an all-zero y range to 0
                ' to 1.
                If m_chart.ChartArea.Yaxis.maxvalue <= m_chart.ChartArea.Yaxis.minvalue Then
                    m_chart.ChartArea.Yaxis.maxvalue = m_chart.ChartArea.Yaxis.minvalue + 1
                End If
                deltay = GiveMeDelta(m_chart.ChartArea.Yaxis.maxvalue - m_chart.ChartArea.Yaxis.minvalue, m_chart.ChartArea.Yaxis.numticks)
                'Stampo le griglia
                mypen1 = New Pen(m_chart.ChartArea.HorizontalGrid.color, CType(m_chart.ChartArea.HorizontalGrid.size, Single))
                mypen1.DashStyle = m_chart.ChartArea.HorizontalGrid.style

                Dim mypen4 As New Pen(m_chart.ChartArea.Yaxis.majorticks.color, CType(m_chart.ChartArea.Yaxis.majorticks.size, Single))
                Dim tickvisible As Integer
                tickvisible = 0
                ' Lines at multiples of deltay strictly inside the range, counted from zero, as
                ' for x.
                For i = -m_chart.ChartArea.Yaxis.numticks To m_chart.ChartArea.Yaxis.numticks
                    If deltay * i > m_chart.ChartArea.Yaxis.minvalue And deltay * i < m_chart.ChartArea.Yaxis.maxvalue Then
                        tickvisible += 1
                        e.Graphics.DrawLine(mypen1, m_chart.ChartArea.Margins.left, Yposition(deltay * i), MyBase.Width - m_chart.ChartArea.Margins.right, Yposition(deltay * i))
                        If m_chart.ChartArea.XAxis.majorticks.visible Then e.Graphics.DrawLine(mypen4, m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Yposition(deltay * i), m_chart.ChartArea.Margins.left, Yposition(deltay * i))
                        If m_chart.ChartArea.Yaxis.numbers.visible Then
                            textToDisplay = FormatValue(deltay * i, m_chart.ChartArea.Yaxis.numbers.format)
                            dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                            e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, CType(m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Single) - dimension, CType(Yposition(deltay * i), Single) - e.Graphics.MeasureString(textToDisplay, Fstring).Height / 2)
                        End If
                    End If
                Next i
                'Controllo se è visibile almeno una linea se non lo è stampo le due estreme
                If tickvisible = 0 Then
                    ' Fallback when no multiple is inside the range: only a tick and a label at
                    ' the smallest and largest y over all series, with no grid line across the
                    ' plot.
                    Dim endy, starty As Double
                    ' devo disegnare soltanto le tacche esterne
                    endy = Double.MaxValue
                    starty = Double.MinValue
                    If Not (m_chart.Series Is Nothing) Then
                        For i = 0 To m_chart.Series.Length - 1
                            If endy > MinArray(m_chart.Series(i).yvalues) Then
                                endy = MinArray(m_chart.Series(i).yvalues)
                            End If
                            If starty < MaxArray(m_chart.Series(i).yvalues) Then
                                starty = MaxArray(m_chart.Series(i).yvalues)
                            End If
                        Next
                        'ritorno i valori
                        If endy = Double.MaxValue Then endy = 0
                        If starty = Double.MinValue Then starty = 1

                        e.Graphics.DrawLine(mypen4, m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Yposition(endy), m_chart.ChartArea.Margins.left, Yposition(endy))
                        textToDisplay = FormatValue(endy, m_chart.ChartArea.Yaxis.numbers.format)
                        dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                        e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, CType(m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Single) - dimension, CType(Yposition(endy), Single) - e.Graphics.MeasureString(textToDisplay, Fstring).Height / 2)

                        e.Graphics.DrawLine(mypen4, m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Yposition(starty), m_chart.ChartArea.Margins.left, Yposition(starty))
                        textToDisplay = FormatValue(starty, m_chart.ChartArea.Yaxis.numbers.format)
                        dimension = e.Graphics.MeasureString(textToDisplay, Fstring).Width
                        e.Graphics.DrawString(textToDisplay, Fstring, mysolidbrush, CType(m_chart.ChartArea.Margins.left - m_chart.ChartArea.Yaxis.majorticks.lenght, Single) - dimension, CType(Yposition(starty), Single) - e.Graphics.MeasureString(textToDisplay, Fstring).Height / 2)
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Smallest element, or 0 for a Nothing array; an empty array returns Double.MaxValue, which
    ''' the grid fallback then maps to 0.
    ''' </summary>
    Private Function MinArray(ByVal arr() As Double) As Double
        Dim i As Integer
        Dim Val As Double = Double.MaxValue
        If arr Is Nothing Then
            Return 0
        Else
            For i = 0 To arr.Length - 1
                If Val > arr(i) Then Val = arr(i)
            Next
            Return Val
        End If
    End Function
    ''' <summary>
    ''' Largest element, or 0 for a Nothing array; an empty array returns Double.MinValue, which the
    ''' grid fallback then maps to 1.
    ''' </summary>
    Private Function MaxArray(ByVal arr() As Double) As Double
        Dim i As Integer
        Dim Val As Double = Double.MinValue
        If arr Is Nothing Then
            Return 0
        Else
            For i = 0 To arr.Length - 1
                If Val < arr(i) Then Val = arr(i)
            Next
            Return Val
        End If
    End Function
    ''' <summary>
    ''' Formats a value with an engineering suffix chosen from its magnitude, dividing first so the
    ''' format string applies to the scaled number. Values from 0.1 up to 10000 print as they are;
    ''' above that come k, then M above 1e7 and G above 1e10, and below 0.1 come m, μ, n, p and f.
    ''' Examples: 25000 gives 25k, 0.05 gives 50m, and 5e9 stays in the M band as 5000M. Magnitudes
    ''' at or below 1e-16, zero included, print unscaled.
    ''' </summary>
    Private Function FormatValue(ByVal value As Double, ByVal strformat As String) As String
        'Fornisce la formattazione per la stampa delle labels delle griglie
        Dim valueText As String
        Dim sign As Double
        ' sign holds the magnitude, so negative values pick the same suffix as positive ones and
        ' keep their minus sign through Format.
        sign = Math.Abs(value)
        'Quì dovobbiamo tener conto dei fattori di scala
        'Se diverso da 1 dovremo aggiungere un a capo e la stampa di un numero 
        'con le stessa formattazione del resto. Da pensare !
        If sign > 10000000000 Then 'Giga
            valueText = Format(value / 1000000000, strformat)
            valueText += "G"
        ElseIf sign > 10000000 Then ' Mega
            valueText = Format(value / 1000000, strformat)
            valueText += "M"
            'Aggiunto controllo kilo fino a 10000 altrimenti non corretto
        ElseIf sign > 10000 Then ' kilo 
            valueText = Format(value / 1000, strformat)
            valueText += "k"
        ElseIf sign >= 0.1 Then
            valueText = Format(value, strformat)
            valueText += ""
        ElseIf sign > 0.0001 Then ' mili
            valueText = Format(value / 0.001, strformat)
            valueText += "m"
        ElseIf sign > 0.0000001 Then 'Micro
            valueText = Format(value / 0.000001, strformat)
            valueText += "μ"
        ElseIf sign > 0.0000000001 Then ' nano
            valueText = Format(value / 0.000000001, strformat)
            valueText += "n"
        ElseIf sign > 0.0000000000001 Then ' pico
            valueText = Format(value / 0.000000000001, strformat)
            valueText += "p"
        ElseIf sign > 1.0E-16 Then ' femto
            valueText = Format(value / 0.000000000000001, strformat)
            valueText += "f"
        Else ' Altrimenti lo trasformo in "0"
            valueText = Format(value, strformat)
            valueText += ""
        End If
        Return valueText
    End Function
    ''' <summary>
    ''' Rounds the raw step ww / numticks up to the next value in the sequence 1, 2.5, 5 times a
    ''' power of ten, starting the search at 1e-5; steps below 1e-5 are returned as they are. dime
    ''' holds one decade's bounds, each interval excluding its lower bound and including its upper
    ''' one, and is multiplied by 10 each pass until the step falls in an interval. Examples: 12 /
    ''' 10 = 1.2 becomes 2.5, 100 / 10 = 10 stays 10, and 3 becomes 5.
    ''' </summary>
    Private Function GiveMeDelta(ByVal ww As Double, ByVal numticks As Integer)
        Dim i As Integer 'Indice
        Dim Delta As Double 'Valore da ritornare
        Dim dime(4) As Double 'Array degli intervalli
        Dim trovato As Boolean 'Boolean di fine ciclo

        'Inizializzo l'array
        Delta = ww / numticks
        dime(1) = 10 ^ -5
        dime(2) = 2.5 * 10 ^ -5
        dime(3) = 5 * 10 ^ -5
        dime(4) = 1 * 10 ^ -4
        'Verifica l'intervallo
        If Delta < dime(1) Then
            trovato = True
            Return Delta
        End If
        trovato = False
        While (trovato = False)
            For i = 1 To 3
                If Delta > dime(i) And Delta <= dime(i + 1) Then
                    trovato = True
                    Delta = dime(i + 1)
                    Exit For 'Esce dal ciclo for
                End If
            Next i
            'moltiplico i valori per 10
            For i = 1 To 4
                dime(i) = dime(i) * 10
            Next i
        End While
        Return Delta
    End Function

    ''' <summary>
    ''' Draws the two axis lines with the x-axis pen. On a linear axis whose range includes zero the
    ''' line passes through data zero, so the vertical axis sits at x = 0 and the horizontal one at
    ''' y = 0; otherwise they run along the left and bottom plot edges. Example: an x range of -1 to
    ''' 11 puts the vertical axis at Xposition(0), one twelfth of the plot width in.
    ''' </summary>
    Public Sub DrawAxes(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim mypen1 As System.Drawing.Pen
        mypen1 = New Pen(m_chart.ChartArea.XAxis.color, CType(m_chart.ChartArea.XAxis.size, Single))
        mypen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        With Me
            ' disegno x

            If m_chart.ChartArea.XAxis.minvalue <= 0 And m_chart.ChartArea.XAxis.maxvalue > 0 And m_chart.ChartArea.XAxis.logarithmic = False Then
                e.Graphics.DrawLine(mypen1, Xposition(0), m_chart.ChartArea.Margins.top, Xposition(0), MyBase.Height - m_chart.ChartArea.Margins.bottom)
            Else
                e.Graphics.DrawLine(mypen1, m_chart.ChartArea.Margins.left, m_chart.ChartArea.Margins.top, m_chart.ChartArea.Margins.left, MyBase.Height - m_chart.ChartArea.Margins.bottom)
            End If

            ' disegno y
            If m_chart.ChartArea.Yaxis.minvalue <= 0 And m_chart.ChartArea.Yaxis.maxvalue > 0 And m_chart.ChartArea.Yaxis.logarithmic = False Then
                e.Graphics.DrawLine(mypen1, m_chart.ChartArea.Margins.left, Yposition(0), MyBase.Width - m_chart.ChartArea.Margins.right, Yposition(0))
            Else
                e.Graphics.DrawLine(mypen1, m_chart.ChartArea.Margins.left, MyBase.Height - m_chart.ChartArea.Margins.bottom, MyBase.Width - m_chart.ChartArea.Margins.right, MyBase.Height - m_chart.ChartArea.Margins.bottom)
            End If

        End With 'Me
    End Sub

    ''' <summary>
    ''' Draws the main title at the top centre, the x-axis title at the bottom centre and the y-axis
    ''' title rotated along the left edge, each on a filled box padded by marginbetween pixels and
    ''' inset by the outer border size and selection margins. One pair of brushes is recoloured for
    ''' each title.
    ''' </summary>
    Public Sub DrawTitles(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim Fstring As System.Drawing.Font
        Dim myrectf As System.Drawing.RectangleF
        Dim myformatstring As System.Drawing.StringFormat
        Dim stringsize As System.Drawing.SizeF
        Dim BackgroundBrush As System.Drawing.SolidBrush
        Dim ForeGroundBrush As System.Drawing.SolidBrush
        Dim marginbetween As Integer
        'maintitle
        BackgroundBrush = New SolidBrush(m_chart.GraphTitle.backcolor)
        ForeGroundBrush = New SolidBrush(m_chart.GraphTitle.forecolor)
        marginbetween = 2
        myformatstring = New StringFormat
        With myformatstring
            .Alignment = StringAlignment.Center
            .LineAlignment = StringAlignment.Center
        End With
        'Stampa del magine inferiore e superiore
        If m_chart.GraphTitle.visible Then
            'title
            Fstring = m_chart.GraphTitle.font
            stringsize = e.Graphics.MeasureString(m_chart.GraphTitle.text, Fstring)
            ' Example: Width 400 and a title 100 pixels wide give a box starting at x 200 - 50 - 2
            ' = 148 and 104 pixels wide, with the text centred inside it by myformatstring.
            myrectf = New RectangleF(CType(CInt(MyBase.Width / 2) - CInt(stringsize.Width / 2) - marginbetween, Single), CType(m_chart.Borders.size + m_chart.SelectionMargins.top, Single), stringsize.Width + 2 * marginbetween, stringsize.Height + 2 * marginbetween)
            e.Graphics.FillRectangle(BackgroundBrush, myrectf)
            e.Graphics.DrawString(m_chart.GraphTitle.text, Fstring, ForeGroundBrush, myrectf, myformatstring)
        End If
        'x axis
        If m_chart.ChartArea.XAxis.title.visible Then
            BackgroundBrush.Color = m_chart.ChartArea.XAxis.title.backcolor
            ForeGroundBrush.Color = m_chart.ChartArea.XAxis.title.forecolor
            Fstring = m_chart.ChartArea.XAxis.title.font
            stringsize = e.Graphics.MeasureString(m_chart.ChartArea.XAxis.title.text, Fstring)
            myrectf = New RectangleF(CType(CInt(MyBase.Width / 2) - CInt(stringsize.Width / 2) - marginbetween, Single), CType(MyBase.Height - m_chart.Borders.size - stringsize.Height - 2 * marginbetween - m_chart.SelectionMargins.bottom, Single), stringsize.Width + 2 * marginbetween, stringsize.Height + marginbetween)
            e.Graphics.FillRectangle(BackgroundBrush, myrectf)
            e.Graphics.DrawString(m_chart.ChartArea.XAxis.title.text, Fstring, ForeGroundBrush, myrectf, myformatstring)
        End If
        If m_chart.ChartArea.Yaxis.title.visible Then
            ForeGroundBrush.Color = m_chart.ChartArea.Yaxis.title.forecolor
            BackgroundBrush.Color = m_chart.ChartArea.Yaxis.title.backcolor
            Fstring = m_chart.ChartArea.Yaxis.title.font
            stringsize = e.Graphics.MeasureString(m_chart.ChartArea.Yaxis.title.text, Fstring)
            ' The y title is laid out at the origin, then rotated by 270 degrees and translated.
            ' The rotation maps the box's horizontal span 0 to w onto rows 0 to -w, and
            ' translating by Height / 2 + w / 2 + 2 centres it vertically, so the text reads
            ' bottom to top. ResetTransform afterwards keeps the rotation from affecting later
            ' drawing.
            myrectf = New RectangleF(0, 0, stringsize.Width + 2 * marginbetween, stringsize.Height + marginbetween)
            e.Graphics.RotateTransform(270, Drawing2D.MatrixOrder.Append)
            e.Graphics.TranslateTransform(m_chart.Borders.size + marginbetween + m_chart.SelectionMargins.left, CType((MyBase.Height / 2), Integer) + CType((stringsize.Width / 2), Integer) + marginbetween, Drawing2D.MatrixOrder.Append)
            e.Graphics.FillRectangle(BackgroundBrush, myrectf)
            e.Graphics.DrawString(m_chart.ChartArea.Yaxis.title.text, Fstring, ForeGroundBrush, myrectf, myformatstring)
            e.Graphics.ResetTransform()
        End If
    End Sub

    ''' <summary>
    ''' Draws the legend box for the RIGHT_ position only. The box is one text line per series plus
    ''' 10 pixels tall and Legend.size wide, centred on the plot area's vertical middle, with its
    ''' right edge 2 pixels inside the right selection margin. Each series gets a chart-wide marker
    ''' shape and its name; nothing is drawn when the legend is hidden or there are no series.
    ''' </summary>
    Public Sub DrawLegend(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim i As Integer
        Dim myformatstring As System.Drawing.StringFormat
        Dim BackgroundBrush, FontBrush, MarkerbackgroundBrush As SolidBrush
        Dim MarkerBorder As Pen
        Dim bias As Integer
        Dim heightstring As Object
        Dim legendsize, markersize As Integer
        Dim xx1, yy1 As Integer
        Dim legenditemheight As Integer
        BackgroundBrush = New SolidBrush(m_chart.Legend.backcolor)

        bias = 2

        ' heightstring is the line height of the legend font, measured on a short sample string,
        ' and sets both the box height and the item spacing.
        heightstring = e.Graphics.MeasureString("pt", m_chart.Legend.font).Height
        If m_chart.Legend.visible Then
            Select Case m_chart.Legend.position

                Case enum_legendposition.RIGHT_
                    ' calclo la lunghezza della legenda perche il testo deve essere tutto visibile
                    legendsize = 0
                    If m_chart.Series Is Nothing Then
                        legendsize = 0
                    Else
                        ' Example: 3 series with a 16-pixel line height give 3 * 16 + 10 = 58
                        ' pixels.
                        legendsize = CType(m_chart.Series.Length * heightstring + 5 * bias, Integer)
                    End If
                    If legendsize > 0 Then
                        Dim legendBackBrush As System.Drawing.SolidBrush
                        'Devo ciclare prima una volta per vedere quanto è alta la legenda, se è piu alta del chartarea non la stampo
                        legendBackBrush = New SolidBrush(m_chart.Legend.backcolor)
                        ' background
                        e.Graphics.FillRectangle(legendBackBrush, MyBase.Width - m_chart.SelectionMargins.right - bias - m_chart.Legend.size, _
                        CType((m_chart.ChartArea.Margins.top + (MyBase.Height - m_chart.ChartArea.Margins.top - m_chart.ChartArea.Margins.bottom) / 2 - (legendsize / 2)), Integer), m_chart.Legend.size, legendsize)
                        If m_chart.Legend.border.visible Then
                            Dim l_Pen As Pen
                            l_Pen = New Pen(m_chart.Legend.border.color, CType(m_chart.Legend.border.size, Single))
                            e.Graphics.DrawRectangle(l_Pen, MyBase.Width - m_chart.SelectionMargins.right - bias - m_chart.Legend.size, _
                            CType((m_chart.ChartArea.Margins.top + (MyBase.Height - m_chart.ChartArea.Margins.top - m_chart.ChartArea.Margins.bottom) / 2 - (legendsize / 2)), Integer), m_chart.Legend.size, legendsize)
                        End If

                        'blocco iniziale
                        FontBrush = New SolidBrush(System.Drawing.Color.Black)
                        ' forecolor      
                        MarkerbackgroundBrush = New SolidBrush(m_chart.ChartArea.Markers.color)
                        MarkerBorder = New Pen(m_chart.ChartArea.Markers.bordercolor, CType(m_chart.ChartArea.Markers.bordersize, Single))
                        MarkerBorder.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                        markersize = m_chart.ChartArea.Markers.size
                        legenditemheight = 10
                        For i = 0 To m_chart.Series.Length - 1
                            If m_chart.ChartArea.Markers.useseriecolor Then
                                MarkerbackgroundBrush.Color = m_chart.Series(i).color
                            Else
                                MarkerbackgroundBrush.Color = m_chart.ChartArea.Markers.color
                            End If
                            ' Item centres sit 6 pixels inside the box's left edge and, starting
                            ' 10 pixels below its top, one line height plus 2 apart. Example:
                            ' Height 300 and margins 20 and 40 put the middle at 140, so the
                            ' 58-pixel box starts at 111 and the items sit at 121, 139 and 157.
                            xx1 = MyBase.Width - m_chart.SelectionMargins.right - m_chart.Legend.size + 2 * bias
                            yy1 = CInt(m_chart.ChartArea.Margins.top + (MyBase.Height - m_chart.ChartArea.Margins.top - m_chart.ChartArea.Margins.bottom) / 2 - (legendsize / 2) + 5 * bias + i * (heightstring + bias))
                            ' Only CIRCLE_ and SQUARE_ have legend drawing; other shapes show the
                            ' name without a marker.
                            Select Case m_chart.ChartArea.Markers.shape
                                Case enum_markershape.CIRCLE_
                                    e.Graphics.FillEllipse(MarkerbackgroundBrush, CType(xx1 - (markersize - 1) / 2, Integer), CType(yy1 - (markersize - 1) / 2, Integer), markersize, markersize)
                                    e.Graphics.DrawEllipse(MarkerBorder, CType(xx1 - (markersize - 1) / 2, Integer), CType(yy1 - (markersize - 1) / 2, Integer), markersize, markersize)
                                Case enum_markershape.SQUARE_
                                    e.Graphics.FillRectangle(MarkerbackgroundBrush, CType(xx1 - (markersize - 1) / 2, Integer), CType(yy1 - (markersize - 1) / 2, Integer), markersize, markersize)
                                    e.Graphics.DrawRectangle(MarkerBorder, CType(xx1 - (markersize - 1) / 2, Integer), CType(yy1 - (markersize - 1) / 2, Integer), markersize, markersize)
                            End Select
                            ' ridisegnare la legenda di modo che le scritte non escano fuori
                            e.Graphics.DrawString(m_chart.Series(i).name, m_chart.Legend.font, FontBrush, CType(xx1 + legenditemheight, Single), CType(yy1 - heightstring / 2, Single), New StringFormat(StringFormatFlags.NoClip Or StringFormatFlags.NoWrap))
                        Next
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Draws one frame in the order the drawing methods depend on: fills before lines, DrawGrids
    ''' before DrawAxes and DrawSeries because it sets the axis limits, and series last so they lie
    ''' over the grid and axes. With redrawall False the outer background, titles and legend are
    ''' left as they already are on the surface.
    ''' </summary>
    Public Sub Redraw(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal redrawall As Boolean)
        'Redraws the control according to the given arguments that where passed in the OnPaint method
        'Select case used earlier but then the background was not redrawed..
        If redrawall Then
            DrawBackGraph(e)
            DrawTitles(e)
            DrawLegend(e)
        End If
        DrawAreaChart(e)
        DrawGrids(e)
        DrawAxes(e)
        DrawSeries(e)
    End Sub
    ''' <summary>
    ''' Clears the whole surface with the control's own BackColor, which stays visible in the
    ''' selection margins, then draws everything.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        e.Graphics.Clear(MyBase.BackColor)
        Redraw(e, True)
    End Sub
    ''' <summary>
    ''' Renders the same sequence onto a new bitmap the size of the control and returns it, or
    ''' Nothing if any step throws. DrawTitles runs a second time at the end, so the titles also lie
    ''' over the series. Like a paint, this recomputes automatic axis limits and cursor positions in
    ''' m_chart.
    ''' </summary>
    Public Function GetBitmap() As Bitmap
        Dim mybitmap As Bitmap
        Dim formGraphics As System.Drawing.Graphics
        Dim eMine As System.Windows.Forms.PaintEventArgs
        Try
            mybitmap = New Bitmap(MyBase.Width, MyBase.Height)
            formGraphics = Graphics.FromImage(mybitmap)
            eMine = New System.Windows.Forms.PaintEventArgs(formGraphics, New Rectangle(0, 0, MyBase.Width, MyBase.Height))
            DrawBackGraph(eMine)
            DrawTitles(eMine)
            DrawLegend(eMine)
            DrawAreaChart(eMine)
            DrawGrids(eMine)
            DrawAxes(eMine)
            DrawSeries(eMine)
            DrawTitles(eMine)
            Return mybitmap
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Every position is computed from the current Width and Height, so a resize only needs to
    ''' invalidate and let OnPaint redraw.
    ''' </summary>
    Private Sub CustomChart_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Invalidate()
    End Sub

End Class
