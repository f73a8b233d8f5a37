' Handles the run side of the short-circuit impedance test page. Control values are copied into
' the working record m_DummyData, which is saved into m_MyData only while the device is not at the
' RUNNING level. That record is then turned into a database for the device, and results coming
' back through DeviceValuesCallback are written into it before the page is refilled.
' RefreshControlsByProtocol enables buttons and input groups from the remote-control flag and the
' device state and level. m_IsLoaded stays False while a callback refills the controls, so the
' limit check triggered by their events does nothing during that time.
Imports DPFormLibraryNS
Imports Ext_Controls
Imports STSPrint

Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Item is ByRef, so the caller's structure is filled in place. When there is no header, the
    ''' ratio-type combo is reloaded as three-winding before its index is mapped, so the index is
    ''' read against the same list used for the mapping.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_PT_SHORTZ)
        If m_MyData.PT_Header Is Nothing Then
            Combos.LoadComboPTShortZType(cmbRatioType, structures.PT_TYPES.THREEWINDING_)
            Item.ShortZType = Combos.GetOutputPTShortZType(cmbRatioType.SelectedIndex, structures.PT_TYPES.THREEWINDING_)
        Else
            Item.ShortZType = Combos.GetOutputPTShortZType(cmbRatioType.SelectedIndex, m_MyData.PT_Header(0).PtConfiguration.PTType)
        End If

        'MeasuerInput
        If chkMeasureInput.Checked Then
            ' A checked box selects the 3 V external input, and an unchecked box selects 300 V.
            Item.MeasureInput = CommonEnums.EXTERNAL_V.V_3V_
        Else
            Item.MeasureInput = CommonEnums.EXTERNAL_V.V_300V_
        End If

        'Output
        Item.TestRange = Combos.GetOutputHIGHIAC(cmbOutput.SelectedIndex, structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE, m_MyData)

        'Test Values
        Item.TestVoltage = txtTestVoltage.PT_TxtValue
        Item.MaxCurrent = txtMaxCurrent.PT_TxtValue
        Item.NominalFrequency = txtNominalFrequency.PT_TxtValue

        'Compensations
        Item.Compensate = chkCompensate.Checked
        Item.Material = Combos.GetOutputMaterial(cmbMaterial.SelectedIndex)
        Item.TMeasurement = txtTmeasurement.PT_TxtValue
        Item.TReference = txtTreference.PT_TxtValue
        Item.k = txtK.PT_TxtValue

        'Graphic SETUP
        Item.GraphYAxis = Combos.GetOutputPTShortZYAxis(cmbGraphYAxis.SelectedIndex)
        Item.GraphA = chkGraphA.Checked
        Item.GraphB = chkGraphB.Checked
        Item.GraphC = chkGraphC.Checked
        Item.GraphAB = chkGraphAB.Checked
        Item.GraphBC = chkGraphBC.Checked
        Item.GraphCA = chkGraphCA.Checked

        ' The tap combos are zero-based but taps are stored one-based: index 0 gives tap 1, and no
        ' selection (-1) gives 0.
        Item.TapChanger.STCS = chkSTCS.Checked
        Item.TapChanger.AutoTap = Combos.GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)
        Item.TapChanger.Pulse = txtSTCSPulse.PT_TxtValue
        Item.TapChanger.AutoPhase = Combos.GetOutputTrasfoAutoPhase(cmbSTCSAutoPhase.SelectedIndex)
        Item.TapChanger.Phase = Combos.GetOutputPTPhases(cmbSTCSPhase.SelectedIndex)
        Item.TapChanger.ActualTap = cmbSTCSActualTap.SelectedIndex + 1

        ' SyncSTCS runs after the tap-changer fields are written.
        SyncSTCS()
    End Sub

    Private Sub SaveControlValues()
        ' Pushes a name onto gcNomProc. ExitManage pops it with Remove(Count), and every path
        ' reaches that line, so pushes and pops stay paired.
        gcNomProc.Add("ucPTWindingAuto:SaveControlValues")

        On Error GoTo ManageError

        ' The working record is always refreshed from the controls, even when the save below is
        ' skipped.
        SaveValues(m_DummyData)
        '// MSW 771: inserito il controllo IsRunningLevel
        If Not Me.IsRunningLevel Then
            ' While the device is RUNNING, edits reach only m_DummyData and are not written into
            ' the stored test plan.
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If
        GoTo ExitManage
