' Drives a test run on a remote device over the TCP protocol and keeps this control's buttons and
' inputs in step with the device's state. RefreshControlsByProtocol maps the remote-control flag
' and the device State and Level onto the buttons and the flashing indicator. StartTest builds a
' test from m_DummyData and hands DeviceValuesCallback to the protocol. Measured values then come
' back through that callback, which replaces m_DummyData, refills the controls and may save. Stop,
' keep-values and evaluation actions act on the same m_DummyData, and m_IsLoaded is held False
' while the callback rewrites it.
Imports System.Windows.Forms.VisualStyles
Imports DPFormLibraryNS
Imports OxyPlot.Series
Imports STSPrint.CommonEnums
Imports STSPrint.structures
Imports STSPrint

Partial Public Class ucManMeasures
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' With remote control off, Start stays disabled whatever the device reports. NOT_CONNECTED
    ''' only reruns CheckTap, so the buttons keep their last state. In RUNTEST the inner Level
    ''' decides the flash and Start/Stop, and only TYPE also locks the body controls. Any Level not
    ''' listed leaves the controls as they were. Every exception goes to ManageInternalError.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()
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
                    Case ProtocolEnums.DeviceState.RUNTEST
                        btnAddTap.Enabled = False
                        btnRemoveTap.Enabled = False
                        Select Case g_fMain.TCPProtocol.Device.Level
                            Case ProtocolEnums.DeviceLevel.START
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.RUNNING
                                UcFlash1.IsFlashOn = True
                                btnStart.Enabled = False
                                ' Stop is enabled only while RUNNING and only if the device
                                ' reports IsRunTestPressed.
                                If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                    btnStop.Enabled = True
                                Else
                                    btnStop.Enabled = False
                                End If
                                ' Keeping values by hand applies only with no trigger (OFF_).
                                If m_DummyData.TestSettings.Trigger = MANMEASURE_TRIGGER.OFF_ Then
                                    btnKeepValues.Enabled = True
                                Else
                                    btnKeepValues.Enabled = False
                                End If
                            Case ProtocolEnums.DeviceLevel.RUNTEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TYPE
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                EnableBodyControl(False)
                        End Select
                End Select
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StartTest()
        Try
            ' Control values are saved before the dummy test is built from m_DummyData.
            SaveControlValues()

            Dim mdDummy As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            mdDummy.HwInfo.HW_ExtBUXType = IniMngr.g_EnvironmentPref.HW_ExtBUXType
            ' The state check comes after the test is built. When the device is not IDLE, the
            ' method returns, the built test is discarded and the buttons stay enabled.
            If g_fMain.TCPProtocol.Device.State <> ProtocolEnums.DeviceState.IDLE Then Exit Sub
            ' DeviceValuesCallback is how the measured values return to this control.
            g_fMain.TCPProtocol.StartTest(mdDummy, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)

            ' All buttons and the body inputs are locked once the start request has been sent.
            DisableAllButton()
            EnableBodyControl(False)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StopTest()
        ' A stop request is sent only at the RUNNING level. At any other level a click does
        ' nothing and the buttons are untouched.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub

    Private Sub btnKeepValues_Click(sender As Object, e As EventArgs) Handles btnKeepValues.Click
        Try
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' m_DummyData is replaced by the first test of PlanTest.testtype in the incoming database, but
    ''' its OrdinalKey is carried over. For example, a key of 3 before the callback is still 3
    ''' afterward, whatever key the incoming record held.
    ''' </summary>
    Private Sub DeviceValuesCallback(Database As MDDatabase.structDatabase, responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, KeepValueEnable As Boolean)
        m_IsLoaded = False
        Dim _currentOrdinalKey As Integer = m_DummyData.OrdinalKey
        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = _currentOrdinalKey

        ' A HighLight response refills and stores the values only when evaluation is EXECUTED_.
        ' Otherwise the controls are left as they were.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                FillControlValues()
                ' When PlanTest has no ordinal key, the add-tap handler runs instead of Save, with
                ' Nothing as sender and args.
                If PlanTest.OrdinalKey.Length = 0 Then
                    BtnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
            m_IsLoaded = True
            Exit Sub
        End If

        ' Any response other than HighLight refreshes the controls without saving.
        FillControlValues()
        m_IsLoaded = True

    End Sub

    ''' <summary>
    ''' Applies one enable flag to the output, frequency, sync and both trigger groups, plus their
    ''' binary-input fields. Exceptions here are swallowed.
    ''' </summary>
    Private Sub EnableBodyControl(enable As Boolean)
        Try
            ' Evaluate is enabled only for EXECUTED_ execution, even when enable is True.
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                btnEvaluate.Enabled = enable
            Else
                btnEvaluate.Enabled = False
            End If

            cmbOutput.Enabled = enable

            txtFrequency.Enabled = enable
            chkSyncV1AC.Enabled = enable

            gboTrigger.Enabled = enable
            SetBinaryEnabled(enable)

            gboStartTrigger.Enabled = enable
            SetStartBinaryEnabled(enable)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The visibility helpers and the enable helpers are independent, so a pair can be visible but
    ''' disabled. Each one switches the label and combo for both status and type.
    ''' </summary>
    Private Sub SetStartBinaryVisibility(isVisible As Boolean)
        Try
            lblStartBinStatus.Visible = isVisible
            cmbStartBinStatus.Visible = isVisible

            lblStartBinType.Visible = isVisible
            cmbStartBinType.Visible = isVisible

        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetStartBinaryEnabled(enable As Boolean)
        Try
            lblStartBinStatus.Enabled = enable
            cmbStartBinStatus.Enabled = enable

            lblStartBinType.Enabled = enable
            cmbStartBinType.Enabled = enable

        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetBinaryVisibility(isVisible As Boolean)
        Try
            lblBinStatus.Visible = isVisible
            cmbBinStatus.Visible = isVisible

            lblBinType.Visible = isVisible
            cmbBinType.Visible = isVisible

        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetBinaryEnabled(enable As Boolean)
        Try
            lblBinStatus.Enabled = enable
            cmbBinStatus.Enabled = enable

            lblBinType.Enabled = enable
            cmbBinType.Enabled = enable

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        ' Model 6 is always refused with message 535 before any test is built.
        If g_fMain.instrumentModel = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If g_fMain.instrumentModel = 5 Then
            Dim restype = MD_STSPRO.GetResultType(m_MyData)
            ' Model 5 may start only when the result type is current transformer, circuit breaker
            ' or manual measures. Any other type shows message 535.
            If restype <> RESULT_TYPE.CURRENT_TRANSFORMER And restype <> RESULT_TYPE.CIRCUIT_BREAKER And restype <> RESULT_TYPE.MANUAL_MEASURES Then
                MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        StartTest()
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        StopTest()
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

    Private Sub btnEvaluate_Click(sender As Object, e As EventArgs) Handles btnEvaluate.Click
        Try

            ' The dialog receives the current Evaluation, and its result replaces
            ' m_DummyData.Evaluation only when the user confirms with OK.
            Using evaluationForm As New FrmEvaluation
            evaluationForm.Evaluation = m_DummyData.Evaluation
            If evaluationForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                m_DummyData.Evaluation = evaluationForm.Evaluation

                UpdateUI(m_DummyData)

                ' Save runs only for a positive OrdinalKey. Otherwise the edited evaluation stays
                ' in m_DummyData and the UI only.
                If m_DummyData.OrdinalKey > 0 Then Save()
            End If
            End Using

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub ctxMeasures_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxMeasures.Opening
        ' Remove is disabled while the grid has at most one row, so the menu can never delete the
        ' last remaining row.
        If griMeasures.RowCount <= 1 Then
            ctxMeasuresRemove.Enabled = False
        Else
            ctxMeasuresRemove.Enabled = True
        End If
    End Sub

    Private Sub chkSyncV1AC_CheckedChanged(sender As Object, e As EventArgs) Handles chkSyncV1AC.CheckedChanged
        Try
            ' The frequency label and box are hidden while sync is checked and shown again when it
            ' is cleared.
            lblFrequency.Visible = Not chkSyncV1AC.Checked
            txtFrequency.Visible = Not chkSyncV1AC.Checked
        Catch ex As Exception
        End Try
    End Sub
End Class
