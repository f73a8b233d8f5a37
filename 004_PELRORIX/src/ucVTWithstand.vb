' Edits and runs one voltage withstand test for a power or voltage transformer test-plan entry.
' The entry's test is held as a working record in m_DummyData, copied from the database held in
' m_MyData or from defaults. Setting PT_MyData chooses the module and header, and setting
' PlanTestIndex reloads the working record and the controls, so the database must be set first.
' Control values flow into the working record, then into m_MyData, then to the owning result form.
' Device runs go through g_fMain.TCPProtocol, and DeviceValuesCallback takes measured records back
' into the working record.
Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.CommonEnums

Public Class ucVTWithstand

    Inherits System.Windows.Forms.UserControl

    Private m_IsLoaded As Boolean
    Private m_ModuleID As MODULE_ID
    ''' <summary>
    ''' Module chosen by SetHeader from the database's result type; it picks the PT or VT test plan,
    ''' the license flag and the help image.
    ''' </summary>
    Private m_MyData As MDDatabase.structDatabase
    ''' <summary>
    ''' Working record shown by the controls: a clone of the plan entry's stored test, or of the
    ''' defaults when the entry has no test yet.
    ''' </summary>
    Private m_DummyData As struct_CT_WITHSTAND
    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then
            ' gcNomProc is a shared procedure-name stack; every method here pushes its name on
            ' entry and removes the last item on exit, so it must exist before any of them run.
            gcNomProc = New Collection
        End If

    End Sub

#Region " MDI Data "

    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return (m_MyData)
        End Get
        Set(ByVal Value As MDDatabase.structDatabase)
            m_MyData = Value
            ' SetHeader must run before the combo load because it sets the m_ModuleID passed to
            ' it.
            SetHeader()
            Combos.LoadComboOutputsHIGHIAC(cmbTestRange, m_ModuleID, m_MyData)
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Set(ByVal Value As Integer)
            m_IsLoaded = False
            m_TestPlanIndex = Value
            ' The steps run in order: reload the record for the new entry, clamp its voltage, show
            ' it, then apply device and license state.
            ResetDummyData()
            ' Passing False keeps CheckLimits from saving the controls first; they still hold the
            ' previous entry's values and would overwrite the record just loaded.
            CheckLimits(False)
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
        Get
            Return (m_TestPlanIndex)
        End Get
    End Property

#End Region

#Region " UserControl Setup "

    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucVTWithstand:ChangeUserControlMessages")
        On Error GoTo GestError
        GoTo EndSub
