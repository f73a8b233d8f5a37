' Edits one resistance test from a test plan, of either the circuit-breaker or the ground-grid
' kind, and drives that test on a connected device. The host sets PT_MyData first, which picks the
' module kind and header, and then PlanTestIndex, which loads the working copy m_DummyData from
' the plan entry's stored test or from defaults, shows it and refreshes the buttons for the device
' state. Control values flow into m_DummyData through SaveValues, and into m_MyData through
' SaveControlValues unless the device is at running level; Save then hands m_MyData to the owning
' FrmResult. Starting a test sends a database built from m_DummyData, and the device's results
' come back through DeviceValuesCallback. m_IsLoaded is False while values are filled in by code,
' so the change handler skips those updates.
Option Compare Text
Option Explicit On
Imports Ext_Controls
Imports STSPrint
Imports STSPrint.MDDatabase
Imports System

Public Class ucResistance

#Region "   Const, Var and Structures"
    Private Const TEMPERATURE_MIN As Integer = -40   '°C
    Private Const TEMPERATURE_MAX As Integer = 70 '°C

    ''' <summary>
    ''' False while the control is being filled by code; cmbTestRange_SelectedIndexChanged exits at
    ''' once while it is False, so loading values does not trigger saves or clamping.
    ''' </summary>
    Private m_IsLoaded As Boolean

    ''' <summary>
    ''' Set only in the PT_MyData setter; chooses the header text and whether tap add/remove works
    ''' on the CB or the GG test plan array. A result type that is neither leaves the previous
    ''' value.
    ''' </summary>
    Private m_ModuleID As structures.MODULE_ID
    Private m_MyData As structDatabase

    ''' <summary>
    ''' Working copy of the current test that every control reads from and writes to; it reaches
    ''' m_MyData only through SaveTest in SaveControlValues or through the tap buttons.
    ''' </summary>
    Private m_DummyData As structures.struct_RESISTANCE
    Private m_Resistance As structures.struct_RESISTANCE

    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult

    Event EventUserControlValidated(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

    ''' <summary>
    ''' The shared gcNomProc collection must exist before any method pushes its name onto it on
    ''' entry.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub

