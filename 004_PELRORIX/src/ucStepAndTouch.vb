' Shows one step-and-touch test of the selected test plan in a user control and writes it back.
' Setting PlanTestIndex drives the load: ResetDummyData copies the stored test, or a default, into
' m_DummyData. UpdateUI then pushes those values into text boxes, combos, radio buttons and the
' two test-point grids, which LoadGridTestPoints builds as DataTables with bitmap cells. Save and
' SaveOnlyCurrentChange go the other way: they store m_DummyData in m_MyData and pass m_MyData to
' the owning FrmResult. Assign PT_MyData and call Init before PlanTestIndex or either save,
' because PlanTest, ResetDummyData and the saves read m_MyData and Owner.
Option Compare Text
Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.MDDatabase
Public Class ucStepAndTouch


    ''' <summary>
    ''' False while PlanTestIndex and UpdateUI are filling the controls, True once they finish; no
    ''' code shown here reads it.
    ''' </summary>
    Private m_IsLoaded As Boolean

    Private m_ModuleID As MODULE_ID

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend Property PT_MyData() As structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As structDatabase)
            m_MyData = value
        End Set
    End Property
    Private m_MyData As structDatabase
    ''' <summary>
    ''' Setting the index reloads everything, and the order matters. ResetDummyData must rebuild
    ''' m_DummyData from the plan at the new index before FillControlValues copies it into the
    ''' controls. m_IsLoaded is cleared first and set again at the end, although UpdateUI also sets
    ''' it True on its own.
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            m_IsLoaded = False
            m_TestPlanIndex = value

            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property
    ''' <summary>
    ''' Working copy of the test: the controls show it, and SaveControlValues writes it into
    ''' m_MyData.
    ''' </summary>
    Private m_DummyData As struct_STEPANDTOUCH
    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult

    Private Sub ChangeUserControlMessages()

        gcNomProc.Add("ucGGSoilResistivity:ChangeUserControlMessages")

        On Error GoTo error_manager

        GoTo exit_proc

' GestError decides what happens next: 1 re-runs the failing statement, 2 continues after it, and
' 0 or any other value falls through to exit_proc.
error_manager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_proc:
        ' Every exit path reaches this line, including the early GoTo exit_proc jumps. It pops the
        ' last entry, which is the name pushed on entry, so gcNomProc stays balanced.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub ucStepAndTouch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Translations are looked up by this control's Name, so renaming the control changes which
        ' texts apply.
        g_fMain.Translations.TranslateControls(Me.Name, Me)
    End Sub

    Private Sub SetUserControlLayout()

        gcNomProc.Add("ucGGSoilResistivity:SetUserControlLayout")

        On Error GoTo error_manager

        GoTo exit_proc

error_manager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_proc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' UpdateUI is called on m_DummyData, so ResetDummyData must already have filled it for the
    ''' current plan.
    ''' </summary>
    Private Sub FillControlValues()

        gcNomProc.Add("ucGGSoilResistivity:FillControlValues")

        On Error GoTo error_manager

        UpdateUI(m_DummyData)
        CheckTap()
        GoTo exit_proc

error_manager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_proc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Builds a new 24-column table from TestPoints and binds it to one grid. FullColumns False
    ''' loads griStep and True loads griTouch; both grids get the same columns.
    ''' </summary>
    Private Sub LoadGridTestPoints(ByVal TestPoints() As struct_SANDT, ByVal FullColumns As Boolean)

        gcNomProc.Add("ucGGStepAndTouch:LoadGridTestPoints")

        On Error GoTo error_manager

        Dim x As Integer
        Dim nImageIndex As Integer
        Dim bmpEvaluated As Bitmap
        Dim bmpExecuted As Bitmap
        Dim ImgGenType As Bitmap
        Dim dtTestPoints As DataTable
        Dim drTestPoint As DataRow = Nothing

        '----------------------
        ' Create the data table
        dtTestPoints = New DataTable("GGStepAndTouch_TESTPOINTS")
        dtTestPoints.Rows.Clear()
        With dtTestPoints.Columns
            .Clear()
            .Add("colNumber", System.Type.GetType("System.Int32"))            '0 Number
            .Add("colExecution", System.Type.GetType("System.Object"))        '1 Execution
            .Add("colManual", System.Type.GetType("System.Object"))           '2 Manual Generation
            .Add("colDescription", System.Type.GetType("System.String"))      '3 Description
            .Add("colX", System.Type.GetType("System.String"))                '4 Coordinate X (m)
            .Add("colY", System.Type.GetType("System.String"))                '5 Coordinate Y (m)
            .Add("colVpos1k", System.Type.GetType("System.String"))           '6 Pos applied voltage (V) 1kOhm
            .Add("colVneg1k", System.Type.GetType("System.String"))           '7 Neg applied voltage (V) 1kOhm
            .Add("colVpos0k", System.Type.GetType("System.String"))           '8 Zero applied voltage (V) 1kOhm
            .Add("colVperIg", System.Type.GetType("System.String"))           '9 Potential Gradient (V/Ig) 1kOhm
            .Add("colVperkA", System.Type.GetType("System.String"))           '10 Potential Gradient (V/kA) 1kOhm
            .Add("colVpos2k", System.Type.GetType("System.String"))           '11 Pos applied voltage (V) 2kOhm
            .Add("colVneg2k", System.Type.GetType("System.String"))           '12 Neg applied voltage (V) 2kOhm
            .Add("colVzero2k", System.Type.GetType("System.String"))          '13 Zero applied voltage (V) 2kOhm
            .Add("colVperIg2k", System.Type.GetType("System.String"))         '14 Potential Gradient (V/Ig) 2kOhm
            .Add("colVperkA2k", System.Type.GetType("System.String"))         '15 Potential Gradient (V/kA) 2kOhm
            .Add("colVposOpen", System.Type.GetType("System.String"))         '16 Pos applied voltage (V) Open
            .Add("colVnegOpen", System.Type.GetType("System.String"))         '17 Neg applied voltage (V) Open
            .Add("colVzeroOpen", System.Type.GetType("System.String"))        '18 Zero applied voltage (V) Open
            .Add("colVperIgOpen", System.Type.GetType("System.String"))       '19 Potential Gradient (V/Ig) Open
            .Add("colVperkAOpen", System.Type.GetType("System.String"))       '20 Potential Gradient (V/kA) Open
            .Add("colIpos", System.Type.GetType("System.String"))             '21 Current (A) Positive
            .Add("colIneg", System.Type.GetType("System.String"))             '22 Current (A) Negative

            ' Evaluation image column, added after the 23 numbered columns.
            .Add("colEvaluated", System.Type.GetType("System.Object"))
        End With
        '-------------------
        ' Load the datatable
        If Not TestPoints Is Nothing Then
            ' Uses the array's own bounds, so arrays that do not start at 0 are read completely.
            For x = TestPoints.GetLowerBound(0) To TestPoints.GetUpperBound(0)
                ' Numeric values are stored as text from FormatValue: coordinates with 0 decimals,
                ' voltages and gradients with 2, currents with 3.
                drTestPoint = dtTestPoints.NewRow
                With TestPoints
                    '0 Number
                    drTestPoint.Item("colNumber") = TestPoints(x).Number
                    '1 Execution
                    If TestPoints(x).Evaluate.execution >= 0 And TestPoints(x).Evaluate.execution < imgExecuted.Images.Count Then
                        ' Only codes inside 0..Count-1 of imgExecuted are used. With five images,
                        ' a code of -1 or 5 falls back to image 0.
                        nImageIndex = CInt(TestPoints(x).Evaluate.execution)
                    Else
                        nImageIndex = 0
                    End If
                    ' Each cell gets its own Bitmap. The chosen index is kept in Tag, so the cell
                    ' still carries the numeric code.
                    bmpExecuted = CopyImage(imgExecuted.Images(nImageIndex))
                    bmpExecuted.Tag = nImageIndex
                    drTestPoint.Item("colExecution") = bmpExecuted
                    '2 Manual Generation
                    If TestPoints(x).GenType >= 0 And TestPoints(x).GenType < imgGeneration.Images.Count Then
                        ' Same range check against imgGeneration: an out-of-range GenType shows
                        ' image 0.
                        nImageIndex = CInt(TestPoints(x).GenType)
                    Else
                        nImageIndex = 0
                    End If
                    ImgGenType = CopyImage(imgGeneration.Images(nImageIndex))
                    ImgGenType.Tag = nImageIndex
                    drTestPoint.Item("colManual") = ImgGenType
                    '3 Description
                    drTestPoint.Item("colDescription") = TestPoints(x).Description
                    '4 Coordinate X (m)
                    drTestPoint.Item("colX") = FormatValue(TestPoints(x).CoordX, " ", 0, True)
                    '5 Coordinate Y (m)
                    drTestPoint.Item("colY") = FormatValue(TestPoints(x).CoordY, " ", 0, True)
                    '6 Pos applied voltage (V) 1kOhm
                    drTestPoint.Item("colVpos1k") = FormatValue(TestPoints(x).Vpos1k, " ", 2, True)
                    '7 Neg applied voltage (V) 1kOhm
                    drTestPoint.Item("colVneg1k") = FormatValue(TestPoints(x).Vneg1k, " ", 2, True)
                    '8 Zero applied voltage (V) 1kOhm
                    drTestPoint.Item("colVpos0k") = FormatValue(TestPoints(x).Vzero1k, " ", 2, True)
                    '9 Potential Gradient (V/Ig) 1kOhm
                    drTestPoint.Item("colVperIg") = FormatValue(TestPoints(x).VperIg1k, " ", 2, True)
                    '10 Potential Gradient (V/kA) 1kOhm
                    drTestPoint.Item("colVperkA") = FormatValue(TestPoints(x).VperkA1k, " ", 2, True)
                    '11 Pos applied voltage (V) 2kOhm
                    drTestPoint.Item("colVpos2k") = FormatValue(TestPoints(x).Vpos2k, " ", 2, True)
                    '12 Neg applied voltage (V) 2kOhm
                    drTestPoint.Item("colVneg2k") = FormatValue(TestPoints(x).Vneg2k, " ", 2, True)
                    '13 Zero applied voltage (V) 2kOhm
                    drTestPoint.Item("colVzero2k") = FormatValue(TestPoints(x).Vzero2k, " ", 2, True)
                    '14 Potential Gradient (V/Ig) 2kOhm
                    drTestPoint.Item("colVperIg2k") = FormatValue(TestPoints(x).VperIg2k, " ", 2, True)
                    '15 Potential Gradient (V/kA) 2kOhm
                    drTestPoint.Item("colVperkA2k") = FormatValue(TestPoints(x).VperkA2k, " ", 2, True)
                    '16 Pos applied voltage (V) Open
                    drTestPoint.Item("colVposOpen") = FormatValue(TestPoints(x).VposOpen, " ", 2, True)
                    '17 Neg applied voltage (V) Open
                    drTestPoint.Item("colVnegOpen") = FormatValue(TestPoints(x).VnegOpen, " ", 2, True)
                    '18 Zero applied voltage (V) Open
                    drTestPoint.Item("colVzeroOpen") = FormatValue(TestPoints(x).VzeroOpen, " ", 2, True)
                    '19 Potential Gradient (V/Ig) Open
                    drTestPoint.Item("colVperIgOpen") = FormatValue(TestPoints(x).VperIgOpen, " ", 2, True)
                    '20 Potential Gradient (V/kA) Open
                    drTestPoint.Item("colVperkAOpen") = FormatValue(TestPoints(x).VperkAOpen, " ", 2, True)

                    '21 Current (A) Positive
                    drTestPoint.Item("colIpos") = FormatValue(TestPoints(x).Ipos, " ", 3, True)
                    '22 Current (A) Negative
                    drTestPoint.Item("colIneg") = FormatValue(TestPoints(x).Ineg, " ", 3, True)
                    'Evaluation
                    If TestPoints(x).Evaluate.evaluated >= 0 And TestPoints(x).Evaluate.evaluated < imgEvaluated.Images.Count Then
                        ' Same range check against imgEvaluated for the evaluation state.
                        nImageIndex = CInt(TestPoints(x).Evaluate.evaluated)
                    Else
                        nImageIndex = 0
                    End If
                    bmpEvaluated = CopyImage(imgEvaluated.Images(nImageIndex))
                    bmpEvaluated.Tag = nImageIndex
                    drTestPoint.Item("colEvaluated") = bmpEvaluated
                End With
                ' Rows are added in array order, so grid row i matches TestPoints element i
                ' starting from the lower bound.
                dtTestPoints.Rows.Add(drTestPoint)
            Next
        End If

        '-------------------------
        ' Attach data table to data grid
        Dim dtOld As DataTable
        ' The old table is taken before the new one is bound, and its images are disposed only
        ' afterwards, so the grid is never bound to disposed bitmaps.
        If FullColumns = False Then
            dtOld = TryCast(griStep.DataSource, DataTable)
            griStep.DataSource = dtTestPoints
        Else
            dtOld = TryCast(griTouch.DataSource, DataTable)
            griTouch.DataSource = dtTestPoints
        End If
        DisposeTableImages(dtOld)
        GoTo exit_proc

error_manager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_proc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


    ''' <summary>
    ''' Returns a new Bitmap and disposes Source through Using, so the caller must not use Source
    ''' after this call.
    ''' </summary>
    Private Function CopyImage(ByVal Source As Image) As Bitmap
        Using Source
            Return New Bitmap(Source)
        End Using
    End Function

    ''' <summary>
    ''' Disposes every Image cell (execution, generation and evaluation) of a table that has been
    ''' replaced. Nothing is returned by TryCast when the grid had no DataTable bound, and then this
    ''' method does nothing.
    ''' </summary>
    Private Sub DisposeTableImages(ByVal Table As DataTable)
        If Table Is Nothing Then Exit Sub
        For Each Row As DataRow In Table.Rows
            For Each Value As Object In Row.ItemArray
                If TypeOf Value Is Image Then CType(Value, Image).Dispose()
            Next
        Next
    End Sub

    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property


    ''' <summary>
    ''' CType raises an InvalidCastException if FormParent is not a FrmResult. ResetDummyData reads
    ''' PlanTest, so PT_MyData must already be set.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = CType(FormParent, FrmResult)

        ResetDummyData()

    End Sub
    ''' <summary>
    ''' With at least one OrdinalKey, the test stored under the plan's test type and first key is
    ''' cloned; otherwise the default step-and-touch test is cloned. Either way the result goes into
    ''' m_DummyData.
    ''' </summary>
    Private Sub ResetDummyData()
        With PlanTest
            If .OrdinalKey.Length > 0 Then
                '¿search in database?
                m_DummyData = CType(CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_STEPANDTOUCH).Clone(), structures.struct_STEPANDTOUCH)
            Else
                '¿search in defaults?
                m_DummyData = CType(defaults.def_GGSTEPANDTOUCH.Clone(), structures.struct_STEPANDTOUCH)
            End If
        End With

    End Sub


    Public Sub CheckTap()
        If (PlanTest.OrdinalKey.Length > 0) Then

        End If
    End Sub


    ''' <summary>
    ''' SaveControlValues puts m_DummyData into m_MyData first, so the owner receives the updated
    ''' data. Owner must have been set by Init.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)

    End Sub

    ''' <summary>
    ''' Same sequence as Save, except the owner's SaveOnlyCurrentChange receives m_MyData.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()

        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)

    End Sub


    ''' <summary>
    ''' Fills every control from Item. The fault current is shown with one decimal, so 12.34 gives
    ''' "12.3 A" with the current culture's decimal separator.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As struct_STEPANDTOUCH)
        m_IsLoaded = False
        '¿fill test values?

        txtFaultCurrent.Text = String.Format("{0:F1} A", Item.NomFaultCurrent)
        SetTextBoxValue(txtFaultClearingTime, Item.NomClearanceTime, "s", False)

        ' Each combo is loaded before its index is set from Item, so the value lookup runs against
        ' the filled list.
        Combos.LoadComboStepAndTouchStandard(cmbStandard)
        Combos.SetComboIndexStepAndTouchStandard(cmbStandard, Item.Standard)
        ' A GenerationMode outside the three handled values leaves the radio buttons as they were.
        Select Case Item.GenerationMode
            Case enum_STEPANDTOUCH_GENMODE.MANUAL_
                rdbGenManual.Checked = True
            Case enum_STEPANDTOUCH_GENMODE.MANUAL_SINUSOID_
                rdbGenManSinusoid.Checked = True
            Case enum_STEPANDTOUCH_GENMODE.AUTO_IN300V_
                rdbGenAuto.Checked = True
        End Select
        Combos.LoadComboStepAndTouchTestRange(cmbTestRange)
        Combos.SetComboIndexStepAndTouchRange(cmbTestRange, Item.TestRange)
        SetTextBoxValue(txtMaxVoltage, Item.MaxVoltage, "V", False)
        SetTextBoxValue(txtTestCurrent, Item.TestCurrent, "A", False)

        ' The step points go to griStep and the touch points to griTouch.
        LoadGridTestPoints(Item.TestPointsStep, False)
        LoadGridTestPoints(Item.TestPointsTouch, True)

        m_IsLoaded = True
    End Sub


    Private Sub SaveValues(ByRef Item As structures.struct_STEPANDTOUCH)
    End Sub



    ''' <summary>
    ''' Stores m_DummyData in m_MyData under the current plan's test type. Errors here go through
    ''' GestError and are not passed on to Save or SaveOnlyCurrentChange.
    ''' </summary>
    Private Sub SaveControlValues()

        gcNomProc.Add("ucGGSoilResistivity:SaveControlValues")

        On Error GoTo error_manager
        SaveValues(m_DummyData)
        m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        GoTo exit_proc

