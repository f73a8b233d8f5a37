' Drives the PT ratio and tap test page of this user control. Control values are copied into the
' working record m_DummyData, which is written to the m_MyData store only while the device is not
' at the RUNNING level. The add, remove, evaluate and clear handlers change the test plan or the
' working record and then save it. Device state and level decide which buttons and input controls
' are enabled. StartTest saves the control values first, then builds a test database from the
' working record and the related tap tests, and hands it to TCPProtocol with DeviceValuesCallback.
' StopTest ends a test that is already running.
Option Compare Text

#Region "Imports directives"
Imports System.Runtime.InteropServices

Imports OxyPlot

Imports STSPrint.METERS_RESPONSES
Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPrint.MDDatabase
#End Region

#Region "ucPTRatioTap"
Partial Public Class ucPTRatioTap
    Inherits System.Windows.Forms.UserControl

#Region "Variables declaration"

    'Different measures 

#End Region

#Region "Contructor"
    'Copy control values into Item
    Private Sub SaveValues(ByRef Item As struct_PT_RATIO)
        ' Item is ByRef, so the caller's structure is filled in place. Combo positions are mapped
        ' to enum values through the GetOutput helpers, and text boxes are read through
        ' PT_TxtValue.
        Try
            'PT Configuration
            With Item
                .ptConfiguration.PrimaryVoltage = txtVPrimaryNom.PT_TxtValue
                .ptConfiguration.SecondaryVoltage = txtVSecondaryNom.PT_TxtValue
                .ptConfiguration.TertiaryVoltage = txtVTertiaryNom.PT_TxtValue

                'Nom Ratio
                .NomRatio = txtNomRatio.PT_TxtValue

                'Test Range
                .TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.PT_RATIO, m_MyData)

                'Test Voltage
                .TestV = txtTestV.PT_TxtValue

                'Test Frequency
                .TestFrequency = txtTestFreq.PT_TxtValue
            End With
            'Tap Changer
            With Item.TapChanger
                .STCS = chkSTCS.Checked
                .AutoTap = GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)
                .Pulse = txtSTCSPulse.PT_TxtValue
                .AutoPhase = GetOutputTrasfoAutoPhase(cmbSTCSAutoPhase.SelectedIndex)
                .Phase = GetOutputPTPhases(cmbSTCSPhase.SelectedIndex)
                ' Combos are zero-based and taps are one-based. For example, the third item (index
                ' 2) becomes tap 3, and no selection (index -1) gives tap 0.
                .ActualTap = cmbSTCSActualTap.SelectedIndex + 1
                .StartTap = cmbSTCSStartTap.SelectedIndex + 1
                .StopTap = cmbSTCSStopTap.SelectedIndex + 1
            End With

            SyncSTCS()
        Catch ex As Exception
            ' Errors are reported, not rethrown, so Item can be left partly filled if a control
            ' read fails midway.
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    'Save control values in m_MyData
    Private Sub SaveControlValues()
        Try
            ' m_DummyData is always refreshed from the controls. It is persisted only when the
            ' device is not at the RUNNING level, so edits made during a running test stay in the
            ' working copy.
            SaveValues(m_DummyData)

            If (Not IsRunningLevel) Then
                m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    'Event that manage the add tap button in this control
    Private Sub BtnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        Dim RatioType As PT_RATIOTYPE
        Dim hvTap As Integer
        Dim lvTap As Integer
        Dim tertiaryTap As Integer

        Try
            ' The ratio type comes from the combo and the PT type of the first header entry. The
            ' three winding taps come from their combos as one-based numbers.
            RatioType = GetOutputTrasfoRatioType(cmbRatioType.SelectedIndex, m_MyData.PT_Header(0).PtConfiguration.PTType)
            hvTap = cmbTapPrimary.SelectedIndex + 1
            lvTap = cmbTapSecondary.SelectedIndex + 1
            tertiaryTap = cmbTapTertiary.SelectedIndex + 1

            ' The call receives the current plan entry, the working record, and the index lists
            ' and last-selected values for the ratio type and each winding. CheckTap and Save run
            ' only when it returns True, so a refused add leaves the page unchanged.
            Dim ret As Boolean = Me.m_MyData.AddTestBySides(Me.m_MyData.PT_TestPlan(Me.PlanTestIndex), Me.m_DummyData, Me.m_RatioTypeIdxs, RatioType, Me.m_LastSelectedRatioType, Me.m_HVTapsIdxs, hvTap, Me.m_HVLastSelectedTap, Me.m_LVTapsIdxs, lvTap, Me.m_LVLastSelectedTap, Me.m_TTapsIdxs, tertiaryTap, Me.m_TLastSelectedTap)

            If (ret = True) Then
                CheckTap()
                Save()
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    'Event that manage the remove tap button in this control
    Private Sub BtnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        Dim RatioType As PT_RATIOTYPE
        Dim hvTap As Integer
        Dim lvTap As Integer
        Dim tertiaryTap As Integer

        Try
            RatioType = GetOutputTrasfoRatioType(cmbRatioType.SelectedIndex, m_MyData.PT_Header(0).PtConfiguration.PTType)
            hvTap = cmbTapPrimary.SelectedIndex + 1
            lvTap = cmbTapSecondary.SelectedIndex + 1
            tertiaryTap = cmbTapTertiary.SelectedIndex + 1

            ' On a successful removal the working record is reset and the controls are refilled
            ' before Save. Save therefore runs after the reset record and refilled controls are in
            ' place.
            If (Me.m_MyData.RemoveTestBySides(Me.m_MyData.PT_TestPlan(Me.PlanTestIndex), RatioType, Me.m_HVTapsIdxs, Me.m_HVLastSelectedTap, Me.m_LVTapsIdxs, Me.m_LVLastSelectedTap, Me.m_TTapsIdxs, Me.m_TLastSelectedTap)) Then
                ResetDummyData()

                FillControlValues()

                Save()
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    'Button that open evaluation forms
    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim frm As FrmEvaluation

        Try
            ' With no current grid row there is no measure to evaluate.
            If (IsNothing(Me.griMeasures.CurrentRow)) Then Exit Sub
            ' The row index is checked against the Measures array, so grid rows with no matching
            ' measure are ignored.
            If (Me.griMeasures.CurrentRow.Index >= 0 AndAlso Me.griMeasures.CurrentRow.Index < m_DummyData.Measures.Length) Then

                frm = New FrmEvaluation
                frm.Evaluation = m_DummyData.Measures(Me.griMeasures.CurrentRow.Index).Evaluation
                ' The evaluation is edited in a modal dialog. It is copied back to the measure
                ' only when the dialog returns OK.
                If (frm.ShowDialog = DialogResult.OK) Then
                    m_DummyData.Measures(Me.griMeasures.CurrentRow.Index).Evaluation = frm.Evaluation
                    UpdateUI(m_DummyData)

                    ' Save runs only for a record with a positive OrdinalKey. With a key of 0 the
                    ' new evaluation stays in m_DummyData only.
                    If (m_DummyData.OrdinalKey > 0) Then
                        Save()
                    End If
                End If
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    'Clear Button
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            If (Me.griMeasures.CurrentRow Is Nothing) Then Exit Sub

            ' The user must confirm. Cancel leaves the selected measure untouched.
            If (MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(5)", ""), MDGlobal.g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK) Then
                If (Me.griMeasures.CurrentRow.Index >= 0 AndAlso Me.griMeasures.CurrentRow.Index < m_DummyData.Measures.Length) Then
                    ' The reset receives the row index and that measure's current Phase value.
                    defaults.ResetRatioTapMeasure(Me.m_DummyData, Me.griMeasures.CurrentRow.Index, Me.m_DummyData.Measures(Me.griMeasures.CurrentRow.Index).Phase)

                    UpdateUI(m_DummyData)

                    Save()
                End If
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region

#Region "Proprieties"
    Public ReadOnly Property PlanTest() As struct_Testplan
        Get
            ' The plan entry is looked up again on every read, so it follows any change to
            ' PlanTestIndex.
            Return m_MyData.PT_TestPlan(PlanTestIndex)
        End Get
    End Property
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' Tests the device level, not its state. StartTest and RefreshControlsByProtocol check
            ' the state separately.
            Return (MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING)
        End Get
    End Property
#End Region

#Region "Button test events"
    'Button that keep value when test have started and when the monitoring isn'g allowed -> in Staic TestConnection and Linear Test
    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try
            ' KeepValues is sent only at the RUNNING level. Otherwise the click does nothing.
            If (MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING) Then
                MDGlobal.g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    'Test Voltage Event Validation
    Private Sub txtTestI_EventKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTestFreq.Validated, txtTestV.Validated
        ' Despite its name, this handles Validated for the voltage and frequency boxes. Outside
        ' the RUNNING level, if any measure already has a result, the user must confirm before the
        ' measure voltages are reset. Without results the reset happens directly.
        Try
            CheckLimits()

            If (IsRunningLevel = False) Then
                If (IsPresentMeasureWithResult()) Then
                    If (MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(5)", ""), MDGlobal.g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel) = DialogResult.OK) Then
                        ResetVoltageForMeasure(True)
                        UpdateUI(m_DummyData)
                    End If
                Else
                    ResetVoltageForMeasure(True)
                    UpdateUI(m_DummyData)
                End If
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    'Test Voltage, Test Frequency and TestRange combo event validation
    Private Sub txtTestI_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTestFreq.Validating, txtTestV.Validating, cmbTestRange.SelectedIndexChanged
        ' Skipped until m_IsLoaded is set, so that filling the controls during load does not
        ' trigger saves.
        If (m_IsLoaded = False) Then Exit Sub
        ' The old voltage and frequency are captured before SaveControlValues overwrites them from
        ' the controls.
        Dim t_old As Double = m_DummyData.TestV
        Dim tr_old As Double = m_DummyData.TestFrequency

        SaveControlValues()
        ' When SyncTap(True) returns False, only TestV and TestFrequency are rolled back, and the
        ' store is rewritten outside the RUNNING level. The UI is refreshed in both cases.
        If (SyncTap(True) = False) Then
            m_DummyData.TestV = t_old
            m_DummyData.TestFrequency = tr_old
            If (Not IsRunningLevel) Then
                m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
            End If
        End If
        UpdateUI(m_DummyData)
    End Sub
#End Region

#Region "Refresh Controls by protocol"
    Public Sub RefreshControlsByProtocol()
        Try
            ' Without remote control, Start, Stop and KeepValues are disabled and the body stays
            ' editable. The method returns before the device state is read.
            CheckLicense()

            If (Not MDGlobal.g_fMain.RemoteControl) Then
                UcFlash1.IsFlashOn = False

                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False

                EnableBodyControl(True)

                CheckTap()
                Exit Sub
            End If

            ' IDLE enables only Start. NOT_CONNECTED only calls CheckTap and leaves the buttons as
            ' they were.
            Select Case MDGlobal.g_fMain.TCPProtocol.Device.State       'Get the Device state
                Case ProtocolEnums.DeviceState.IDLE
                    UcFlash1.IsFlashOn = False

                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    btnKeepValues.Enabled = False

                    EnableBodyControl(True)

                    CheckTap()
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    CheckTap()
                ' During RUNTEST, adding and removing taps is blocked and Clear and Evaluate are
                ' hidden. This method never makes them visible again.
                Case ProtocolEnums.DeviceState.RUNTEST
                    btnAddTap.Enabled = False
                    btnRemoveTap.Enabled = False

                    btnClear.Visible = False
                    btnEvaluate.Visible = False

                    'If the State is Running, it check the device level
                    Select Case MDGlobal.g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            UcFlash1.IsFlashOn = True
                            btnStart.Enabled = False
                            ' Stop is enabled only once the device reports that run test was
                            ' pressed.
                            If (MDGlobal.g_fMain.TCPProtocol.Device.IsRunTestPressed) Then
                                btnStop.Enabled = True
                            Else
                                btnStop.Enabled = False
                            End If
                            ' With STCS checked, KeepValues is not touched here and keeps its
                            ' previous enabled state.
                            If (chkSTCS.Checked = False) Then
                                btnKeepValues.Enabled = True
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

                            ' Only the TYPE level also locks the input controls.
                            EnableBodyControl(False)
                    End Select
            End Select
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StartTest()
        Try
            Dim i As Integer
            Dim MeasIdx As Integer
            Dim tmpDB As structDatabase

            ' Saving first makes m_DummyData hold the current settings. The taps are then taken
            ' from the combos, and the ratio type from m_LastSelectedRatioType rather than from
            ' the ratio combo.
            SaveControlValues()

            m_DummyData.TapPrimary = cmbTapPrimary.SelectedIndex + 1
            m_DummyData.TapSecondary = cmbTapSecondary.SelectedIndex + 1
            m_DummyData.TapTertiary = cmbTapTertiary.SelectedIndex + 1
            m_DummyData.RatioType = m_LastSelectedRatioType

            Try
                ' With STCS on, the two auto modes replace the tap of one winding with StartTap.
                ' OLTC_ follows the OLTC side and DETC_ follows the DETC side.
                ' Other AutoTap values keep the combo taps.
                If (m_DummyData.TapChanger.STCS = True) Then
                    'Autotap DOWN/UP, i must set the actual tap to the start tap
                    If (m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.OLTC_) Then
                        'Set the actual tap the start tap
                        If (m_MyData.PT_Header(0).OLTCside = PT_WINDING_SIDE.HV_) Then
                            ' For example, with STCS on, AutoTap OLTC_, the OLTC on HV and
                            ' StartTap 5, TapPrimary becomes 5 whatever the primary combo shows.
                            m_DummyData.TapPrimary = m_DummyData.TapChanger.StartTap
                        ElseIf (m_MyData.PT_Header(0).OLTCside = PT_WINDING_SIDE.LV_) Then
                            m_DummyData.TapSecondary = m_DummyData.TapChanger.StartTap
                        ElseIf (m_MyData.PT_Header(0).OLTCside = PT_WINDING_SIDE.T_) Then
                            m_DummyData.TapTertiary = m_DummyData.TapChanger.StartTap
                        End If
                    End If

                    'Autotap DOWN/UP, i must set the actual tap to the start tap
                    If (m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.DETC_) Then
                        'Set the actual tap the start tap
                        If (m_MyData.PT_Header(0).DETCside = PT_WINDING_SIDE.HV_) Then
                            m_DummyData.TapPrimary = m_DummyData.TapChanger.StartTap
                        ElseIf (m_MyData.PT_Header(0).DETCside = PT_WINDING_SIDE.LV_) Then
                            m_DummyData.TapSecondary = m_DummyData.TapChanger.StartTap
                        ElseIf (m_MyData.PT_Header(0).DETCside = PT_WINDING_SIDE.T_) Then
                            m_DummyData.TapTertiary = m_DummyData.TapChanger.StartTap
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any exception in the STCS block restores all three taps from the combos, so the
                ' test starts on the displayed taps.
                m_DummyData.TapPrimary = cmbTapPrimary.SelectedIndex + 1
                m_DummyData.TapSecondary = cmbTapSecondary.SelectedIndex + 1
                m_DummyData.TapTertiary = cmbTapTertiary.SelectedIndex + 1
            End Try

            ' The test database is built from the plan's test type and the working record.
            tmpDB = Me.m_MyData.CreateDummyTest(PlanTest.testtype, Me.m_DummyData)

            'Search for all omolog tap
            With tmpDB
                ' Appends each stored ratio-tap test that belongs to the current plan and differs
                ' from the working record in at least one tap or in ratio type. For example, with
                ' the working taps 2/1/1, a plan test at 2/1/1 of the same ratio type is skipped,
                ' while 3/1/1 is added.
                For i = 0 To m_MyData.PT_RatioTap.GetUpperBound(0) Step 1
                    If ((PlanTest.ContainsOrdinalKey(m_MyData.PT_RatioTap(i).OrdinalKey) = True) _
                        And ((m_DummyData.TapPrimary <> m_MyData.PT_RatioTap(i).TapPrimary) _
                             Or (m_DummyData.TapSecondary <> m_MyData.PT_RatioTap(i).TapSecondary) _
                             Or (m_DummyData.TapTertiary <> m_MyData.PT_RatioTap(i).TapTertiary) _
                             Or (m_DummyData.RatioType <> m_MyData.PT_RatioTap(i).RatioType))) Then

                        ' The array grows by one slot per match, and the match is written into the
                        ' new last slot.
                        ReDim Preserve .PT_RatioTap(.PT_RatioTap.GetUpperBound(0) + 1)
                        .PT_RatioTap.SetValue(m_MyData.PT_RatioTap(i), .PT_RatioTap.Length - 1)
                    End If
                Next i
            End With

            ' The measure index defaults to 0 and follows the selected grid row. With STCS checked
            ' and the phase combo visible, the selected phase index is used instead.
            MeasIdx = 0
            If (Not Me.griMeasures.CurrentRow Is Nothing) Then
                MeasIdx = Me.griMeasures.CurrentRow.Index

                If (chkSTCS.Checked = True) AndAlso (cmbSTCSPhase.Visible = True) Then
                    MeasIdx = Me.cmbSTCSPhase.SelectedIndex
                End If
            End If
            ' The test starts only from the IDLE state, with DeviceValuesCallback receiving the
            ' device values. Buttons and inputs are then locked.
            If (MDGlobal.g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE) Then
                MDGlobal.g_fMain.TCPProtocol.StartTestWithIndex(tmpDB, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf Me.DeviceValuesCallback, MeasIdx, 0)

                DisableAllButton()
                EnableBodyControl(False)
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StopTest()
        ' A stop is requested only at the RUNNING level. Otherwise the call does nothing.
        If (MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING) Then
            MDGlobal.g_fMain.TCPProtocol.StopTestPlan()

            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub
#End Region

End Class
#End Region