#Region "   Public Properties"

    ''' <summary>
    ''' Must be set before PlanTestIndex, because ResetDummyData and PlanTest both read m_MyData.
    ''' </summary>
    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal MyData As MDDatabase.structDatabase)
            m_MyData = MyData

            ' For example, a GROUND_GRID result type gives GG_RESISTANCE, so SetUserControlLayout
            ' uses the ".lblHeaderGG.Text" translation key.
            Select Case MD_STSPRO.GetResultType(m_MyData)
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    m_ModuleID = structures.MODULE_ID.CB_RESISTANCE
                Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                    m_ModuleID = structures.MODULE_ID.GG_RESISTANCE
            End Select

            SetUserControlLayout()
        End Set
    End Property
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            ' Loading is flagged off first so that combo events raised while UpdateUI fills the
            ' controls do not save half-loaded values; ResetDummyData must run before
            ' FillControlValues, since the UI shows m_DummyData.
            m_IsLoaded = False
            m_TestPlanIndex = Value
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property
#End Region

#Region "   Init functions"
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucResistance:ChangeUserControlMessages")
        On Error GoTo l_error
        GoTo l_exit
' GestError decides how to recover: 1 retries the failing statement, 2 continues after it, and 0
' falls through to l_exit, which pops the name pushed on entry.
l_error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
l_exit:
        ' Removing the last item keeps gcNomProc as a stack of active procedure names, so every
        ' exit path has to reach this line.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucResistance:SetUserControlLayout")
        On Error GoTo l_error
        ' Fields in PnlResistance are editable only when the file header is not read-only.
        EnableControls(PnlResistance, Not m_MyData.FileHeader.ReadOnly_)

        ' Neither branch matches before PT_MyData has set a module, so the header then keeps its
        ' translated text.
        If m_ModuleID = structures.MODULE_ID.CB_RESISTANCE Then
            lblHeader.Text = g_fMain.Translations.GetString(Me.Name & ".lblHeader.Text", String.Empty)

        ElseIf m_ModuleID = structures.MODULE_ID.GG_RESISTANCE Then
            lblHeader.Text = g_fMain.Translations.GetString(Me.Name & ".lblHeaderGG.Text", String.Empty)

        End If
        GoTo l_exit
l_error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
l_exit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub FillControlValues()
        gcNomProc.Add("ucResistance:FillControlValues")
        On Error GoTo l_error
        UpdateUI(m_DummyData)
        ' At running level the tap buttons are left to RefreshControlsByProtocol, which disables
        ' both while a test runs.
        If Not IsRunningLevel Then
            CheckTap()
        End If
        GoTo l_exit
l_error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
l_exit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Derives the displayed resistance bounds by dividing range constants by the test current.
    ''' Example: DC_6A_ with TestI = 5 gives min 0.005/5 = 0.001 Ω and max 65/5 = 13 Ω; DC_400A_
    ''' with TestI = 100 gives 0.000002 Ω and 0.05 Ω.
    ''' </summary>
    Private Sub CalcMinMaxRes()
        Try
            ' A zero current skips the division and sets both bounds to 0; a range value not
            ' listed leaves the earlier bounds in place.
            If m_DummyData.TestI <> 0 Then

                Select Case m_DummyData.TestRange
                    Case CommonEnums.RANGE_OUTPUTS.DC_6A_
                        m_DummyData.TestMinRes = 0.005 / m_DummyData.TestI
                        m_DummyData.TestMaxRes = 65 / m_DummyData.TestI
                    Case CommonEnums.RANGE_OUTPUTS.DC_400A_
                        m_DummyData.TestMinRes = 0.0002 / m_DummyData.TestI
                        m_DummyData.TestMaxRes = 5 / m_DummyData.TestI
                    Case CommonEnums.RANGE_OUTPUTS.DC_2WIRE
                        m_DummyData.TestMinRes = 0
                        m_DummyData.TestMaxRes = 0
                End Select
            Else
                m_DummyData.TestMinRes = 0
                m_DummyData.TestMaxRes = 0

            End If

            SetTextBoxValue(txtTestMinRes, m_DummyData.TestMinRes, "Ω", True)
            SetTextBoxValue(txtTestMaxRes, m_DummyData.TestMaxRes, "Ω", True)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Visibility follows the base license; UpdateUI and EnableBodyControl later reset Clear and
    ''' Evaluate from the execution state, so their final visibility depends on which of these ran
    ''' last.
    ''' </summary>
    Private Sub CheckLicense()
        gcNomProc.Add("ucResistance:CheckLicense")
        On Error GoTo l_error
        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid
        GoTo l_exit
l_error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
l_exit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventLoad_ucResistance(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        gcNomProc.Add("ucResistance:EventLoad_ucResistance")
        On Error GoTo l_error
        m_IsLoaded = False
        CheckLicense()
        ' SetUserControlLayout runs after TranslateControls, so its module-specific header text is
        ' the last one written.
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        SetUserControlLayout()
        ChangeUserControlMessages()
        m_IsLoaded = True
        GoTo l_exit
l_error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
l_exit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventValidated_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        ' Re-raises Validated to the host with the original sender and arguments.
        RaiseEvent EventUserControlValidated(sender, e)
    End Sub

    ''' <summary>
    ''' Runs both when the range combo changes and when the test current box is validated, so it
    ''' also re-clamps a typed current.
    ''' </summary>
    Private Sub cmbTestRange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged, txtTestI.Validated
        Dim MinValue, MaxValue As Double

        Try
            If Not m_IsLoaded Then Exit Sub

            ' The 2-wire range fixes the input range to ACDC_10A_ and locks that combo.
            If GetOutputResistance(cmbTestRange) = CommonEnums.RANGE_OUTPUTS.DC_2WIRE Then
                cmbInputRange.Enabled = False
                SetComboResistanceExternalV(cmbInputRange, CommonEnums.RANGE_INPUTS.ACDC_10A_)
            Else
                cmbInputRange.Enabled = True
            End If

            ' Values are saved before the clamping below, so a clamped current is written back to
            ' m_DummyData and the box but reaches m_MyData only at the next save.
            SaveControlValues()

            MinValue = 0
            MaxValue = 0
            ' Limits are chosen by combo index: 0 allows 0 to 6 A, 1 allows 6 to 400 A, and any
            ' other index hides the current field with limits 0 to 0. Example: switching to index
            ' 0 with TestI = 100 clamps it to 6 and shows "6 A"; index 1 with TestI = 2 raises it
            ' to 6.
            Select Case cmbTestRange.SelectedIndex
                Case 0
                    MinValue = 0
                    MaxValue = 6
                    lblTestI.Visible = True
                    txtTestI.Visible = True

                Case 1
                    MinValue = 6
                    MaxValue = 400
                    lblTestI.Visible = True
                    txtTestI.Visible = True
                Case Else
                    lblTestI.Visible = False
                    txtTestI.Visible = False

            End Select

            txtTestI.PT_TxtMinValue = MinValue
            txtTestI.PT_TxtMaxValue = MaxValue

            If m_DummyData.TestI > MaxValue Then
                m_DummyData.TestI = MaxValue
                SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
            ElseIf m_DummyData.TestI < MinValue Then
                m_DummyData.TestI = MinValue
                SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
            End If
            ' Bounds are recalculated from the clamped current; under the hidden-field case TestI
            ' becomes 0, so both bounds become 0.
            CalcMinMaxRes()
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "   SubForm"
    ''' <summary>
    ''' Receives the Save and SaveOnlyCurrentChange calls, so it must be set through Init before
    ''' either is used.
    ''' </summary>
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property
    Public Sub Init(ByVal FormParent As Object)
        ' FormParent is converted to FrmResult at run time, so any other type raises an invalid
        ' cast.
        Me.Owner = FormParent
        ResetDummyData()
    End Sub
#End Region

#Region "   Public Functions and Load Controls"
    Private Sub ResetDummyData()
        With PlanTest
            ' If the plan entry already has a key, the stored test of the plan's test type under
            ' the first key becomes the working copy; otherwise a default test is used and marked
            ' automatic.
            If .OrdinalKey.Length > 0 Then
                m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_RESISTANCE).Clone
            Else
                m_DummyData = defaults.def_RESISTANCE.Clone
                m_DummyData.AutomaticTest = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Disable the unusefull butons.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckTap()
        ' A plan entry with a key already holds its test, so only removal is offered; with no key,
        ' only adding is.
        With PlanTest
            If .OrdinalKey.Length > 0 Then
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = True
            Else
                btnAddTap.Enabled = True
                btnRemoveTap.Enabled = False
            End If

        End With
    End Sub

    Public Sub Save()
        ' Control values are pushed into m_MyData first, so the owner saves what is on screen,
        ' except at running level, where SaveControlValues skips SaveTest.
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub
    ''' <summary>
    ''' Do not change any datas in the database only the control serial number and version
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    ''' <summary>
    ''' Shows every field of Item and only reads it. Combo lists are loaded before a value is
    ''' selected in them, and at running level the test current box keeps its present text. Clear
    ''' and Evaluate are shown only for an executed test.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As STSPrint.structures.struct_RESISTANCE)

        chkAuto.Checked = Item.AutomaticTest

        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        SetTextBoxValue(txtNomResistance, Item.NomResistance, "Ω", True)
        LoadComboOutputResistance(cmbTestRange)

        SetComboOutputResistance(cmbTestRange, Item.TestRange)

        If Not IsRunningLevel Then
            SetTextBoxValue(txtTestI, Item.TestI, "A", True)
        End If

        SetTextBoxValue(txtTestMinRes, Item.TestMinRes, "Ω", True)
        SetTextBoxValue(txtTestMaxRes, Item.TestMaxRes, "Ω", True)

        SetTextBoxValue(txtMeasCurrentDC, Item.MeasCurrentDC, "A", True)
        SetTextBoxValue(txtMeasVoltageDC, Item.MeasVoltageDC, "V", True)

        LoadComboResistanceExternalV(cmbInputRange)
        SetComboResistanceExternalV(cmbInputRange, Item.InputRange)

        SetTextBoxValue(txtResMeasuredRes, Item.ResMeasuredRes, "Ω", True)
        SetTextBoxValue(txtResMeasuredRes100, Item.ResMeasuredRes100, "%", True)

        If Item.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
            btnClear.Visible = True
            btnEvaluate.Visible = True
        Else
            btnClear.Visible = False
            btnEvaluate.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reverse of UpdateUI: every shown field is read back into Item, which is ByRef so the
    ''' assignments land in the caller's variable even if struct_RESISTANCE is a value type.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_RESISTANCE)

        With Item
            .Evaluation.execution = GetLblExecuted(lblExecuted)
            .Evaluation.evaluated = GetLblEvaluated(lblEvaluated)

            .AutomaticTest = chkAuto.Checked

            .NomResistance = txtNomResistance.PT_TxtValue
            .TestRange = GetOutputResistance(cmbTestRange)

            .TestI = txtTestI.PT_TxtValue
            .TestMinRes = txtTestMinRes.PT_TxtValue
            .TestMaxRes = txtTestMaxRes.PT_TxtValue

            .MeasCurrentDC = txtMeasCurrentDC.PT_TxtValue
            .MeasVoltageDC = txtMeasVoltageDC.PT_TxtValue

            .InputRange = GetOutputResistanceExternalV(cmbInputRange)
            .ResMeasuredRes = txtResMeasuredRes.PT_TxtValue
            .ResMeasuredRes100 = txtResMeasuredRes100.PT_TxtValue
        End With

    End Sub
    Private Sub SaveControlValues()
        gcNomProc.Add("ucResistance:SaveControlValues")
        On Error GoTo l_error

        ' m_DummyData is always updated; m_MyData only while the device is not at running level,
        ' so edits made during a run stay local until the test finishes.
        SaveValues(m_DummyData)

        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If

        GoTo l_exit