ManageError:
        ' GestError decides how to go on: 1 retries the failing statement, 2 skips it, and 0 falls
        ' through to the exit.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitManage:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTap.Click

        Dim HVTrasfoTapChanger As CommonEnums.PT_RATIOTYPE
        Dim HVSideSelected As Integer
        Dim LVSideSelected As Integer
        Dim TSideSelected As Integer

        Try
            ' The ratio type comes from the PT type of the first header entry, so at least one
            ' header must be present here.
            HVTrasfoTapChanger = Combos.GetOutputTrasfoRatioType(cmbRatioType.SelectedIndex, m_MyData.PT_Header(0).PtConfiguration.PTType)
            ' Tap numbers are one-based: combo index 0 becomes tap 1.
            HVSideSelected = cmbTapPrimary.SelectedIndex + 1
            LVSideSelected = cmbTapSecondary.SelectedIndex + 1
            TSideSelected = cmbTapTertiary.SelectedIndex + 1

            If m_MyData.AddTestPTShortZ(m_MyData.PT_TestPlan(Me.PlanTestIndex), m_DummyData, Me.m_ShortZTypeIdxs, HVTrasfoTapChanger, Me.m_LastSelectedShortZType, _
                                       Me.m_HVTapsIdxs, HVSideSelected, Me.m_HVLastSelectedTap, _
                                       Me.m_LVTapsIdxs, LVSideSelected, Me.m_LVLastSelectedTap, _
                                       Me.m_TTapsIdxs, TSideSelected, Me.m_TLastSelectedTap) Then
                ' CheckTap and Save run only when the add reports success.
                Me.CheckTap()
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub BtnRemoveTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        Dim HVTrasfoTapChanger As CommonEnums.PT_RATIOTYPE
        Dim HVSideSelected As Integer
        Dim LVSideSelected As Integer
        Dim TSideSelected As Integer

        Try
            'La tipologia di tap dell'trasformatore
            HVTrasfoTapChanger = Combos.GetOutputTrasfoRatioType(cmbRatioType.SelectedIndex, m_MyData.PT_Header(0).PtConfiguration.PTType)
            HVSideSelected = cmbTapPrimary.SelectedIndex + 1
            LVSideSelected = cmbTapSecondary.SelectedIndex + 1
            TSideSelected = cmbTapTertiary.SelectedIndex + 1

            If m_MyData.RemoveTestPTShrtZ(m_MyData.PT_TestPlan(Me.PlanTestIndex), m_LastSelectedShortZType, _
                            Me.m_HVTapsIdxs, m_HVLastSelectedTap, Me.m_LVTapsIdxs, m_LVLastSelectedTap, Me.m_TTapsIdxs, m_TLastSelectedTap) Then

                ' After a successful removal, the working record is reset and the controls are
                ' reloaded from it before saving, so the saved data matches what the page shows.
                ResetDummyData()
                FillControlValues()
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' Read on each access, so it follows the current PlanTestIndex.
            Return m_MyData.PT_TestPlan(Me.PlanTestIndex)
        End Get
    End Property
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' The Save... paths check this to decide whether to write to m_MyData.
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property
    Private Sub txtTestI_EventKeyDown(ByVal sender As Object, ByVal e As EventArgs) Handles txtNominalFrequency.Validated, txtTestVoltage.Validated, cmbOutput.SelectedIndexChanged
        Try
            ' Runs on frequency or voltage validation and on output range changes, because each of
            ' these changes the allowed test voltage.
            CheckLimits()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            ' Without remote control, Start and Stop stay disabled but the inputs remain editable.
            If g_fMain.RemoteControl = False Then
                Me.UcFlash1.IsFlashOn = False
                Me.btnStart.Enabled = False
                Me.btnStop.Enabled = False
                Me.EnableBodyControl(True)
                CheckTap()
                Exit Sub
            End If

            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    Me.UcFlash1.IsFlashOn = False
                    ' Start is enabled only in the IDLE state.
                    Me.btnStart.Enabled = True
                    Me.btnStop.Enabled = False
                    Me.EnableBodyControl(True)
                    CheckTap()

                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    ' Only the tap buttons are refreshed here; Start, Stop and the flash keep
                    ' their previous state.
                    CheckTap()
                    Exit Select

                Case ProtocolEnums.DeviceState.RUNTEST
                    ' Adding or removing taps is blocked at every level while a test runs.
                    btnAddTap.Enabled = False
                    btnRemoveTap.Enabled = False

                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                            Me.UcFlash1.IsFlashOn = False
                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False

                        Case ProtocolEnums.DeviceLevel.RUNNING
                            Me.UcFlash1.IsFlashOn = True
                            Me.btnStart.Enabled = False
                            ' Stop is enabled only while the device reports that run test is
                            ' pressed.
                            Me.btnStop.Enabled = g_fMain.TCPProtocol.Device.IsRunTestPressed

                        Case ProtocolEnums.DeviceLevel.RUNTEST
                            Me.UcFlash1.IsFlashOn = False
                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TEST
                            Me.UcFlash1.IsFlashOn = False
                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TYPE
                            Me.UcFlash1.IsFlashOn = False
                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False
                            ' The TYPE level is the only one that also locks the input groups.
                            Me.EnableBodyControl(False)
                    End Select
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StartTest()
        Dim DBDummy As MDDatabase.structDatabase
        Try

            ' Start is refused when Measures is Nothing or an empty array.
            If Me.m_DummyData.Measures Is Nothing OrElse Me.m_DummyData.Measures.Length = 0 Then
                MessageBox.Show(g_fMain.Translations.GetString("13", ""))
                Exit Sub
            End If

            ' Saves first so the database built below reflects what is currently on screen.
            SaveControlValues()

            ' These tap selections overwrite whatever SaveValues left, using the same one-based
            ' numbering.
            Me.m_DummyData.TapPrimary = cmbTapPrimary.SelectedIndex + 1
            Me.m_DummyData.TapSecondary = cmbTapSecondary.SelectedIndex + 1
            Me.m_DummyData.TapTertiary = cmbTapTertiary.SelectedIndex + 1

            DBDummy = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then

                ' The current row of the measures grid is passed as the starting measure index,
                ' and results come back through DeviceValuesCallback. The command is sent only
                ' when the device is IDLE.
                g_fMain.TCPProtocol.StartTestWithIndex(DBDummy, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback, CShort(griMeasures.CurrentRow.Index), 0)


                Me.DisableAllButton()
                Me.EnableBodyControl(False)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StopTest()
        ' A stop request is sent only at the RUNNING level; at any other level the click does
        ' nothing.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            Me.DisableAllButton()
            Me.EnableBodyControl(False)
        End If

    End Sub
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        Dim IDX As Int32
        Dim CalcMeasureRow As Integer
        ' Blocks CheckLimits while FillControlValues raises control events, so those events cannot
        ' save half-filled controls back.
        m_IsLoaded = False

        IDX = m_DummyData.OrdinalKey
        ' GetFirstTest returns a new record, so the OrdinalKey held before the call is copied back
        ' into it.
        m_DummyData = Database.GetFirstTest(Me.PlanTest.testtype)
        m_DummyData.OrdinalKey = IDX

        ' On a HighLight response, the page is refilled only if the measure at the device's Index1
        ' is executed. The result is then stored through the add-tap path when GetTestIndex is -1,
        ' and through a plain Save otherwise.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If IsTapExecuted() Then
                FillControlValues()
                If Me.GetTestIndex = -1 Then
                    BtnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
        Else
            FillControlValues()

            If m_DummyData.Measures IsNot Nothing Then

                ' Scrolls to the device's current measure only when Index1 is a valid grid row.
                If g_fMain.TCPProtocol.Device.Index1 >= 0 AndAlso g_fMain.TCPProtocol.Device.Index1 < griMeasures.RowCount Then
                    griMeasures.FirstDisplayedScrollingRowIndex = g_fMain.TCPProtocol.Device.Index1
                    griMeasures.CurrentCell = griMeasures.Item(0, g_fMain.TCPProtocol.Device.Index1)
                End If

                'Selezione della pagina corretta della griglia dei parametri calcolati
                CalcMeasureRow = 0
                If m_DummyData.CalcMeasures IsNot Nothing Then
                    ' Each EXECUTED_ row overwrites the scroll position, so the grid ends on the
                    ' last selected calculated measure.
                    For Each CalcMeasure As structures.struct_shortzcalcmeasures In m_DummyData.CalcMeasures
                        If CalcMeasure.evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                            griCalcmeasures.FirstDisplayedScrollingRowIndex = CalcMeasureRow
                        End If
                        CalcMeasureRow = CalcMeasureRow + 1
                    Next
                End If

            End If

        End If
        m_IsLoaded = True
    End Sub
    ''' <summary>
    ''' Locks or unlocks the input group boxes and the ratio-type combo together; the buttons are
    ''' handled separately.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)

        Try
            Me.gboNominals.Enabled = enable
            Me.gboTestValues.Enabled = enable
            Me.gboCompensation.Enabled = enable
            Me.gboMeasures.Enabled = enable
            Me.cmbRatioType.Enabled = enable

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub
    Private Function IsTapExecuted() As Boolean
        Try
            ' Index1 is used directly as an index into Measures. If an exception is caught, the
            ' function ends without a Return and so gives False.
            Dim index As Integer = g_fMain.TCPProtocol.Device.Index1
            Return m_DummyData.Measures(index).evaluation.execution = structures.EXECUTION_.EXECUTED_
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Function
    Private Function IsPresentMeasureWithResult() As Boolean
        Try
            Dim index As Integer
            ' A missing array exits with the default result, False.
            If m_DummyData.Measures Is Nothing Then Exit Function

            ' Returns True at the first executed measure, and False if none is executed.
            For index = 0 To m_DummyData.Measures.GetUpperBound(0)
                If m_DummyData.Measures(index).evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                    Return True
                End If
            Next
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
        Return False
    End Function
    Private Sub CheckLimits()
        Dim Limit As Double
        Try
            Try
                ' Skips the check while a callback is refilling the controls.
                If m_IsLoaded = False Then
                    Exit Sub
                End If

                ' The range and frequency are read from the saved working record, not straight
                ' from the controls.
                SaveControlValues()
                ' Ranges outside the three listed keep a limit of 0, so any positive test voltage
                ' is cut to 0.
                Limit = 0

                Select Case m_DummyData.TestRange
                    Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                        Limit = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_140V_, m_DummyData.NominalFrequency, False)
                    Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                        Limit = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_70V_, m_DummyData.NominalFrequency, False)
                    Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                        Limit = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, m_DummyData.NominalFrequency, False)
                End Select

                ' The limit never goes above 300 V. For example, if GetMaxOutput returned 500 for
                ' the 500 V range, the box maximum would become 300, and a stored test voltage of
                ' 350 would be set to 300.
                If Limit > 300 Then
                    Limit = 300
                End If
                Me.txtTestVoltage.PT_TxtMaxValue = Limit

                ' Only a voltage above the limit is changed; the text box is then updated to show
                ' the clamped value in V.
                If m_DummyData.TestVoltage > Limit Then
                    m_DummyData.TestVoltage = Limit
                    Utilities.SetTextBoxValue(Me.txtTestVoltage, m_DummyData.TestVoltage, "V", True)
                End If
            Catch ex As Exception
                g_fMain.ManageInternalError(ex)
            End Try
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStart.Click
        ' EKAM_ and TDX_ are refused with a warning before any data is saved.
        If g_fMain.instrumentModel = CommonEnums.STSMODEL.EKAM_ Or g_fMain.instrumentModel = CommonEnums.STSMODEL.TDX_ Then
            MessageBox.Show(CStr(MDMessages.Messages(535)), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        StartTest()
    End Sub
    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click
        StopTest()
    End Sub
    ''' <summary>
    ''' Disables Start, Stop and the tap buttons together after a start or stop command.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            Me.btnAddTap.Enabled = False
            Me.btnRemoveTap.Enabled = False

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub chkCompensate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCompensate.CheckedChanged
        ' The flag goes into the working record first, because the recalculation reads it from
        ' there.
        m_DummyData.Compensate = chkCompensate.Checked
        RecalculateImpedances()
    End Sub
    Private Sub RecalculateImpedances()
        If m_DummyData.Measures IsNot Nothing Then
            For IdxMeas As Integer = 0 To m_DummyData.Measures.Length - 1
                ' CalcResults works on the measure selected by MeasureIndex, so the index is set
                ' before each call. For example, three measures give calls with indices 0, 1 and
                ' 2.
                Me.m_DummyData.MeasureIndex = IdxMeas
                CalcResults()
            Next
            ' The short-circuit impedance is recalculated once after all measures, and then the
            ' controls are refilled. When Measures is Nothing, none of this runs.
            CalculateShortCircuitZ(Nothing, New EventArgs)
            FillControlValues()
        End If

    End Sub

End Class
