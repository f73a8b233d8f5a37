' Edits one demagnetizer test of a test plan in a user control, working on a private copy of the
' test (m_DummyData) rather than on the stored record. Setting PlanTestIndex loads that copy from
' the database or from defaults, shows it in the controls and sets the buttons from the device
' protocol state. Save and SaveOnlyCurrentChange read the controls back into the copy, store it in
' m_MyData and hand m_MyData to the owning FrmResult. Tests run over g_fMain.TCPProtocol, and the
' device reports results through DeviceValuesCallback. PT_MyData must be set before PlanTestIndex
' or Init, because both read the plan and tests from m_MyData.
Option Compare Text

Imports STSPrint

Public Class ucPTDemagnetizer
    ''' <summary>
    ''' Database holding the test plan and stored tests; PlanTest indexes PT_TestPlan in it, and
    ''' Save passes it to the owner after the working copy has been written into it.
    ''' </summary>
    Private m_MyData As MDDatabase.structDatabase
    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Working copy of the test shown on screen. The controls are read from and written to it, and
    ''' it reaches m_MyData only through SaveControlValues.
    ''' </summary>
    Private m_DummyData As structures.struct_PT_DEMAGNETIZER
    ''' <summary>
    ''' Help images for the two instrument families, resolved through g_fMain in btnHelp_Click.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME As String = "PT - Demag STDE.jpg"
    Private Const HELP_IMAGE_FILENAME_STCS_PLUS As String = "PT - Demag STCSP.jpg"
    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property
    ''' <summary>
    ''' Changing the index reloads everything in a fixed order: ResetDummyData must come before
    ''' FillControlValues, which shows the copy, and RefreshControlsByProtocol comes last because
    ''' EnableProtocolControls reads the loaded execution state.
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            m_IsLoaded = False
            m_TestPlanIndex = Value
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property
    ' ********************************************************************************
    ' Name   : ucPTDemagnetizer_Load
    ' ********************************************************************************
    Private Sub ucPTDemagnetizer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Pushes the procedure name on gcNomProc so GestError can report it; Exit_Renamed pops the
        ' last entry again.
        gcNomProc.Add("ucPTDemagnetizer:ucPTDemagnetizer_Load")
        On Error GoTo Error_Renamed
        m_IsLoaded = False
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        m_IsLoaded = True
        GoTo Exit_Renamed
Error_Renamed:
        ' GestError chooses recovery: 1 retries the failing line, 2 continues after it, and 0
        ' falls through to the exit so the name stack is still popped.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Exit_Renamed:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub ResetDummyData()
        ' Only the first ordinal key of the plan entry is used, even if it has several. With no
        ' key the test is not yet stored, so the copy comes from the defaults.
        If PlanTest.OrdinalKey.Length > 0 Then
            m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_PT_DEMAGNETIZER).Clone()
        Else
            m_DummyData = defaults.def_PTDEMAGNETIZER.Clone()
        End If
    End Sub
    Private Sub FillControlValues()
        gcNomProc.Add("ucPTDemagnetizer:FillControlValues")
        On Error GoTo Error_Renamed
        UpdateUI(m_DummyData)
        ' During a running test EnableProtocolControls(False) has disabled the tap buttons, and
        ' skipping CheckTap here keeps a refill from enabling them again.
        If Not IsRunningLevel Then
            CheckTap()
        End If
        GoTo Exit_Renamed