l_error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
l_exit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
#End Region

#Region "   Private form handling"
    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' Does nothing when the plan entry already has a key, which stops a second test being
        ' added to the same entry.
        If PlanTest.OrdinalKey.Length > 0 Then
            Exit Sub
        End If
        ' The test is added to the entry at PlanTestIndex in the CB or GG plan; CheckTap then
        ' reads the updated PlanTest to swap the buttons before the whole database is saved.
        If m_ModuleID = structures.MODULE_ID.CB_RESISTANCE Then
            m_MyData.AddTestNoTap(m_MyData.CB_TestPlan(PlanTestIndex), m_DummyData)

        ElseIf m_ModuleID = structures.MODULE_ID.GG_RESISTANCE Then
            m_MyData.AddTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex), m_DummyData)

        End If

        CheckTap()
        Save()

    End Sub
    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click

        If m_ModuleID = structures.MODULE_ID.CB_RESISTANCE Then
            ' After removal the working copy and screen are reloaded from whatever the plan entry
            ' now holds, then the database is saved.
            m_MyData.RemoveTestNoTap(m_MyData.CB_TestPlan(PlanTestIndex))

        ElseIf m_ModuleID = structures.MODULE_ID.GG_RESISTANCE Then
            m_MyData.RemoveTestNoTap(m_MyData.GG_TestPlan(PlanTestIndex))

        End If

        ResetDummyData()
        FillControlValues()

        Save()

    End Sub
    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click

    End Sub
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' Only after OK are the result fields, validity and evaluation reset to defaults; nominal
        ' value, range and current stay, and the cleared test is shown and saved.
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then
            m_DummyData.ResMeasuredRes = defaults.def_RESISTANCE.ResMeasuredRes
            m_DummyData.ResMeasuredRes100 = defaults.def_RESISTANCE.ResMeasuredRes100
            m_DummyData.ResultValidity = defaults.def_RESISTANCE.ResultValidity
            m_DummyData.Evaluation = defaults.def_RESISTANCE.Evaluation
            UpdateUI(m_DummyData)
            Save()
        End If

    End Sub
    ''' <summary>
    ''' Builds a one-test database for the current test and gives m_DummyData a fresh ordinal key as
    ''' a side effect. The test array and header are filled only for the CB module.
    ''' </summary>
    Private Function CreateDummyTest() As STSPrint.MDDatabase.structDatabase
        Try
            Dim DummyDatabase As MDDatabase.structDatabase
            DummyDatabase = New MDDatabase.structDatabase

            ' Internal key for control (list key)
            m_DummyData.OrdinalKey = DummyDatabase.GenerateOrdinalKey
            If m_ModuleID = structures.MODULE_ID.CB_RESISTANCE Then
                ReDim DummyDatabase.CB_Resistance(0)

                DummyDatabase.CB_Resistance.SetValue(m_DummyData, 0)
                DummyDatabase.CB_Header = m_MyData.CB_Header
            ElseIf m_ModuleID = structures.MODULE_ID.GG_RESISTANCE Then

            End If

            Return DummyDatabase
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)

        End Try
    End Function