GestError:
        ' The handler's return picks the recovery: 1 retries the failing statement, 2 continues
        ' after it, 0 leaves through EndSub, which pops this method's name.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucVTWithstand:SetUserControlLayout")
        On Error GoTo GestError
        ' Every control on the panel is disabled when the file header marks the file read-only.
        EnableControls(PnlCTWithstand, Not m_MyData.FileHeader.ReadOnly_)
        GoTo EndSub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

    Private Sub FillControlValues()
        gcNomProc.Add("ucVTWithstand:FillControlValues")
        On Error GoTo GestError
        Call UpdateUI(m_DummyData)
        ' While the device is at RUNNING level the tap buttons keep the state set by
        ' RefreshControlsByProtocol.
        If Not Me.IsRunningLevel Then
            CheckTap()
        End If
        GoTo EndSub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetHeader()
        gcNomProc.Add("ucVTWithstand:SetHeader")
        On Error GoTo GestError

        ' Result types other than these two leave m_ModuleID and the header text unchanged.
        Select Case GetResultType(m_MyData)
            Case RESULT_TYPE.POWER_TRANSFORMER
                m_ModuleID = MODULE_ID.PT_VOLTAGE_WITHSTAND
                lblHeader.Text = g_fMain.Translations.GetString("ucVTWithstand.lblHeaderPT.Text", "")
            Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                m_ModuleID = MODULE_ID.VT_VOLTAGE_WITHSTAND
                lblHeader.Text = g_fMain.Translations.GetString("ucVTWithstand.lblHeader.Text", "")
        End Select
        GoTo EndSub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub CheckLicense()
        gcNomProc.Add("ucVTWithstand:CheckLicense")
        On Error GoTo GestError

        ' A PT module follows the PT tan delta license flag; any other module follows the base
        ' license flag.
        If m_ModuleID = MODULE_ID.PT_VOLTAGE_WITHSTAND Then
            btnStart.Visible = g_fMain.isPTTanDeltaLicenseValid
            btnStop.Visible = g_fMain.isPTTanDeltaLicenseValid
            btnKeepValues.Visible = g_fMain.isPTTanDeltaLicenseValid
            btnEvaluate.Visible = g_fMain.isPTTanDeltaLicenseValid
            btnClear.Visible = g_fMain.isPTTanDeltaLicenseValid
        Else
            btnStart.Visible = g_fMain.isBaseLicenseValid
            btnStop.Visible = g_fMain.isBaseLicenseValid
            btnKeepValues.Visible = g_fMain.isBaseLicenseValid
            btnEvaluate.Visible = g_fMain.isBaseLicenseValid
            btnClear.Visible = g_fMain.isBaseLicenseValid
        End If

        GoTo EndSub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventLoad_ucVTWithstand(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucVTWithstand:EventLoad_ucVTWithstand")
        On Error GoTo GestError

        m_IsLoaded = False
        ' License visibility is applied before translation and layout; m_IsLoaded stays False
        ' across these steps.
        CheckLicense()
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        SetUserControlLayout()
        ChangeUserControlMessages()
        m_IsLoaded = True

        GoTo EndSub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucVTWithstand:btnHelp_Click")
        On Error GoTo GestError

        Dim fh As FrmHelpImage

        Dim filename As String = String.Empty

        ' Any other module leaves filename empty.
        Select Case m_ModuleID
            Case MODULE_ID.PT_VOLTAGE_WITHSTAND
                filename = "PT - Voltage withstand.jpg"
            Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                filename = "VT - Voltage withstand.jpg"
        End Select

        fh = New FrmHelpImage
        fh.Filename = g_fMain(filename)
        fh.ShowDialog()

        GoTo EndSub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        ' The dialog is disposed here so the error path also releases it; fh is checked because an
        ' error can occur before it is created.
        If fh IsNot Nothing Then fh.Dispose()
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#Region " Public methods "

    Public ReadOnly Property PlanTest() As struct_Testplan
        Get
            If m_ModuleID = MODULE_ID.PT_VOLTAGE_WITHSTAND Then
                ' Both branches index the chosen plan array with PlanTestIndex, so the index must
                ' be valid for the module's plan.
                Return m_MyData.PT_TestPlan(PlanTestIndex)
            Else
                Return m_MyData.VT_TestPlan(PlanTestIndex)
            End If
        End Get
    End Property

    Public Property Owner() As FrmResult
        Get
            Return (m_FormResult)
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property

    ''' <summary>
    ''' DirectCast raises an error when the parent is not a FrmResult; the record reset needs
    ''' PT_MyData to be set beforehand.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = DirectCast(FormParent, FrmResult)
        Call ResetDummyData()
    End Sub

    Private Sub ResetDummyData()
        Dim TestItem As structures.struct_Testplan = PlanTest
        Dim CTW As struct_CT_WITHSTAND
        ' A non-empty OrdinalKey means the plan entry already has a stored test; its first key
        ' selects the one loaded.
        If TestItem.OrdinalKey.Length > 0 Then
            m_DummyData = CType(CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), struct_CT_WITHSTAND).Clone(), struct_CT_WITHSTAND)
        Else
            ' A new record starts from a clone of the defaults with automatic testing switched on.
            CTW = CType(defaults.def_CTWITHSTAND.Clone, struct_CT_WITHSTAND)
            m_DummyData = CTW
            m_DummyData.AutomaticTest = True
        End If
    End Sub

    Public Sub CheckTap()
        ' Only one of the two tap buttons is enabled: remove when the entry has a stored test, add
        ' when it has none.
        If PlanTest.OrdinalKey.Length > 0 Then
            'remove tap
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        Else
            'add tap
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        End If
    End Sub

    Public Sub Save()
        ' Both save paths first move the control values into the working record and m_MyData, then
        ' pass the whole database to the owner.
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

#End Region

#Region " Data management "

    ''' <summary>
    ''' ByRef lets the same record be read here and written by SaveValues; each control is given the
    ''' value, its unit and a flag.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As struct_CT_WITHSTAND)

        'event execution
        MD_STSPRO.SetLblExecuted(lblExecuted, Item.Evaluation.execution)

        'event evaluate
        MD_STSPRO.SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        'testing
        chkAuto.Checked = Item.AutomaticTest
        chkSwitchOffTest.Checked = Item.SwitchOffTest

        'MaxIAC
        SetTextBoxValue(txtMaxIAC, Item.MaxIAC, "A", True)

        'TestTime
        SetTextBoxValue(txtTestTime, Item.TestTime, "s", False)

        'Testvoltage
        If Not Me.IsRunningLevel Then
            ' The voltage box is not overwritten while the device runs, keeping a value the
            ' operator is adjusting live.
            SetTextBoxValue(txtTestVoltage, Item.TestVoltage, "V", True)
        End If

        'TestRange
        Call Combos.SetComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.CT_VOLTAGE_WITHSTAND, Item.TestRange, m_MyData)

        'Frequency
        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)

        'Measure
        SetTextBoxValue(txtMeasCurrentAC, Item.MeasCurrentAC, "A", True)
        SetTextBoxValue(txtMeasVoltageAC, Item.MeasVoltageAC, "V", True)

        'Results
        SetTextBoxValue(txtResMaxCurrent, Item.ResMaxCurrent, "A", True)
        SetTextBoxValue(txtResTime, Item.ResTime, "s", False)
        SetTextBoxValue(txtResImpedance, Item.ResImpedance, "Ω", True)

    End Sub

    ''' <summary>
    ''' Reverses UpdateUI field by field; on an error the record keeps the fields already written
    ''' and the error is reported, not raised.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As struct_CT_WITHSTAND)
        Try

            With Item
                'event execution
                Item.Evaluation.execution = MD_STSPRO.GetLblExecuted(lblExecuted)

                'event evaluate
                Item.Evaluation.evaluated = MD_STSPRO.GetLblEvaluated(lblEvaluated)


                'testing
                Item.AutomaticTest = chkAuto.Checked
                Item.SwitchOffTest = chkSwitchOffTest.Checked

                'MaxIAC
                Item.MaxIAC = txtMaxIAC.PT_TxtValue

                'TestTime
                Item.TestTime = txtTestTime.PT_TxtValue

                'TestRange
                Item.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.CT_VOLTAGE_WITHSTAND, m_MyData)

                'Testvoltage
                Item.TestVoltage = txtTestVoltage.PT_TxtValue

                'TestFrequency
                Item.TestFrequency = txtTestFrequency.PT_TxtValue

                'Measurements
                Item.MeasCurrentAC = txtMeasCurrentAC.PT_TxtValue
                Item.MeasVoltageAC = txtMeasVoltageAC.PT_TxtValue

                'Results
                Item.ResMaxCurrent = txtResMaxCurrent.PT_TxtValue
                Item.ResTime = txtResTime.PT_TxtValue
                Item.ResImpedance = txtResImpedance.PT_TxtValue

            End With

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
            Exit Sub
        End Try
    End Sub

    Private Sub SaveControlValues()
        gcNomProc.Add("ucVTWithstand:SaveControlValues")
        On Error GoTo GestError
        Call SaveValues(m_DummyData)
        ' While the device runs only the working record changes; txtTestVoltage_EventKeyDown
        ' stores it explicitly before resending.
        If Not Me.IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If
        GoTo EndSub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EndSub
        End Select
EndSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' An entry that already has a stored test cannot get a second one.
        If PlanTest.OrdinalKey.Length > 0 Then
            Return
        End If
        If m_ModuleID = MODULE_ID.PT_VOLTAGE_WITHSTAND Then
            ' The working record is added as the entry's test, then the tap buttons are refreshed
            ' and the database saved.
            m_MyData.AddTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex), m_DummyData)
        Else
            m_MyData.AddTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex), m_DummyData)
        End If
        Call CheckTap()
        Call Save()
    End Sub

    Private Sub BtnRemoveTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        If m_ModuleID = MODULE_ID.PT_VOLTAGE_WITHSTAND Then
            m_MyData.RemoveTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex))
        Else
            m_MyData.RemoveTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex))
        End If
        ' After removal the entry usually has no key, so the record is rebuilt from defaults and
        ' shown before saving.
        ResetDummyData()
        FillControlValues()
        Call Save()
    End Sub

    Private Sub btnEvaluate_Click(sender As System.Object, e As System.EventArgs) Handles btnEvaluate.Click

        Dim formEvaluation As New FrmEvaluation()

        ' The dialog edits the evaluation only; on Cancel the working record is left as it was.
        formEvaluation.Evaluation = m_DummyData.Evaluation

        If (formEvaluation.ShowDialog() = DialogResult.OK) Then
            m_DummyData.Evaluation = formEvaluation.Evaluation
            UpdateUI(m_DummyData)
            ' Only a record that already has a database key is saved; otherwise the new evaluation
            ' stays in the working record until a tap is added.
            If m_DummyData.OrdinalKey > 0 Then
                Save()
            End If
        End If
        formEvaluation.Dispose()
    End Sub


    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click

        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            ' Only the result, validity and evaluation fields return to defaults; settings such as
            ' voltage, range and frequency are kept.
            m_DummyData.ResultValidity = defaults.def_CTWITHSTAND.ResultValidity
            m_DummyData.Evaluation = defaults.def_CTWITHSTAND.Evaluation
            m_DummyData.ResImpedance = defaults.def_CTWITHSTAND.ResImpedance
            m_DummyData.ResMaxCurrent = defaults.def_CTWITHSTAND.ResMaxCurrent
            m_DummyData.ResTime = defaults.def_CTWITHSTAND.ResTime

            ' The controls must show the cleared values before Save, because Save reads the
            ' controls back into the record.
            UpdateUI(m_DummyData)
            Save()
        End If

    End Sub

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try
            ' Keep-values is sent only while the device is at RUNNING level; errors are reported,
            ' not raised.
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

#Region " Protocol management "


    ''' <summary>
    ''' Shadows hides the base Refresh only for callers using this control's type; the working
    ''' record is pushed to the controls before repainting.
    ''' </summary>
    Public Shadows Sub Refresh()

        UpdateUI(m_DummyData)
        MyBase.Refresh()

    End Sub

    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            ' Without remote control every device button is disabled and the body editable,
            ' whatever the device state.
            If Not g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False
                EnableBodyControl(True)
                CheckTap()
                Return
            End If

            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    UcFlash1.IsFlashOn = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    btnKeepValues.Enabled = False
                    EnableBodyControl(True)
                    CheckTap()

                ' When not connected only the tap buttons are updated; STOPTEST below changes
                ' nothing, so the previous state stays.
                Case ProtocolEnums.DeviceState.NOT_CONNECTED

                    CheckTap()
                Case ProtocolEnums.DeviceState.RUNTEST

                    ' During a run, tap changes, Clear and Evaluate are blocked whatever the
                    ' level.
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

                            ' Stop is enabled only after the device reports run-test pressed.
                            If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                btnStop.Enabled = True
                            Else
                                btnStop.Enabled = False
                            End If

                            ' In manual mode the operator may keep values and edit the voltage
                            ' during the run.
                            If chkAuto.Checked = False Then
                                btnKeepValues.Enabled = True
                                txtTestVoltage.Enabled = True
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

                Case ProtocolEnums.DeviceState.STOPTEST

            End Select

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
            Exit Sub
        End Try
    End Sub

    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            ' chkAuto always follows the argument; the other inputs are forced off for an executed
            ' record.
            chkAuto.Enabled = enable

            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                enable = False
            End If

            ' For example, EnableBodyControl(True) on an executed record enables chkAuto, disables
            ' the nominal, measure and result groups, and shows Clear and Evaluate.
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then

                btnClear.Visible = True
                btnEvaluate.Visible = True

            Else

                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If

            gboNominal.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtTestVoltage.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable

            gboMeasures.Enabled = enable
            gboResults.Enabled = enable

        Catch ex As Exception
            ' Errors are swallowed, leaving any controls not yet set unchanged.
            Exit Sub
        End Try
    End Sub


    Private Sub StartTest()
        Try
            ' The controls are saved before the dummy database is built from the working record,
            ' even when the device is not idle.
            SaveControlValues()
            Dim db As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                ' DeviceValuesCallback receives the device's values for this run; the body is
                ' locked only once the test is sent.
                g_fMain.TCPProtocol.StartTest(db, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
                Me.EnableBodyControl(False)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
            Exit Sub
        End Try
    End Sub

    Private Sub StopTest()
        ' A stop is sent only at RUNNING level; at other levels the button does nothing.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then

            g_fMain.TCPProtocol.StopTestPlan()
            EnableBodyControl(False)
        End If
    End Sub

    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, _
                                     ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, _
                                     ByVal KeepValueEnable As Boolean)

        m_IsLoaded = False

        Dim ordinalKey As Integer = m_DummyData.OrdinalKey
        ' The device's first record of this test type replaces the working record, but the local
        ' OrdinalKey is restored so saving and evaluation still refer to the stored test.
        m_DummyData = CType(Database.GetFirstTest(PlanTest.testtype), struct_CT_WITHSTAND)
        m_DummyData.OrdinalKey = ordinalKey

        ' A HighLight response stores the result only when it is executed: a new test is added
        ' through the add-tap handler, an existing one is saved.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then

            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                FillControlValues()
                If PlanTest.OrdinalKey.Length = 0 Then
                    BtnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
            m_IsLoaded = True

        Else

            ' Other responses only show the live values; nothing is stored.
            FillControlValues()
            m_IsLoaded = True
        End If

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Two instrument model values refuse the test with a message before anything is saved or
        ' sent.
        If g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Then
            MessageBox.Show(CStr(MDMessages.Messages(535)), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

#End Region

    Private Sub rtxtTestNominals_Validate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTestFrequency.Validated, txtTestVoltage.Validated
        ' save stays True here, so the edited frequency and voltage reach the working record
        ' before the limit is computed.
        Call CheckLimits()
    End Sub

    ''' <summary>
    ''' On a range change, the chosen range is taken into the working record and the limit is
    ''' checked without saving the other controls first.
    ''' </summary>
    Private Sub rtxtTestNominals_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged
        ' Only the range is copied into the record; the other controls are not read back.
        m_DummyData.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.CT_VOLTAGE_WITHSTAND, m_MyData)
        Call CheckLimits(False)
    End Sub

    Private Sub CheckLimits(Optional ByVal save As Boolean = True)
        Try
            If save Then
                SaveControlValues()
            End If

            Dim max As Double = 0.0

            ' The limit depends on range and frequency; any range other than 1 kV or 500 V uses
            ' the 2 kV limit.
            Select Case m_DummyData.TestRange
                Case RANGE_OUTPUTS.AC_1kV_
                    max = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestFrequency, False)
                Case RANGE_OUTPUTS.AC_500V_
                    max = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)
                Case Else
                    max = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)
            End Select

            txtTestVoltage.PT_TxtMaxValue = max

            ' For example, if GetMaxOutput gives 1000 for the chosen range and frequency, a test
            ' voltage of 1200 is cut to 1000 and shown again in the box.
            If m_DummyData.TestVoltage > max Then
                m_DummyData.TestVoltage = max
                SetTextBoxValue(txtTestVoltage, m_DummyData.TestVoltage, "V", True)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
            Exit Sub
        End Try
    End Sub


    Private Sub txtTestVoltage_EventKeyDown(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.KeyEventArgs, _
                                            ByVal Increment As Double) Handles txtTestVoltage.EventKeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter only takes effect at RUNNING level, where SaveControlValues skips storing, so
            ' the record is stored explicitly and the database resent to apply the new voltage.
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                SaveControlValues()
                m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
                g_fMain.TCPProtocol.ResendTest(m_MyData)
            End If
        End If

    End Sub

    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter


    End Sub

End Class
