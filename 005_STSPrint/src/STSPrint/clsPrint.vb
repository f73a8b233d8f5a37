Imports System.Drawing.Printing
Imports STSPrint.structures
Imports STSPrint.MDDatabase

Namespace STSPrint
''' <summary>
''' Prints a result. PrintData shows FrmPrintSetup, then a print preview of the report: logo,
''' header, one row per test plan entry (LoadTestList) and the charts of the chart modules, with
''' a notes page at the end when it is ticked. Under Mono the preview needs an installed printer.
''' </summary>
Public Class clsPrint

    ''' <summary>
    ''' Passed to the LanguagesManager that the setup dialog uses for its texts.
    ''' </summary>
    Public ResourcesFilename As String
    Public PT_PrintNotes As String
    ''' <summary>
    ''' Copied into IniMngr.g_EnvironmentPref before the dialog and read back after OK. BuildReport
    ''' then reads its print switches from here: PrintDateTimeOfTest, PrintExcitationPoints,
    ''' PrintWindingAutoCharts and PrintShowNotes.
    ''' </summary>
    Public PT_IniMngr As IniMngr.EnvironmentPreferences
    ''' <summary>
    ''' This and the next field only preset the setup dialog's options. BuildReport decides what to
    ''' print from the PT_IniMngr flags instead.
    ''' </summary>
    Public PT_ShowPrintExcitationPoints As Boolean
    Public PT_ShowPrintWindingAutoCharts As Boolean
    ''' <summary>
    ''' The result everything is printed from. Its FileHeader.FileName also names the print document
    ''' and appears in every page footer.
    ''' </summary>
    Public PT_PrintData As structDatabase

    ' The report, drawn in order: a String is a title line, an Object() a row of cells (String or
    ' Image), an Image a chart scaled to the page width, Nothing a page break.
    Private _items As New List(Of Object)
    ''' <summary>
    ''' Index into _items of the first item not yet drawn. It carries across PrintPage calls, so
    ''' each page resumes where the previous one stopped.
    ''' </summary>
    Private _next As Integer
    ''' <summary>
    ''' Page counter for the footer. It is reset with _next when printing begins.
    ''' </summary>
    Private _page As Integer
    ''' <summary>
    ''' Used for table cells and the footer, and for the pass/fail texts rendered into images. _bold
    ''' is used for title lines.
    ''' </summary>
    Private ReadOnly _font As New Font("Arial", 9)
    Private ReadOnly _bold As New Font("Arial", 10, FontStyle.Bold)

    ''' <summary>
    ''' Only forwards the phase notation to InitializeSWResources.
    ''' </summary>
    Public Sub InitializeResources(ByVal notation As CommonEnums.SWINFO_PHASE_NOTATION)
        InitializeSWResources(notation)
    End Sub

    ''' <summary>
    ''' Returns False when the setup dialog is closed without Preview; True once the preview closes.
    ''' </summary>
    Public Function PrintData() As Boolean
        ' FrmPrintSetup works on the globals, so they carry the caller's values in and out.
        IniMngr.g_EnvironmentPref = PT_IniMngr
        g_PrintNotes = PT_PrintNotes
        Using setup As New FrmPrintSetup
            setup.LangManager = New LanguagesManager(ResourcesFilename)
            setup.ShowPrintExcitationPoints = PT_ShowPrintExcitationPoints
            setup.ShowPrintWindingAutoCharts = PT_ShowPrintWindingAutoCharts
            ' Returning here skips the copy-back below, so PT_IniMngr and PT_PrintNotes keep the
            ' caller's values when the dialog is cancelled.
            If setup.ShowDialog() <> DialogResult.OK Then Return False
        End Using
        PT_IniMngr = IniMngr.g_EnvironmentPref
        PT_PrintNotes = g_PrintNotes

        ' The report is built once, before the preview. Every rendering of the document then draws
        ' the same fixed item list.
        BuildReport()
        Using doc As New PrintDocument, preview As New PrintPreviewDialog
            doc.DocumentName = PT_PrintData.FileHeader.FileName
            ' The preview can run the document more than once. Without this reset, a second run
            ' would start with _next at the end and produce one page holding only a footer.
            AddHandler doc.BeginPrint, Sub(s As Object, e As PrintEventArgs)
                                           _next = 0
                                           _page = 0
                                       End Sub
            AddHandler doc.PrintPage, AddressOf PrintPage
            preview.Document = doc
            ' The preview gets its pages by raising PrintPage until HasMorePages is False.
            preview.ShowDialog()
        End Using
        ' True means only that the preview was shown, not that anything was sent to a printer.
        Return True
    End Function

    Private Sub BuildReport()
        Dim db As structDatabase = PT_PrintData
        Dim header As Object = Nothing
        Dim i As Integer
        ' Clearing first keeps repeated PrintData calls from stacking a second report onto the
        ' first.
        _items.Clear()

        ' The logo is an Image item, so PrintPage draws it scaled down to at most the page width.
        If IniMngr.g_LogoImage IsNot Nothing Then _items.Add(IniMngr.g_LogoImage)
        _items.Add(ReportMessages(354))
        _items.Add(New Object() {ReportMessages(613), db.FileHeader.FileName})
        If PT_IniMngr.PrintDateTimeOfTest Then _items.Add(New Object() {ReportMessages(614), db.SwInfo.SW_DateTime.ToString()})
        _items.Add(New Object() {ReportMessages(49), DateTime.Now.ToString()})
        _items.Add(New Object() {ReportMessages(8), GetToolsetDesc(CType(db.HwInfo.HW_Model, CommonEnums.STSMODEL))})
        _items.Add(New Object() {ReportMessages(9), GetToolsetSN(db)})

        ' The object's header: the fields its kind has, captioned from the report texts.
        Dim headers As Array = Nothing
        ' Stays NOTYPE_ for any result type not listed below, and is passed that way to
        ' LoadTestList.
        Dim objectType As OBJECT_TYPE = OBJECT_TYPE.NOTYPE_
        Select Case GetResultType(db)
            Case RESULT_TYPE.CURRENT_TRANSFORMER : headers = db.CT_Header : objectType = OBJECT_TYPE.CT_
            Case RESULT_TYPE.VOLTAGE_TRANSFORMER : headers = db.VT_Header : objectType = OBJECT_TYPE.VT_
            Case RESULT_TYPE.POWER_TRANSFORMER : headers = db.PT_Header : objectType = OBJECT_TYPE.PT_
            Case RESULT_TYPE.CIRCUIT_BREAKER : headers = db.CB_Header : objectType = OBJECT_TYPE.CB_
            Case RESULT_TYPE.GROUND_GRID : headers = db.GG_Header : objectType = OBJECT_TYPE.GG_
        End Select
        ' Only the first header entry is printed. A Nothing or empty array skips the whole header
        ' section.
        If headers IsNot Nothing AndAlso headers.Length > 0 Then header = headers.GetValue(0)
        If header IsNot Nothing Then
            _items.Add(ReportMessages(3))
            ' fields and captions are parallel arrays: the field at index i is captioned
            ' ReportMessages(captions(i)), so "Model" at index 3 gets caption 5. Fields are found
            ' by exact name through reflection, and a header type without one of them just omits
            ' that row.
            Dim fields() As String = {"Substation", "Feeder", "Manufacturer", "Model", "SerialNumber", "Operator_"}
            Dim captions() As Integer = {1, 2, 4, 5, 6, 7}
            For i = 0 To fields.Length - 1
                Dim field = header.GetType().GetField(fields(i))
                If field IsNot Nothing Then _items.Add(New Object() {ReportMessages(captions(i)), field.GetValue(header)})
            Next
        End If

        ' Test plan rows: LoadTestList fills a grid whose last two cells are images picked from
        ' these lists, so they are drawn here as a status disc and a result text.
        Using grid As New DataGridView, imgExecuted As New ImageList, imgPassFail As New ImageList
            imgExecuted.ColorDepth = ColorDepth.Depth32Bit
            imgPassFail.ColorDepth = ColorDepth.Depth32Bit
            ' Widened to fit the evaluation text. imgExecuted keeps the default 16 by 16 size,
            ' matching the disc bitmaps.
            imgPassFail.ImageSize = New Size(96, 16)
            ' Each disc's position in this list is its image index: full at 0, empty at 1, half at
            ' 2.
            For Each part As Single In {1.0F, 0.0F, 0.5F}
                Dim bmp As New Bitmap(16, 16)
                Using g = Graphics.FromImage(bmp)
                    ' The pie starts at 12 o'clock (-90 degrees) and sweeps 360 times part degrees
                    ' clockwise, so 0.5 fills the right half. An empty disc gets only the outline.
                    If part > 0 Then g.FillPie(Brushes.Black, 1, 1, 13, 13, -90, 360 * part)
                    g.DrawEllipse(Pens.Black, 1, 1, 13, 13)
                End Using
                imgExecuted.Images.Add(bmp)
            Next
            ' Image index i holds the text of the i-th value in this order, starting from
            ' UNDETERMINED_.
            For Each ev As EVALUATED_ In {EVALUATED_.UNDETERMINED_, EVALUATED_.OK_, EVALUATED_.MIDDLE_, EVALUATED_.KO_}
                Dim bmp As New Bitmap(96, 16)
                Using g = Graphics.FromImage(bmp)
                    g.DrawString(GetEvaluatedDesc(ev), _font, Brushes.Black, 0, 1)
                End Using
                imgPassFail.Images.Add(bmp)
            Next
            ' Four text columns and two image columns, matching the six cells read from each row
            ' below.
            grid.Columns.Add("Num", "")
            grid.Columns.Add("Test", "")
            grid.Columns.Add("Taps", "")
            grid.Columns.Add("Decoded", "")
            grid.Columns.Add(New DataGridViewImageColumn)
            grid.Columns.Add(New DataGridViewImageColumn)
            Dim coll As New List(Of Object)
            LoadDBInCollection(db, coll)
            LoadTestList(grid, coll, objectType, imgExecuted, imgPassFail, db)

            _items.Add(ReportMessages(14))
            ' Column headings line up with the six grid columns. The number and decoded columns
            ' have no heading.
            _items.Add(New Object() {"", ReportMessages(377), ReportMessages(869), "", Messages(519), ReportMessages(75)})
            For Each row As DataGridViewRow In grid.Rows
                ' The grid's placeholder row for new input holds no data. Empty cells come through
                ' as Nothing, which CStr turns into an empty string when printed.
                If Not row.IsNewRow Then _items.Add(New Object() {row.Cells(0).Value, row.Cells(1).Value, row.Cells(2).Value, row.Cells(3).Value, row.Cells(4).Value, row.Cells(5).Value})
            Next
        End Using

        ' Charts, drawn by the chart modules as the result windows draw them.
        If db.CT_Excitation IsNot Nothing Then
            For Each exc In db.CT_Excitation
                ' AddChart runs the drawing lambda at once, so each chart is rendered with the
                ' current excitation entry before the loop moves on.
                AddChart(ReportMessages(894) & " - " & ReportMessages(869) & " " & exc.Tap, Sub(c)
                                                                                               PrepareChartCTExc(c, exc)
                                                                                               RedrawGraphCTExc(c, exc, New struct_CT_EXCITATION() {exc}, True)
                                                                                           End Sub)
                If PT_IniMngr.PrintExcitationPoints Then AddChart(ReportMessages(897) & " - " & ReportMessages(869) & " " & exc.Tap, Sub(c)
                                                                                                                                   PrepareChartCTExc(c, exc)
                                                                                                                                   RedrawGraphTableCTExc(c, exc)
                                                                                                                               End Sub)
            Next
        End If
        If PT_IniMngr.PrintWindingAutoCharts AndAlso db.PT_WindingAuto IsNot Nothing Then
            For Each winding In db.PT_WindingAuto
                ' One chart per winding entry, all under the same title. The whole array is passed
                ' along with the current entry.
                AddChart(Messages(303), Sub(c)
                                            PrepareChartWinding(c)
                                            RedrawGraphWinding(c, winding, db.PT_WindingAuto, True)
                                        End Sub)
            Next
        End If
        If db.PT_NoLoadI IsNot Nothing AndAlso db.PT_NoLoadI.Length > 0 Then
            ' The first no-load entry is drawn as the current one, with the whole array passed as
            ' well.
            AddChart(Messages(305), Sub(c)
                                        PrepareChartPTNoLoadI(c)
                                        RedrawGraphPTNoLoadI(c, db.PT_NoLoadI(0), 0, db.PT_NoLoadI, True)
                                    End Sub)
        End If
        ' All six tan-delta arrays are handled alike. A Nothing array, or an entry without Tests,
        ' adds nothing, and each test gets its own chart.
        For Each tanDelta In {db.CT_TAN_DELTAAUTO, db.VT_TAN_DELTAAUTO, db.PT_TAN_DELTAAUTO, db.CB_TAN_DELTAAUTO, db.TAN_DELTAAUTO, db.REACTOR_TAN_DELTAAUTO}
            If tanDelta Is Nothing Then Continue For
            For Each td In tanDelta
                If td.Tests Is Nothing Then Continue For
                For Each test In td.Tests
                    AddChart(GetTDTypeDesc(td.TDTestType) & " - " & GetTDCapacitanceDesc(td.TDCapacitance), Sub(c)
                                                                                                            PrepareChartTanDelta(c)
                                                                                                            RedrawGraphTanDelta(c, test, td.GraphYAxis, db.SwInfo)
                                                                                                        End Sub)
                Next
            Next
        Next

        If PT_IniMngr.PrintShowNotes Then
            ' A Nothing item forces a page break, so the notes start on a new page. They are
            ' printed as a one-cell row that wraps across the full width.
            _items.Add(Nothing)
            _items.Add(ReportMessages(319))
            _items.Add(New Object() {PT_PrintNotes})
        End If
    End Sub

    Private Sub AddChart(ByVal title As String, ByVal draw As Action(Of CustomChart.CustomChart))
        Using chart As New CustomChart.CustomChart
            ' Charts render at 800 by 450. PrintPage scales them to the page width: with a
            ' 650-wide margin area the chart prints 650 by about 366.
            chart.Size = New Size(800, 450)
            draw(chart)
            _items.Add(title)
            ' The bitmap is taken before the Using block disposes the chart. The title is added
            ' first so it prints above the image.
            _items.Add(chart.GetBitmap())
        End Using
    End Sub

    ''' <summary>
    ''' Draws the items from _next down the page; an item that does not fit goes to the next page.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim area As Rectangle = e.MarginBounds
        Dim y As Single = area.Top
        Dim h As Single

        _page += 1
        ' The footer sits 10 units below the bottom margin, outside the area used for items.
        e.Graphics.DrawString(PT_PrintData.FileHeader.FileName & " - " & _page, _font, Brushes.Black, area.Left, area.Bottom + 10)
        Do While _next < _items.Count
            Dim item As Object = _items(_next)
            If item Is Nothing Then
                _next += 1
                ' A break only ends the page if something was already drawn on it. At the top of a
                ' page it is skipped, so two breaks in a row never leave an empty page.
                If y > area.Top Then Exit Do
                Continue Do
            End If
            If TypeOf item Is Image Then
                Dim img = CType(item, Image)
                Dim w As Single = Math.Min(area.Width, img.Width)
                h = img.Height * w / img.Width
                ' The y > area.Top test lets an item taller than a whole page still print,
                ' clipped, at the top of a fresh page. Without it, _next would never advance and
                ' pages would repeat without end.
                If y + h > area.Bottom AndAlso y > area.Top Then Exit Do
                e.Graphics.DrawImage(img, area.Left, y, w, h)
            ElseIf TypeOf item Is String Then
                ' A title takes 1.5 bold line heights, and its text is drawn a quarter of that
                ' height down, leaving space above and below.
                h = _bold.GetHeight(e.Graphics) * 1.5F
                If y + h > area.Bottom AndAlso y > area.Top Then Exit Do
                e.Graphics.DrawString(CStr(item), _bold, Brushes.Black, area.Left, y + h / 4)
            Else
                Dim cells = CType(item, Object())
                ' Cells share the width equally: six cells on a 650-wide area get about 108 each,
                ' and a single cell gets the full width.
                Dim w As Single = area.Width / cells.Length
                h = _font.GetHeight(e.Graphics)
                For Each cell In cells
                    If TypeOf cell Is Image Then
                        h = Math.Max(h, CType(cell, Image).Height)
                    Else
                        ' Text is measured wrapped to the cell width, so the row grows to fit the
                        ' tallest wrapped cell or image.
                        h = Math.Max(h, e.Graphics.MeasureString(CStr(cell), _font, CInt(w)).Height)
                    End If
                Next
                If y + h > area.Bottom AndAlso y > area.Top Then Exit Do
                For i = 0 To cells.Length - 1
                    If TypeOf cells(i) Is Image Then
                        ' Images are drawn at their own size from the cell's left edge. A 96-wide
                        ' pass/fail image fits in a cell of about 108.
                        e.Graphics.DrawImageUnscaled(CType(cells(i), Image), CInt(area.Left + i * w), CInt(y))
                    Else
                        e.Graphics.DrawString(CStr(cells(i)), _font, Brushes.Black, New RectangleF(area.Left + i * w, y, w, h))
                    End If
                Next
            End If
            y += h
            _next += 1
        Loop
        ' While items remain, the preview asks for another page, and the next PrintPage call
        ' resumes at _next.
        e.HasMorePages = _next < _items.Count
    End Sub

End Class
End Namespace