#End Region

#Region "   Protocol Management"
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' The CB plan is checked first, so it wins whenever m_MyData has one; the GG plan is
            ' used only when the CB plan is Nothing.
            If Not m_MyData.CB_TestPlan Is Nothing Then
                Return m_MyData.CB_TestPlan(PlanTestIndex)

            ElseIf Not m_MyData.GG_TestPlan Is Nothing Then
                Return m_MyData.GG_TestPlan(PlanTestIndex)

            End If

        End Get
    End Property
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True while the device reports RUNNING level; this gates saving into m_MyData, the
            ' test current display and tap handling.
            Return MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try
            ' KeepValues is sent only at running level; then every test button is disabled until
            ' RefreshControlsByProtocol enables them again.
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)

        End Try
    End Sub

    Private Sub txtTestI_EventKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestI.EventKeyDown
        Try

            ' Enter at running level resends the edited test to the device. SaveControlValues
            ' updates only m_DummyData here, so the stored test is not changed.
            If e.KeyCode = Keys.Enter Then
                If IsRunningLevel Then
                    Dim MyDummyData As MDDatabase.structDatabase
                    SaveControlValues()
                    MyDummyData = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
                    g_fMain.TCPProtocol.ResendTest(MyDummyData)
                End If

            End If

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)

        End Try
    End Sub

    Public Sub RefreshControlsByProtocol()
        Try

            Me.CheckLicense()

            ' Without remote control only editing is possible: the test buttons are disabled and
            ' the body is enabled. With it, the buttons follow the device state and level, and
            ' states or levels not listed leave the controls as they were.
            If g_fMain.RemoteControl = False Then

                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False
                EnableBodyControl(True)

                CheckTap()
            Else
                Select Case g_fMain.TCPProtocol.Device.State
                    Case ProtocolEnums.DeviceState.IDLE
                        UcFlash1.IsFlashOn = False
                        btnStart.Enabled = True
                        btnStop.Enabled = False
                        btnKeepValues.Enabled = False
                        EnableBodyControl(True)

                        CheckTap()

                    Case ProtocolEnums.DeviceState.NOT_CONNECTED

                        CheckTap()

                    ' While a test runs, taps, Clear and Evaluate are blocked so the plan and
                    ' results cannot change under it.
                    Case ProtocolEnums.DeviceState.RUNTEST
                        btnAddTap.Enabled = False
                        btnRemoveTap.Enabled = False
                        btnClear.Visible = False
                        btnEvaluate.Visible = False
                        Select Case g_fMain.TCPProtocol.Device.Level
                            Case ProtocolEnums.DeviceLevel.START
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False

                            Case ProtocolEnums.DeviceLevel.RUNNING
                                UcFlash1.IsFlashOn = True
                                btnStart.Enabled = False

                                ' Stop is enabled only once the device reports the run-test button
                                ' as pressed; Keep Values and the editable test current are
                                ' offered only in manual mode, so the operator can adjust the
                                ' current and resend it with Enter.
                                If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                    btnStop.Enabled = True
                                Else
                                    btnStop.Enabled = False
                                End If

                                If chkAuto.Checked = False Then
                                    btnKeepValues.Enabled = True
                                End If

                                If chkAuto.Checked Then

                                Else
                                    txtTestI.Enabled = True

                                End If

                            Case ProtocolEnums.DeviceLevel.RUNTEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False

                            Case ProtocolEnums.DeviceLevel.TEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False

                            Case ProtocolEnums.DeviceLevel.TYPE
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False
                                EnableBodyControl(False)
                        End Select

                End Select

            End If

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)

        End Try
    End Sub

    Private Sub StartTest()
        Try

            Dim MyDummyDatabase As MDDatabase.structDatabase
            ' Values are saved before the test database is built, so the device gets what is on
            ' screen; when the device is not IDLE nothing is sent, but the save still happens.
            SaveControlValues()
            MyDummyDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then

                ' DeviceValuesCallback receives the measurements; buttons and body stay locked
                ' until a refresh or callback changes them.
                g_fMain.TCPProtocol.StartTest(MyDummyDatabase, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)

                DisableAllButton()
                EnableBodyControl(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub
    Private Sub StopTest()
        ' A stop is sent only at running level; at any other level the click does nothing.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then

            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)

        End If
    End Sub

    ''' <summary>
    ''' Replaces the working copy with the first test of the plan's type from the device database,
    ''' but keeps the current ordinal key so the copy still matches its plan entry. A HighLight
    ''' response with an executed test is shown and persisted, and a HighLight response for a test
    ''' not yet executed shows nothing. Any other response is only shown.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)

        m_IsLoaded = False
        Dim CurrentKey As Integer
        CurrentKey = m_DummyData.OrdinalKey

        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = CurrentKey

        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then

            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                FillControlValues()

                ' The first executed result of an entry with no key adds the test to the plan
                ' through the Add Tap handler, which also saves; later results just save.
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

    ''' <summary>
    ''' chkAuto follows enable directly, but once the test is executed every other body control is
    ''' disabled, so results cannot be edited until Clear. Example: enable True on an executed test
    ''' leaves chkAuto enabled, the groups disabled and Clear visible.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            chkAuto.Enabled = enable

            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                enable = False
            End If

            gboNominal.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestI.Enabled = enable
            cmbTestRange.Enabled = enable

            gboMeasures.Enabled = enable
            gboExternalV.Enabled = enable

            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        ' For instrument models 5 and 6, message 535 is shown and no test is started.
        If g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            StartTest()
        End If

    End Sub
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub
    ''' <summary>
    ''' Clear, Evaluate and Help are left alone; RefreshControlsByProtocol enables the test buttons
    ''' again.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnKeepValues.Enabled = False
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)

        End Try

    End Sub
