' Edits one CT voltage withstand entry of the test plan and runs it on a connected device. Setting
' PlanTestIndex builds a working copy in m_DummyData, taken from the stored test or from the
' defaults, then fills the controls and sets button states from the protocol state. Edits go from
' the controls into m_DummyData, and into m_MyData when the device level is not RUNNING, through
' SaveControlValues and SaveValues. Save and SaveOnlyCurrentChange then pass m_MyData to the
' owning FrmResult. Starting a test sends a one-test database built from the working copy, and
' measured values come back through DeviceValuesCallback.
Option Compare Text

Imports STSPrint.CommonEnums
Imports STSPrint.structures
Imports STSPrint.results
Imports DPFormLibraryNS
Imports STSPrint.MDDatabase
Imports STSPrint
Public Class ucCTWithstand

    ''' <summary>
    ''' Passed through g_fMain's default property, and the result becomes the help form's image file
    ''' name.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME As String = "CT - Voltage Withstand.jpg"

#Region "Declarations"

    ''' <summary>
    ''' Kept False while controls are filled from code, so rTxNominals_Validated ignores the change
    ''' events those fills raise.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' The whole database; the working copy is read from it and written back into it.
    ''' </summary>
    Private m_MyData As structDatabase
    ''' <summary>
    ''' Working copy of the single test shown; the controls, the device messages and the callback
    ''' all read and write this value.
    ''' </summary>
    Private m_DummyData As struct_CT_WITHSTAND
    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult
    ''' <summary>
    ''' Must be set before PlanTestIndex or Init, because both reach ResetDummyData, which reads the
    ''' test plan through this field.
    ''' </summary>
    Friend Property PT_MyData() As structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As structDatabase)
            m_MyData = value
        End Set
    End Property
    ''' <summary>
    ''' The setter reloads in a fixed order: the working copy first, then the controls that read it,
    ''' then the button states; m_IsLoaded stays False throughout so these fills do not save
    ''' half-loaded values.
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            Me.m_IsLoaded = False
            m_TestPlanIndex = value
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            Me.m_IsLoaded = True
        End Set
    End Property
#End Region

#Region " Form user control functions "

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then gcNomProc = New Collection

    End Sub

    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucCTWithstand:ChangeUserControlMessages")
        On Error GoTo ErrorHandler

        GoTo Ending
' GestError decides the outcome: 1 retries the failing line, 2 continues with the next line, and 0
' or any other value falls through to Ending, so the procedure exits.
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Ending:
        ' Pops the name this procedure pushed; each exit path passes through here, which keeps the
        ' name stack balanced.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucCTWithstand:SetUserControlLayout")
        On Error GoTo ErrorHandler

        ' The whole panel is editable only when the file header is not read-only.
        EnableControls(PnlCTWithstand, Not m_MyData.FileHeader.ReadOnly_)

        GoTo Ending
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Ending:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub FillControlValues()
        gcNomProc.Add("ucCTWithstand:FillControlValues")
        On Error GoTo ErrorHandler

        UpdateUI(m_DummyData)

        ' While the device is RUNNING the tap buttons are left to RefreshControlsByProtocol.
        If Not IsRunningLevel Then
            CheckTap()
        End If

        GoTo Ending
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Ending:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
    Private Sub CheckLicense()
        gcNomProc.Add("ucCTWithstand:CheckLicense")
        On Error GoTo ErrorHandler

        ' All five buttons follow the base license; RefreshControlsByProtocol calls this again and
        ' may then hide Clear and Evaluate while a test runs.
        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid

        GoTo Ending
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Ending:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventLoad_ucCTWithstand(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucCTWithstand:EventLoad_ucCTWithstand")
        On Error GoTo ErrorHandler

        ' Cleared during translation and layout so that control events raised by them are ignored.
        m_IsLoaded = False
        CheckLicense()

        g_fMain.Translations.TranslateControls(Name, Me)

        SetUserControlLayout()
        ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo Ending
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Ending:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
    ''' <summary>
    ''' Saves first, so m_DummyData holds the new range and frequency, then clamps the voltage to
    ''' the range's maximum at that frequency. For example, if GetMaxOutput returns 1000 and 1200 V
    ''' is stored, the voltage becomes 1000 and the box is rewritten.
    ''' </summary>
    Private Sub rTxNominals_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestVoltage.Validated, txtTestFrequency.Validated, cmbTestRange.SelectedIndexChanged

        If Not m_IsLoaded Then Exit Sub

        SaveControlValues()

        ' For a range other than the three AC ranges below, this stays 0, so the box maximum
        ' becomes 0 and any positive voltage is clamped to 0.
        Dim maxOutput As Double = 0.0#

        Select Case m_DummyData.TestRange
            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)
        End Select

        ' Aggiorno valore massimo
        Me.txtTestVoltage.PT_TxtMaxValue = maxOutput

        ' Controllo valore corrente
        If Me.m_DummyData.TestVoltage > maxOutput Then
            ' The clamped value is written only to m_DummyData and the box; m_MyData already holds
            ' the unclamped value and is updated on the next SaveControlValues.
            Me.m_DummyData.TestVoltage = maxOutput
            SetTextBoxValue(txtTestVoltage, m_DummyData.TestVoltage, "V", True)
        End If


    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTWithstand:btnHelp_Click")
        On Error GoTo ErrorHandler

        Dim helpForm As FrmHelpImage = New FrmHelpImage
        helpForm.Filename = g_fMain(HELP_IMAGE_FILENAME)
        helpForm.ShowDialog()

        GoTo Ending
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Ending:
        gcNomProc.Remove(gcNomProc.Count)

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
    ''' CType from Object throws if the parent is not a FrmResult; m_MyData and PlanTestIndex must
    ''' already hold the intended values, because the working copy is rebuilt from them.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)

        Me.Owner = CType(FormParent, FrmResult)
        ResetDummyData()

    End Sub
    Private Sub ResetDummyData()

        ' A non-empty OrdinalKey array means the plan entry already has a stored test, and its
        ' first key selects that test.
        If PlanTest.OrdinalKey.Length > 0 Then
            Me.m_DummyData = CType(Me.m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), struct_CT_WITHSTAND).Clone
        Else
            ' With no stored test the defaults are used, and automatic mode is forced on.
            Me.m_DummyData = CType(defaults.def_CTWITHSTAND.Clone, struct_CT_WITHSTAND)
            Me.m_DummyData.AutomaticTest = True
        End If

    End Sub
    ''' <summary>
    ''' Exactly one of the two tap buttons is enabled: Add when the plan entry has no stored test,
    ''' Remove when it has one.
    ''' </summary>
    Public Sub CheckTap()
        ' If i haven't already a tap for my value 
        ' i can add it to test plan
        If Me.PlanTest.OrdinalKey.Length > 0 Then
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        Else
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Needs Owner set through Init; otherwise the owner call fails.
    ''' </summary>
    Public Sub Save()

        SaveControlValues()
        Me.Owner.Save(m_MyData)

    End Sub
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Me.Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub
    ''' <summary>
    ''' Only reads Item. The range combo is reloaded before it is set, so the selection is made
    ''' against the current list.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As struct_CT_WITHSTAND)


        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        chkAuto.Checked = Item.AutomaticTest
        chkSwitchOffTest.Checked = Item.SwitchOffTest

        SetTextBoxValue(txtMaxIAC, Item.MaxIAC, "A", True)
        SetTextBoxValue(txtTestTime, Item.TestTime, "s", False)

        ' Combo e campi nominal
        LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_VOLTAGE_WITHSTAND, m_MyData)
        SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_VOLTAGE_WITHSTAND, Item.TestRange, m_MyData)
        If Not IsRunningLevel Then
            ' Skipped while RUNNING, so a refresh from the device callback does not overwrite the
            ' voltage the user is adjusting during the test.
            SetTextBoxValue(txtTestVoltage, Item.TestVoltage, "V", True)
        End If
        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)

        SetTextBoxValue(txtMeasCurrentAC, Item.MeasCurrentAC, "A", True)
        SetTextBoxValue(txtMeasVoltageAC, Item.MeasVoltageAC, "V", True)

        SetTextBoxValue(txtResMaxCurrent, Item.ResMaxCurrent, "A", True)
        SetTextBoxValue(txtResTime, Item.ResTime, "s", False)
        SetTextBoxValue(txtResImpedance, Item.ResImpedance, "Ω", True)


    End Sub
    ''' <summary>
    ''' Copies every control into Item, then copies range, voltage and frequency to each
    ''' CT_Withstand entry that is not yet executed and to def_CTWITHSTAND. New and unexecuted tests
    ''' therefore share one nominal setting.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As struct_CT_WITHSTAND)


        Item.Evaluation.execution = CType(GetLblExecuted(lblExecuted), EXECUTION_)
        Item.Evaluation.evaluated = CType(GetLblEvaluated(lblEvaluated), EVALUATED_)

        Item.AutomaticTest = chkAuto.Checked

        Item.SwitchOffTest = chkSwitchOffTest.Checked

        Item.MaxIAC = txtMaxIAC.PT_TxtValue
        Item.TestTime = txtTestTime.PT_TxtValue

        ' Combo e campi nominal
        Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.CT_VOLTAGE_WITHSTAND, Me.m_MyData)
        Item.TestVoltage = txtTestVoltage.PT_TxtValue
        Item.TestFrequency = txtTestFrequency.PT_TxtValue

        Item.MeasCurrentAC = txtMeasCurrentAC.PT_TxtValue
        Item.MeasVoltageAC = txtMeasVoltageAC.PT_TxtValue

        Item.ResMaxCurrent = txtResMaxCurrent.PT_TxtValue
        Item.ResTime = txtResTime.PT_TxtValue
        Item.ResImpedance = txtResImpedance.PT_TxtValue

        ' An exception here is swallowed, so Item keeps the control values even if copying to the
        ' array or the defaults fails part way.
        Try
            For i As Integer = m_MyData.CT_Withstand.GetLowerBound(0) To m_MyData.CT_Withstand.GetUpperBound(0)
                With m_MyData.CT_Withstand(i)
                    ' Executed tests keep the nominal values they were run with.
                    If .Evaluation.execution <> EXECUTION_.EXECUTED_ Then
                        .TestRange = Item.TestRange
                        .TestVoltage = Item.TestVoltage
                        .TestFrequency = Item.TestFrequency
                    End If
                End With
            Next i

            def_CTWITHSTAND.TestRange = Item.TestRange
            def_CTWITHSTAND.TestVoltage = Item.TestVoltage
            def_CTWITHSTAND.TestFrequency = Item.TestFrequency

        Catch ex As Exception

        End Try


    End Sub
    Private Sub SaveControlValues()

        gcNomProc.Add("ucCTWithstand:SaveControlValues")
        On Error GoTo ErrorHandler

        SaveValues(Me.m_DummyData)

        ' While RUNNING only the working copy changes; the stored test is left as it was, and the
        ' working copy is what gets resent to the device.
        If Not IsRunningLevel Then
            Me.m_MyData.SaveTest(Me.PlanTest.testtype, Me.m_DummyData)
        End If

        GoTo Ending
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Ending:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTap.Click

        ' Prevents a second stored test for the same plan entry.
        If PlanTest.OrdinalKey.Length > 0 Then Exit Sub

        ' Stores the working copy under the current plan entry; CheckTap then swaps the tap
        ' buttons before the database is saved.
        Me.m_MyData.AddTestNoTap(Me.m_MyData.CT_TestPlan(PlanTestIndex), Me.m_DummyData)
        CheckTap()
        Me.Save()

    End Sub
    Private Sub BtnRemoveTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click

        ' After removal the working copy is rebuilt, so it matches what the plan entry now holds,
        ' or the defaults when no key is left. m_IsLoaded stays False so the refill does not save.
        Me.m_MyData.RemoveTestNoTap(Me.m_MyData.CT_TestPlan(Me.PlanTestIndex))
        Me.m_IsLoaded = False
        ResetDummyData()
        FillControlValues()
        Me.m_IsLoaded = True
        Me.Save()

    End Sub
    ''' <summary>
    ''' An accepted evaluation is shown at once, but it is saved only when the working copy's
    ''' OrdinalKey is positive; otherwise it stays only in m_DummyData.
    ''' </summary>
    Private Sub btnEvaluate_Click(sender As System.Object, e As System.EventArgs) Handles btnEvaluate.Click

        Dim FormEv As FrmEvaluation = New FrmEvaluation
        FormEv.Evaluation = Me.m_DummyData.Evaluation

        If FormEv.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.m_DummyData.Evaluation = FormEv.Evaluation
            Me.UpdateUI(Me.m_DummyData)
            If m_DummyData.OrdinalKey > 0 Then
                Me.Save()
            End If
        End If


    End Sub
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click

        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' Only the results, their validity and the evaluation go back to the defaults; the
            ' nominal values and the measures are kept.
            Me.m_DummyData.ResultValidity = def_CTWITHSTAND.ResultValidity
            Me.m_DummyData.Evaluation = def_CTWITHSTAND.Evaluation
            Me.m_DummyData.ResImpedance = def_CTWITHSTAND.ResImpedance
            Me.m_DummyData.ResMaxCurrent = def_CTWITHSTAND.ResMaxCurrent
            Me.m_DummyData.ResTime = def_CTWITHSTAND.ResTime

            Me.UpdateUI(Me.m_DummyData)
            Me.Save()
        End If

    End Sub