Error_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Exit_Renamed:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub UpdateUI(ByRef Item As structures.struct_PT_DEMAGNETIZER)
        Dim bFlag As Boolean
        Dim MaxRange As Double
        Dim DischargeCurrent As Double
        m_IsLoaded = False
        ' Nominal currents of all three windings are shown, the tertiary one even when it is
        ' hidden. Dividing a Double by a zero voltage gives Infinity or NaN rather than an
        ' exception.
        SetTextBoxValue(txtPrimary, GetNominalCurrent(structures.PT_WINDING_SIDE.HV_), "A", True)
        SetTextBoxValue(txtSecondary, GetNominalCurrent(structures.PT_WINDING_SIDE.LV_), "A", True)
        SetTextBoxValue(txtTertiary, GetNominalCurrent(structures.PT_WINDING_SIDE.T_), "A", True)

        ' The tertiary field, radio button and check boxes are shown only for THREEWINDING_
        ' transformers.
        bFlag = If(m_MyData.PT_Header(0).PtConfiguration.PTType = structures.PT_TYPES.THREEWINDING_, True, False)
        txtTertiary.Visible = bFlag
        radioT.Visible = bFlag
        chkResT_A.Visible = bFlag
        chkResT_B.Visible = bFlag
        chkResT_C.Visible = bFlag

        ' Setting Checked can raise the CheckedChanged handlers further down, which write the
        ' radio state back into m_DummyData and may call UpdateUI again.
        radioHV.Checked = If(Item.TestWinding = structures.PT_WINDING_SIDE.HV_, True, False)
        radioLV.Checked = If(Item.TestWinding = structures.PT_WINDING_SIDE.LV_, True, False)
        radioT.Checked = If(Item.TestWinding = structures.PT_WINDING_SIDE.T_, True, False)
        radioA.Checked = If(Item.TestPhase = structures.PT_PHASE_.PHASE_A, True, False)
        radioB.Checked = If(Item.TestPhase = structures.PT_PHASE_.PHASE_B, True, False)
        radioC.Checked = If(Item.TestPhase = structures.PT_PHASE_.PHASE_C, True, False)

        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)
        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        ' The combo must be filled with the available outputs before Item.TestRange can be
        ' selected in it.
        Combos.LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_DEMAGNETIZER, m_MyData)
        Combos.SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_DEMAGNETIZER, Item.TestRange, m_MyData)
        SetTextBoxValue(txtTestI, Item.TestI, "A", True)
        SetTextBoxValue(txtMeasCurrentDC, Item.MeasCurrentDC, "A", True)
        SetTextBoxValue(txtMeasVoltageDC, Item.MeasVoltageDC, "V", True)

        ' Index layout is 3 per winding: HV phases A, B, C at 0 to 2, LV at 3 to 5 and tertiary at
        ' 6 to 8. A missing array or one with fewer than 9 entries leaves the check boxes as they
        ' were.
        If Not Item.ResTestExecuted Is Nothing AndAlso Item.ResTestExecuted.Length > 8 Then
            chkResHV_A.Checked = Item.ResTestExecuted(0)
            chkResHV_B.Checked = Item.ResTestExecuted(1)
            chkResHV_C.Checked = Item.ResTestExecuted(2)
            chkResLV_A.Checked = Item.ResTestExecuted(3)
            chkResLV_B.Checked = Item.ResTestExecuted(4)
            chkResLV_C.Checked = Item.ResTestExecuted(5)
            chkResT_A.Checked = Item.ResTestExecuted(6)
            chkResT_B.Checked = Item.ResTestExecuted(7)
            chkResT_C.Checked = Item.ResTestExecuted(8)
        End If
        Try
            ' The chart's reference discharge current is 0.05 % of NominalPower / PrimaryVoltage,
            ' for example 1000 / 10 = 100 giving 0.05. This differs from GetDischargeCurrent,
            ' which uses the √3 factor and the selected winding.
            MaxRange = m_MyData.PT_Header(0).PtConfiguration.NominalPower / m_MyData.PT_Header(0).PtConfiguration.PrimaryVoltage
            DischargeCurrent = MaxRange * 0.0005
            If Item.DemagnetizeSamples.Length > 0 Then
                MDPTDemagnetizer.PrepareChart(chartResults)
                ' The sample set is picked as 3 × winding + phase using the enum values as
                ' numbers: winding 1 and phase 2 draw sample 5. A missing sample array or an index
                ' out of range throws, and the exception goes to ManageInternalError.
                MDPTDemagnetizer.RedrawGraph(chartResults, Item.DemagnetizeSamples(3 * m_DummyData.TestWinding + m_DummyData.TestPhase), DischargeCurrent, True)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
        m_IsLoaded = True
    End Sub
    ''' <summary>
    ''' Throws if the parent is not a FrmResult. ResetDummyData needs m_MyData and the plan index to
    ''' be set already.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = CType(FormParent, FrmResult)
        ResetDummyData()
    End Sub
    Public Sub Save()
        ' The controls are written into m_MyData first, so the owner saves what is on screen.
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub
    Private Sub SaveControlValues()
        gcNomProc.Add("ucGGLineImpedance:SaveControlValues")
        On Error GoTo Error_Renamed
        ' The test is filed under the current plan entry's test type.
        SaveValues(m_DummyData)
        m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        GoTo Exit_Renamed
Error_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Exit_Renamed:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' If no winding or phase radio button is checked, the values fall back to T_ and PHASE_C.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_PT_DEMAGNETIZER)
        If radioHV.Checked Then
            Item.TestWinding = structures.PT_WINDING_SIDE.HV_
        ElseIf radioLV.Checked Then
            Item.TestWinding = structures.PT_WINDING_SIDE.LV_
        Else
            Item.TestWinding = structures.PT_WINDING_SIDE.T_
        End If
        If radioA.Checked Then
            Item.TestPhase = structures.PT_PHASE_.PHASE_A
        ElseIf radioB.Checked Then
            Item.TestPhase = structures.PT_PHASE_.PHASE_B
        Else
            Item.TestPhase = structures.PT_PHASE_.PHASE_C
        End If
        Item.Evaluation.evaluated = GetLblEvaluated(lblEvaluated)
        Item.Evaluation.execution = GetLblExecuted(lblExecuted)

        ' The selected combo index is mapped back to an output value, the reverse of
        ' SetComboOutputsHIGHIAC in UpdateUI.
        Item.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.PT_DEMAGNETIZER, m_MyData)
        Item.TestI = txtTestI.PT_TxtValue
        Item.MeasCurrentDC = txtMeasCurrentDC.PT_TxtValue
        Item.MeasVoltageDC = txtMeasVoltageDC.PT_TxtValue
        ' Uses the same 9-entry layout as UpdateUI and is skipped under the same condition, so a
        ' short array is never written.
        If Not Item.ResTestExecuted Is Nothing AndAlso Item.ResTestExecuted.Length > 8 Then
            Item.ResTestExecuted(0) = chkResHV_A.Checked
            Item.ResTestExecuted(1) = chkResHV_B.Checked
            Item.ResTestExecuted(2) = chkResHV_C.Checked
            Item.ResTestExecuted(3) = chkResLV_A.Checked
            Item.ResTestExecuted(4) = chkResLV_B.Checked
            Item.ResTestExecuted(5) = chkResLV_C.Checked
            Item.ResTestExecuted(6) = chkResT_A.Checked
            Item.ResTestExecuted(7) = chkResT_B.Checked
            Item.ResTestExecuted(8) = chkResT_C.Checked
        End If
    End Sub
    Public Sub CheckTap()
        ' A plan entry either has a stored test or not, so exactly one of Add and Remove is
        ' enabled.
        If PlanTest.OrdinalKey.Length > 0 Then
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        Else
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        End If
    End Sub
    Private Sub CheckLicense()
        gcNomProc.Add("ucPTVectorGroup:CheckLicense")
        On Error GoTo Error_Renamed
        ' Test buttons are shown only with a valid base license. EnableProtocolControls later
        ' overrides Clear and Evaluate again.
        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid
        GoTo Exit_Renamed
Error_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Exit_Renamed:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Function GetNominalCurrent(ByVal winding As structures.PT_WINDING_SIDE) As Double
        ' Three-phase nominal current S / (√3 × V) for the chosen winding, for example 1000 /
        ' (1.732 × 10) ≈ 57.7. Any other winding value falls through and returns 0.
        Select Case winding
            Case structures.PT_WINDING_SIDE.HV_
                Return (1.0 / Math.Sqrt(3)) * m_MyData.PT_Header(0).PtConfiguration.NominalPower / m_MyData.PT_Header(0).PtConfiguration.PrimaryVoltage
            Case structures.PT_WINDING_SIDE.LV_
                Return (1.0 / Math.Sqrt(3)) * m_MyData.PT_Header(0).PtConfiguration.NominalPower / m_MyData.PT_Header(0).PtConfiguration.SecondaryVoltage
            Case structures.PT_WINDING_SIDE.T_
                Return (1.0 / Math.Sqrt(3)) * m_MyData.PT_Header(0).PtConfiguration.NominalPower / m_MyData.PT_Header(0).PtConfiguration.TertiaryVoltage
        End Select
    End Function
    ''' <summary>
    ''' Returns 0.05 % of the selected winding's nominal current, for example 57.7 × 0.0005 ≈ 0.029.
    ''' The initial 800 is always overwritten.
    ''' </summary>
    Private Function GetDischargeCurrent() As Double
        Dim NomI As Double = 800.0
        Dim DischargeCurrent As Double
        NomI = GetNominalCurrent(m_DummyData.TestWinding)
        DischargeCurrent = NomI * 0.0005
        Return DischargeCurrent
    End Function
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' Read afresh on every access, so it follows both PlanTestIndex and changes made to
            ' m_MyData. An index outside PT_TestPlan throws.
            Return m_MyData.PT_TestPlan(PlanTestIndex)
        End Get
    End Property
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property
    ''' <summary>
    ''' Shadows rather than overrides Control.Refresh, so the copy is redrawn only when this method
    ''' is called through a ucPTDemagnetizer reference.
    ''' </summary>
    Public Shadows Sub Refresh()
        UpdateUI(m_DummyData)
        MyBase.Refresh()
    End Sub
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()
            ' Without remote control both Start and Stop are disabled, but the groups stay
            ' editable and the tap buttons follow CheckTap.
            If Not g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                EnableProtocolControls(True)
                CheckTap()
                Exit Sub
            End If
            ' IDLE allows a start. NOT_CONNECTED only updates the tap buttons. RUNTEST locks
            ' editing and enables Stop and the flash only at the RUNNING level. STOPTEST changes
            ' nothing.
            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    UcFlash1.IsFlashOn = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    EnableProtocolControls(True)
                    CheckTap()
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    CheckTap()
                Case ProtocolEnums.DeviceState.RUNTEST
                    UcFlash1.IsFlashOn = False
                    EnableProtocolControls(False)
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            btnStop.Enabled = True
                            UcFlash1.IsFlashOn = True
                        Case ProtocolEnums.DeviceLevel.RUNTEST
                        Case ProtocolEnums.DeviceLevel.TEST
                        Case ProtocolEnums.DeviceLevel.TYPE
                    End Select
                Case ProtocolEnums.DeviceState.STOPTEST
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try
            ' Clear and Evaluate are shown only for a EXECUTED_ execution. This runs after
            ' CheckLicense and overrides the visibility it set.
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If
            ' Disabling the four groups blocks editing of the test while it runs.
            gboConnections.Enabled = enable
            gboTestValues.Enabled = enable
            gboMeasures.Enabled = enable
            gboResults.Enabled = enable
            ' Only disabling touches Start, Stop and the tap buttons; when enabling, the callers
            ' set them.
            If Not enable Then
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = False
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub StartTest()
        Dim DummyDataBase As MDDatabase.structDatabase
        Try
            ' Saving first makes the database match the screen before the single-test database is
            ' built from the working copy.
            SaveControlValues()
            DummyDataBase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            ' The test is only sent when the device is idle. Results come back through
            ' DeviceValuesCallback.
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                g_fMain.TCPProtocol.StartTest(DummyDataBase, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
                EnableProtocolControls(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub StopTest()
        ' Stop is sent only at the RUNNING level; at any other level the click does nothing.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            EnableProtocolControls(False)
        End If
    End Sub
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        m_IsLoaded = False
        ' The test taken from the device's database would replace the working copy's key, so the
        ' plan's ordinal key is kept and put back.
        Dim OrdinalKey As Integer = m_DummyData.OrdinalKey
        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = OrdinalKey
        ' Only a HighLight response with a EXECUTED_ execution is persisted. A test not yet in
        ' the plan is added, which also saves it. Other responses only refresh the screen.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                FillControlValues()
                ' An executed test with no stored entry is added through the Add Tap handler,
                ' which saves it; otherwise it is saved over the existing entry.
                If PlanTest.OrdinalKey.Length = 0 Then
                    btnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
            m_IsLoaded = True
        Else
            FillControlValues()
            m_IsLoaded = True
        End If
    End Sub
    Public Sub UpdateData(ByVal Data As structures.struct_PT_DEMAGNETIZER)
        Try
            ' The incoming data is cloned before it is shown. It is saved only when its execution
            ' is EXECUTED_, as in DeviceValuesCallback.
            m_DummyData = Data.Clone()
            FillControlValues()
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' Also called from DeviceValuesCallback with Nothing arguments. A plan entry that already
        ' has a stored test is left as it is.
        If PlanTest.OrdinalKey.Length > 0 Then
            Exit Sub
        End If
        ' The copy goes through an Object variable and is assigned back, so whatever AddTestNoTap
        ' leaves in it becomes the working copy.
        Dim Dummy As Object = m_DummyData
        m_MyData.AddTestNoTap(m_MyData.PT_TestPlan(m_TestPlanIndex), Dummy)
        m_DummyData = Dummy
        CheckTap()
        Save()
    End Sub
    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        m_MyData.RemoveTestNoTap(m_MyData.PT_TestPlan(m_TestPlanIndex))
        ' The copy is reloaded from the keys the entry has left, or from the defaults if it has
        ' none, and then the controls and the database are refreshed.
        ResetDummyData()
        FillControlValues()
        Save()
    End Sub
    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim fEvaluate As New FrmEvaluation()
        fEvaluate.Evaluation = m_DummyData.Evaluation
        If fEvaluate.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_DummyData.Evaluation = fEvaluate.Evaluation
            UpdateUI(m_DummyData)
            ' The evaluation is saved only when the working copy has an ordinal key above zero;
            ' otherwise it stays in the copy until the next save.
            If m_DummyData.OrdinalKey > 0 Then
                Save()
            End If
        End If
    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' The ordinal key is kept across the reset so that Save overwrites the same stored
            ' test instead of orphaning it.
            Dim OrdinalKey As Integer = m_DummyData.OrdinalKey
            m_DummyData = defaults.def_PTDEMAGNETIZER.Clone()
            m_DummyData.OrdinalKey = OrdinalKey
            UpdateUI(m_DummyData)
            Save()
        End If
    End Sub
    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' For instrument models 4, 5 and 6 no test is started; message 535 from MDMessages is
        ' shown instead.
        If (g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Or g_fMain.instrumentModel = 4) Then
            MessageBox.Show(CStr(MDMessages.Messages(535)), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            StartTest()
        End If
    End Sub
    Private Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub
    Private Sub Phases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioA.CheckedChanged, radioB.CheckedChanged, radioC.CheckedChanged
        ' Runs both when a radio is checked and when it is unchecked. With no phase checked it
        ' falls back to PHASE_C, and the chart is redrawn only when the phase really changed,
        ' since the drawn sample depends on it.
        Try
            Dim Temp As structures.PT_PHASE_ = m_DummyData.TestPhase
            If radioA.Checked Then
                m_DummyData.TestPhase = structures.PT_PHASE_.PHASE_A
            ElseIf radioB.Checked Then
                m_DummyData.TestPhase = structures.PT_PHASE_.PHASE_B
            Else
                m_DummyData.TestPhase = structures.PT_PHASE_.PHASE_C
            End If
            If Temp <> m_DummyData.TestPhase Then
                UpdateUI(m_DummyData)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub radioHV_LV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioHV.CheckedChanged, radioLV.CheckedChanged, radioT.CheckedChanged
        ' Same pattern as Phases_Click for the winding: with none checked it falls back to T_, and
        ' it redraws only on a real change because the sample index depends on the winding.
        Try
            Dim Temp As structures.PT_WINDING_SIDE = m_DummyData.TestWinding
            If radioHV.Checked Then
                m_DummyData.TestWinding = structures.PT_WINDING_SIDE.HV_
            ElseIf radioLV.Checked Then
                m_DummyData.TestWinding = structures.PT_WINDING_SIDE.LV_
            Else
                m_DummyData.TestWinding = structures.PT_WINDING_SIDE.T_
            End If
            If Temp <> m_DummyData.TestWinding Then
                UpdateUI(m_DummyData)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ' ********************************************************************************
    ' Name   : btnHelp_Click
    ' ********************************************************************************
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucPTDemagnetizer:btnHelp_Click")
        On Error GoTo Error_Renamed
        Dim fBitmap As New FrmHelpImage()
        ' The indexer on g_fMain turns each image name into the value FrmHelpImage expects, one
        ' for each instrument family.
        fBitmap.FilenameStde = g_fMain(HELP_IMAGE_FILENAME)
        fBitmap.FilenameStcsPlus = g_fMain(HELP_IMAGE_FILENAME_STCS_PLUS)
        fBitmap.ShowDialog()
        GoTo Exit_Renamed
Error_Renamed:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Exit_Renamed:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
End Class