#End Region

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucResistance:btnHelp_Click")
        On Error GoTo l_error
        Dim FrmHelpImage As FrmHelpImage
        Dim ImageName As String
        Dim InputRange As String

        ' The image name is built from the input range index and the test range. Example: 400A
        ' with index 1 gives "CB - Resistance 400A _ 10V.jpg", while 2-wire ignores the input
        ' range and gives "CB - Resistance 2wire.jpg"; an index outside 0 to 2 leaves an empty
        ' input range part. The "CB" prefix is used for both modules.
        ImageName = "CB - Resistance "
        InputRange = String.Empty

        Select Case cmbInputRange.SelectedIndex
            Case 0
                InputRange = "3V"
            Case 1
                InputRange = "10V"
            Case 2
                InputRange = "300V"
        End Select

        Select Case m_DummyData.TestRange
            Case STSPrint.CommonEnums.RANGE_OUTPUTS.DC_6A_
                ImageName = ImageName & "6A _ " & InputRange
            Case STSPrint.CommonEnums.RANGE_OUTPUTS.DC_400A_
                ImageName = ImageName & "400A _ " & InputRange
            Case STSPrint.CommonEnums.RANGE_OUTPUTS.DC_2WIRE
                ImageName = ImageName & "2wire"
        End Select

        ImageName = ImageName & ".jpg"

        FrmHelpImage = New FrmHelpImage
        ' The name is resolved through g_fMain's default member, and the dialog is disposed once
        ' it is closed.
        FrmHelpImage.Filename = g_fMain(ImageName)
        FrmHelpImage.ShowDialog()
        FrmHelpImage.Dispose()

        GoTo l_exit
l_error:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
l_exit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub gboTestValues_Enter(sender As System.Object, e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
End Class