#End Region

#Region " Protocol section "

    Public ReadOnly Property PlanTest() As struct_Testplan
        Get
            ' Indexes CT_TestPlan on every read, so PlanTestIndex must be within the array bounds.
            Return Me.m_MyData.CT_TestPlan(PlanTestIndex)
        End Get
    End Property


    Public ReadOnly Property IsRunningLevel as Boolean
        Get
            Return (g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING)
        End Get
    End Property

    Private Sub btnKeepValues_Click(sender As Object, e As EventArgs) Handles btnKeepValues.Click
        Try
            ' Keep Values is sent only at RUNNING level; any exception is reported through
            ' ManageInternalError.
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch genericEx As Exception
            g_fMain.ManageInternalError(genericEx)
        End Try
    End Sub

    Private Sub txtTestI_EventKeyDown( ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestVoltage.EventKeyDown
        Try
            ' Enter while RUNNING saves the working copy and resends it as a one-test database, so
            ' the device takes up the new voltage during the test.
            If e.KeyCode = Keys.Enter AndAlso IsRunningLevel Then
                SaveControlValues()
                Dim dummyTest As structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
                g_fMain.TCPProtocol.ResendTest(dummyTest)
            End If
        Catch genericEx As Exception
            g_fMain.ManageInternalError(genericEx)
        End Try
    End Sub

    ''' <summary>
    ''' Without remote control the screen stays in local editing mode. NOT_CONNECTED updates only
    ''' the tap buttons, and any device state not listed changes nothing.
    ''' </summary>
    Sub RefreshControlsByProtocol()
        Try
            CheckLicense()
            If Not g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn() = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False
                EnableBodyControl(True)
                CheckTap()
                Exit Sub
            End If

            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    UcFlash1.IsFlashOn() = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    btnKeepValues.Enabled = False
                    EnableBodyControl(True)
                    CheckTap()

                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    CheckTap()

                ' During a test the tap buttons are disabled and Clear and Evaluate are hidden;
                ' the device level then sets Start, Stop, Keep Values and the flash.
                Case ProtocolEnums.DeviceState.RUNTEST
                    btnAddTap.Enabled = False
                    btnRemoveTap.Enabled = False
                    btnClear.Visible = False
                    btnEvaluate.Visible = False
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                            UcFlash1.IsFlashOn() = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False

                        Case ProtocolEnums.DeviceLevel.RUNNING
                            UcFlash1.IsFlashOn() = True
                            btnStart.Enabled = False
                            ' Stop is enabled only while the device reports its run-test control
                            ' pressed.
                            If (g_fMain.TCPProtocol.Device.IsRunTestPressed) Then
                                btnStop.Enabled = True
                            Else
                                btnStop.Enabled = False
                            End If
                            ' Only manual tests (chkAuto unchecked) let the user keep values or
                            ' change the voltage during the run.
                            If Not chkAuto.Checked Then
                                btnKeepValues.Enabled = True
                            End If
                            If Not chkAuto.Checked Then
                                txtTestVoltage.Enabled = True
                            End If

                        Case ProtocolEnums.DeviceLevel.RUNTEST
                            UcFlash1.IsFlashOn() = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TEST
                            UcFlash1.IsFlashOn() = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TYPE
                            UcFlash1.IsFlashOn() = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False
                            EnableBodyControl(False)

                    End Select
            End Select
        Catch genericEx As Exception
            g_fMain.ManageInternalError(genericEx)
        End Try
    End Sub

    Private Sub StartTest()
        Try
            SaveControlValues()
            Dim dummyTest As structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            ' A start is sent only from IDLE. Any other state, or any exception, leaves the screen
            ' unchanged; an exception is reported.
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                ' Results come back through DeviceValuesCallback with the stored test's key and
                ' the test type.
                g_fMain.TCPProtocol.StartTest(dummyTest, Me.m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
                DisableAllButton()
                EnableBodyControl(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub StopTest()
        ' Stopping is possible only at RUNNING level; in any other level nothing is sent and the
        ' buttons stay as they are.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub

    Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        m_IsLoaded = False
        ' The database from the device carries its own copy of the test; the local OrdinalKey is
        ' put back so the working copy still points to the stored test.
        Dim OrdinalKey As Integer = m_DummyData.OrdinalKey
        m_DummyData = CType(Database.GetFirstTest(PlanTest.testtype), struct_CT_WITHSTAND)
        m_DummyData.OrdinalKey = OrdinalKey
        ' For a HighLight response, the screen is refreshed and saved only once the test is
        ' EXECUTED: the add-tap path stores and saves it when the plan has no stored test,
        ' otherwise Save runs. A HighLight response for an unexecuted test changes no controls.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If (Me.m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_) Then
                FillControlValues()
                If Me.PlanTest.OrdinalKey.Length = 0 Then BtnAddTap_Click(Nothing, Nothing) Else Me.Save()
            End If
            m_IsLoaded = True
            Exit Sub
        End If
        ' Any other response only refreshes the controls and saves nothing.
        FillControlValues()
        m_IsLoaded = True
    End Sub

    ''' <summary>
    ''' chkAuto follows the argument, but an executed test forces every other body control off.
    ''' Clear and Evaluate are shown only for executed tests, whatever the argument. Example: enable
    ''' True for an executed test leaves chkAuto enabled, disables the groups and shows both
    ''' buttons.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            chkAuto.Enabled = enable
            If (Me.m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_) Then
                enable = False
            End If
            gboNominal.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable

            txtTestVoltage.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            gboMeasures.Enabled = enable
            gboResults.Enabled = enable

            cmbTestRange.Enabled = enable

            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        ' Two instrument models get a warning and never start the test.
        If g_fMain.instrumentModel = CommonEnums.STSMODEL.EKAM_ Or g_fMain.instrumentModel = CommonEnums.STSMODEL.TDX_ Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        StartTest()
    End Sub
    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub
    ''' <summary>
    ''' Called after start, stop and keep values; the buttons stay disabled until
    ''' RefreshControlsByProtocol enables them again.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnKeepValues.Enabled = False
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
        Catch genericEx As Exception
            g_fMain.ManageInternalError(genericEx)
        End Try
    End Sub

    Private Sub gboTestValues_Enter(sender As System.Object, e As System.EventArgs) Handles gboTestValues.Enter

    End Sub


#End Region

End Class
