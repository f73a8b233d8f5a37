Imports System.IO
Imports System.Reflection
Imports NPOI.HSSF.UserModel
Imports PELRORIX
Imports STSPrint
Imports STSPrint.structures

''' <summary>
''' Evaluate, Clear and the exports of the test panels, each opened from a result window the way a
''' click on its test plan row opens it.
''' </summary>
<Collection("Program")>
Public Class EvaluateExportTests

    ''' <summary>
    ''' Every test runs this before it builds a window, either directly or through OpenRow; each
    ''' test ends with f.Close(), and the flag set here keeps that close from raising a question box
    ''' outside any WithDialogs handler.
    ''' </summary>
    Private Shared Sub Start()
        ProgramStart.Start()
        ' Result windows close without the save question, as when the main window closes them.
        MDGlobal.g_fMain.CloseMDIChildrenWithoutAsk = True
    End Sub

    ' A result window, shown, with the panel of plan row 0 open.
    Private Shared Function OpenRow(db As MDDatabase.structDatabase) As FrmResult
        ' OpenRow needs Start's global state as well, so the caller does not have to call Start
        ' first.
        Start()
        Dim f As New FrmResult
        ' The database is assigned before Show, so the form's load code already sees the test
        ' data.
        f.PT_MyDatabase = db
        f.Show()
        ' Pumps pending messages so the shown window finishes loading before the private ShowUC is
        ' called.
        Application.DoEvents()
        ' ShowUC is private, so it is reached through reflection; the first argument 0 is the plan
        ' row the comment above names, and the other two arguments are passed as they stand.
        GetType(FrmResult).GetMethod("ShowUC", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {0, -1, False})
        ' Pumps messages again so the opened panel's controls exist before Find searches for them.
        Application.DoEvents()
        Return f
    End Function

    ' The types of the windows that opened while act ran; each went to handle, and those handle
    ' did not take (error boxes) were closed.
    Private Shared Function WithDialogs(act As Action, handle As Func(Of Form, Boolean)) As String()
        ' Every opened window is handed to handle, and one that handle returns False for is
        ' closed. A modal box that nothing answers is therefore still dismissed, and because the
        ' tests compare the returned names as an exact ordered array, an unexpected box makes the
        ' assertion fail.
        Return ProgramStart.WithDialogs(act, Sub(d)
                                                 If Not handle(d) Then d.Close()
                                             End Sub).Select(Function(d) d.GetType().Name).ToArray()
    End Function

    Private Shared Function Find(Of T As Control)(parent As Control, name As String) As T
        ' Controls.Find with True searches all descendants and returns an array; an empty result
        ' makes (0) throw, and a control of another type makes CType throw, so a missing or
        ' renamed control fails the test at this point.
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ' A message box answered OK (or Yes).
    Private Shared Function Confirm(d As Form) As Boolean
        Dim yes = d.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK" OrElse b.Text = "Yes")
        ' Any window other than a message box, or a message box with no OK or Yes button, returns
        ' False, so WithDialogs closes it instead.
        If d.GetType().Name <> "MessageBoxForm" OrElse yes Is Nothing Then Return False
        yes.PerformClick()
        Return True
    End Function

    ' Mono's file dialog: the editable combo takes the name, the accept button saves.
    Private Shared Function SaveAs(d As Form, file As String) As Boolean
        If d.GetType().Name <> "DialogForm" Then Return False
        ' Only a control whose type is exactly ComboBox with the DropDown style is taken, which
        ' skips derived combo types and the read-only lists; the file name is typed into that
        ' editable combo.
        d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        ' Clicking the dialog's AcceptButton does the save with the typed name.
        CType(d.AcceptButton, Button).PerformClick()
        Return True
    End Function

    Private Shared Function CTResult() As MDDatabase.structDatabase
        Dim db As New MDDatabase.structDatabase
        db.FileHeader.FileName = "CT"
        ' The header starts from the program's default CT header and is then given a single tap,
        ' number 1, at 1000 A primary, with a 5 A secondary: a nominal ratio of 1000 / 5 = 200.
        Dim header As struct_CT_HEADER = CType(defaults.def_CTHEADER.Clone, struct_CT_HEADER)
        header.Taps = {New struct_CTTAP With {.Number = 1, .Name = "S1-S2", .PrimaryCurrent = 1000}}
        header.SecondaryCurrent = 5
        db.CT_Header = {header}
        Return db
    End Function

    ' A CT with one executed current-ratio test on tap 1: 1000 A / 5 A measured against 200.
    Private Shared Function CTRatioResult() As MDDatabase.structDatabase
        Dim db = CTResult()
        ' The plan row is added before the test is attached, because AddTestMultiTap takes the
        ' plan entry db.CT_TestPlan(0).
        db.AddTestPlan(MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Dim ratio As struct_CT_RATIOI = CType(defaults.def_CTRATIOI.Clone, struct_CT_RATIOI)
        ratio.NomIPrimary = 1000 : ratio.NomISecondary = 5 : ratio.NomIRatio = 200
        ' 1000 A over 5.05 A measures a ratio of about 198.02; stored as 198 against the nominal
        ' 200, the error is (198 - 200) / 200 * 100 = -1 %, which matches ResErrorPer100 and the
        ' automatic note.
        ratio.MeasIPrimary = 1000 : ratio.MeasISecondary = 5.05
        ratio.ResRatio = 198 : ratio.ResErrorPer100 = -1
        ratio.Evaluation.execution = EXECUTION_.EXECUTED_
        ' The stored verdict starts as OK, so a KO after the dialog can only come from the user's
        ' choice.
        ratio.Evaluation.evaluated = EVALUATED_.OK_
        ratio.Evaluation.automaticnote = "within 1 %"
        Dim taps() As Integer = {}
        db.AddTestMultiTap(db.CT_TestPlan(0), ratio, taps, 1, 1)
        Return db
    End Function

    <Fact>
    Public Sub Evaluate_TheUsersVerdictAndNoteAreStored()
        Dim f = OpenRow(CTRatioResult())
        Dim shownNote As String = Nothing
        ' The handler reads the automatic note the dialog shows, picks KO, types a user note and
        ' confirms. Any other window is closed and then shows up in seen.
        Dim seen = WithDialogs(Sub() Find(Of Button)(f, "btnEvaluate").PerformClick(),
                               Function(d)
                                   If Not TypeOf d Is FrmEvaluation Then Return False
                                   shownNote = Find(Of TextBox)(d, "txtAutomaticNotes").Text
                                   Find(Of RadioButton)(d, "optKO").Checked = True
                                   Find(Of TextBox)(d, "txtUserNotes").Text = "burden too high"
                                   Find(Of Button)(d, "btnOK").PerformClick()
                                   Return True
                               End Function)

        Assert.Equal({"FrmEvaluation"}, seen)
        Assert.Equal("within 1 %", shownNote)
        ' The verdict is read back from the form's database, so this checks what the dialog
        ' stored, not just what it displayed.
        Dim ev = f.PT_MyDatabase.CT_RatioI(0).Evaluation
        Assert.Equal(EVALUATED_.KO_, ev.evaluated)
        Assert.Equal("burden too high", ev.usernote)
        f.Close()
    End Sub

    <Fact>
    Public Sub Clear_ConfirmedResetsResultsAndEvaluation()
        Dim f = OpenRow(CTRatioResult())
        ' Confirm answers the clear question with OK or Yes; any other window would be closed
        ' unanswered.
        Dim seen = WithDialogs(Sub() Find(Of Button)(f, "btnClear").PerformClick(), AddressOf Confirm)

        Assert.Equal({"MessageBoxForm"}, seen)
        Dim ratio = f.PT_MyDatabase.CT_RatioI(0)
        ' Result fields and the execution state must equal the defaults, while the measured
        ' secondary set to 5.05 in CTRatioResult must survive.
        Assert.Equal(defaults.def_CTRATIOI.ResRatio, ratio.ResRatio)
        Assert.Equal(defaults.def_CTRATIOI.ResErrorPer100, ratio.ResErrorPer100)
        Assert.Equal(defaults.def_CTRATIOI.Evaluation.execution, ratio.Evaluation.execution)
        ' Measured values stay.
        Assert.Equal(5.05, ratio.MeasISecondary)
        f.Close()
    End Sub

    ' The sampled-value ratio panel judges polarity against the header's polarity tolerance (30°
    ' here) once the user types the sampled value: a secondary 12° off passes, 170° off fails.
    <Theory>
    <InlineData(12.0, CommonEnums.POLARITY_.OK_)>
    <InlineData(170.0, CommonEnums.POLARITY_.KO_)>
    Public Sub RatioIEC9_PolarityIsJudgedAgainstTheHeaderTolerance(angle As Double, expected As CommonEnums.POLARITY_)
        Dim db = CTResult()
        ' The header is switched to the IEC 61850-9 transformer type for the sampled-value test
        ' module added below.
        db.CT_Header(0).TrasfoType = enum_TRASFOTYPE.IEC61850_9_
        db.CT_Header(0).Tolerances.TolPolarity = 30
        db.AddTestPlan(MODULE_ID.CT_RATIO_POLARITY_IEC9, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Dim test As struct_CT_IEC9 = CType(defaults.def_CTRATIOIEC9.Clone, struct_CT_IEC9)
        test.NomIPrimary = 1000 : test.MeasIPrimary = 1000 : test.MeasISecondaryAngle = angle
        test.Evaluation.execution = EXECUTION_.EXECUTED_
        db.AddTestNoTap(db.CT_TestPlan(0), test)
        Dim f = OpenRow(db)

        Dim sampled = Find(Of Ext_Controls.Ext_Textbox)(f, "txtSampledMeasure")
        ' The value is set directly, and then the Validated event is raised, because setting the
        ' value alone is not leaving the box.
        sampled.PT_TxtValue = 40
        ' What leaving the box after typing raises.
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sampled, New Object() {EventArgs.Empty})
        ' The database check on CT_IEC9(0) comes after this call, so ResPolarity is read back from
        ' what the panel saved.
        f.SaveBeforeSwitch()

        Assert.Equal(MD_STSPRO.GetPolarityDesc(expected), Find(Of TextBox)(f, "txtResPolarity").Text)
        Assert.Equal(expected, f.PT_MyDatabase.CT_IEC9(0).ResPolarity)
        f.Close()
    End Sub

    <Fact>
    Public Sub RogowskiExportExcel_WritesTheNominalsAndMeasures()
        Dim db = CTResult()
        db.AddTestPlan(MODULE_ID.CT_ROGOWSKY_RATIO, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Dim test As struct_CT_ROGOWSKI = CType(defaults.def_CTROGOWSKI.Clone, struct_CT_ROGOWSKI)
        test.NomIPrimary = 800 : test.NomVSecondary = 0.15 : test.NomFrequency = 50 : test.TestFrequency = 60
        test.MeasIPrimary = 250.5 : test.MeasVSecondary = 0.047
        test.Evaluation.execution = EXECUTION_.EXECUTED_
        db.AddTestNoTap(db.CT_TestPlan(0), test)
        Dim f = OpenRow(db)
        ' The "N" format gives 32 hex digits without hyphens, so each run writes its own temporary
        ' file.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xls")

        ' SaveAs is tried first, so the file dialog gets the name; the "exported" box that follows
        ' is answered by Confirm.
        Dim seen = WithDialogs(Sub() Find(Of Button)(f, "btnExportExcel").PerformClick(),
                               Function(d) SaveAs(d, file) OrElse Confirm(d))

        ' The file dialog, then the "exported" box.
        Assert.Equal({"DialogForm", "MessageBoxForm"}, seen)
        Using stream = IO.File.OpenRead(file)
            Dim sheet = New HSSFWorkbook(stream).GetSheetAt(0)
            ' Row 0 pairs the panel's nominal primary current label with 800. Rows 1 and 2 hold
            ' the nominal secondary voltage and the nominal frequency, and rows 7 and 8 the
            ' measured current and voltage.
            Assert.Equal(Find(Of Label)(f, "lblNomIPrimary").Text, sheet.GetRow(0).GetCell(0).StringCellValue)
            Assert.Equal(800, sheet.GetRow(0).GetCell(1).NumericCellValue)
            Assert.Equal(0.15, sheet.GetRow(1).GetCell(1).NumericCellValue)
            Assert.Equal(50, sheet.GetRow(2).GetCell(1).NumericCellValue)
            Assert.Equal(250.5, sheet.GetRow(7).GetCell(1).NumericCellValue)
            Assert.Equal(0.047, sheet.GetRow(8).GetCell(1).NumericCellValue)
        End Using
        IO.File.Delete(file)
        f.Close()
    End Sub

    <Fact>
    Public Sub TanDeltaExportGraph_SavesTheChartOfTheSelectedTest()
        Start()
        Dim db As New MDDatabase.structDatabase
        ' The program's demo tan delta object (DebugMode) as the measured data.
        Dim args As Object() = {MD_STSPRO.RESULT_TYPE.TANDELTA, Nothing}
        GetType(FrmMain).GetMethod("DemoGenerateTanDeltaData", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MDGlobal.g_fMain, args)
        db.TAN_DELTAAUTO = CType(args(1), struct_TANDELTAAUTO())
        Dim f = OpenRow(db)
        Dim chart = Find(Of CustomChart.CustomChart)(f, "chartCapacitance")
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".bmp")

        ' Right click on the chart (the context-menu message a click sends), Export graph.
        Dim at = chart.PointToScreen(New Point(10, 10))
        ' The lParam carries the screen point with Y in the high word and X in the low word; a
        ' screen point (110, 210) gives 210 * 65536 + 110 = 13762670.
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(chart, New Object() {Message.Create(chart.Handle, &H7B, chart.Handle, New IntPtr(at.Y << 16 Or at.X))})
        ' Only the save dialog is expected here: SaveAs types the file name and accepts.
        Dim seen = WithDialogs(Sub() chart.ContextMenuStrip.Items("ExportGraphToolStripMenuItem").PerformClick(),
                               Function(d) SaveAs(d, file))

        Assert.Equal({"DialogForm"}, seen)
        Using image = Drawing.Image.FromFile(file)
            ' The saved image must have the same pixel size as the chart control.
            Assert.Equal(chart.Size, image.Size)
        End Using
        IO.File.Delete(file)
        f.Close()
    End Sub

    <Fact>
    Public Sub WindingAutoExportExcel_OneSheetPerTestedTap()
        Start()
        ' A new power transformer (no tap changer), as Add New makes it, with the automatic winding
        ' test of HV tap 1 in its plan.
        GetType(FrmMain).GetMethod("LoadForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MDGlobal.g_fMain, New Object() {MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER})
        ' The last FrmResult among the MDI children is taken as the window LoadForm just opened.
        Dim f = MDGlobal.g_fMain.MdiChildren.OfType(Of FrmResult).Last()
        Find(Of Button)(f, "btnPTWindingAuto").PerformClick()
        Dim panel = f.Controls.Find("UcPTWindingAuto", True)(0)
        ' temperatures in Fahrenheit
        Find(Of RadioButton)(panel, "rdTempFahrenheit").Checked = True
        ' A single tap is added, so the export is expected to produce exactly one sheet, titled
        ' for HV.
        Find(Of Button)(panel, "btnAddTap").PerformClick()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xls")

        ' The export asks first, then shows the file dialog, then the done box: Confirm answers
        ' both boxes and SaveAs names the file.
        Dim seen = WithDialogs(Sub() Find(Of Button)(panel, "btnExportExcel").PerformClick(),
                               Function(d) SaveAs(d, file) OrElse Confirm(d))

        ' Export? yes; the file; exported.
        Assert.Equal({"MessageBoxForm", "DialogForm", "MessageBoxForm"}, seen)
        Using stream = IO.File.OpenRead(file)
            Dim book = New HSSFWorkbook(stream)
            Assert.Equal(1, book.NumberOfSheets)
            Assert.EndsWith(": HV", book.GetSheetAt(0).GetRow(0).GetCell(0).StringCellValue)
            ' the ambient and reference temperatures carry the test's unit
            Dim unit As String = "[" & MD_STSPRO.GetTemperatureUOM(TEMP_TYPE.FAHRENHEIT_) & "]="
            ' Rows 6 and 7 hold the ambient and reference temperatures, and both labels must end
            ' with the Fahrenheit unit picked on the panel, followed by "=".
            Assert.EndsWith(unit, book.GetSheetAt(0).GetRow(6).GetCell(0).StringCellValue)
            Assert.EndsWith(unit, book.GetSheetAt(0).GetRow(7).GetCell(0).StringCellValue)
        End Using
        IO.File.Delete(file)
        f.Close()
    End Sub

End Class