error_manager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_proc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached elsewhere.
    ''' </summary>
    Private Sub griStep_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        gcNomProc.Add("ucStepAndTouch:griStep_SelectionChanged")

        On Error GoTo error_manager
        Dim Row2Show As Integer
        ' Tab 0 of GridContainer selects griStep and any other tab selects griTouch. An empty grid
        ' exits before CurrentRow is read.
        If Me.GridContainer.SelectedIndex = 0 Then
            If griStep.Rows.Count = 0 Then GoTo exit_proc
            Row2Show = griStep.CurrentRow.Index
        Else
            If griTouch.Rows.Count = 0 Then GoTo exit_proc
            Row2Show = griTouch.CurrentRow.Index
        End If
        GoTo exit_proc

error_manager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_proc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Opens "Step and Touch - STLG.jpg", or "Step and Touch - STLG mains sync.jpg" when the
    ''' generation mode is MANUAL_, as a modal dialog.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

        gcNomProc.Add("ucStepAndTouch:btnHelp_Click")

        On Error GoTo error_manager
        Dim myForm As FrmHelpImage = Nothing
        Dim myFile As String
        myFile = "Step and Touch - STLG"
        If m_DummyData.GenerationMode = enum_STEPANDTOUCH_GENMODE.MANUAL_ Then
            myFile = myFile & " mains sync"
        End If
        myFile = myFile & ".jpg"
        myForm = New FrmHelpImage
        myForm.Filename = g_fMain.GetHelpImageFullPath(myFile)
        myForm.ShowDialog()
        GoTo exit_proc

error_manager:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_proc:
        ' Runs on the normal path and after any error, so the dialog is always disposed once
        ' created.
        If myForm IsNot Nothing Then myForm.Dispose()
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Reads the plan at PlanTestIndex from m_MyData on every access, so it needs PT_MyData to be
    ''' set and the index to be valid.
    ''' </summary>
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            Return m_MyData.GG_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public Sub RefreshControlsByProtocol()

    End Sub

End Class
