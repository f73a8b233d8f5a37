' Runs the test side of a CT current-ratio panel. Nominal and measured values are read from the
' controls into m_DummyData, which yields the ratio, both error figures, the corrected secondary
' current, polarity, burden and power factor, and these are shown back with their units. Starting
' a test saves the controls, builds a database from m_DummyData through m_MyData.CreateDummyTest,
' and hands it to g_fMain.TCPProtocol with DeviceValuesCallback. That callback replaces
' m_DummyData with the returned test but keeps the original OrdinalKey. RefreshControlsByProtocol
' and EnableBodyControl set which controls are usable from the device state and level and from the
' execution state of m_DummyData. Option Compare Text makes string comparisons in the file
' case-insensitive.
Option Compare Text

Imports STSPrint
Imports STSPrint.structures
Imports ProtocolEnums.TCPLANProtocol

Partial Public Class ucCTRatioI
    Inherits System.Windows.Forms.UserControl

#Region "Event"

    Private Delegate Sub RaiseDeviceValues(ByVal Database As MDDatabase.structDatabase)


    ''' <summary>
    ''' Resets only the result fields and Evaluation to the defaults in def_CTRATIOI; nominal,
    ''' measured and test settings are kept. UpdateUI shows the reset values before Save persists
    ''' them.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Any answer other than OK, including closing the box, leaves the data untouched.
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then Exit Sub

        m_DummyData.ResBurden = def_CTRATIOI.ResBurden
        m_DummyData.ResCorrectedISec = def_CTRATIOI.ResCorrectedISec
        m_DummyData.ResErrorPer100 = def_CTRATIOI.ResErrorPer100
        m_DummyData.ResCurrentErrorPer100 = def_CTRATIOI.ResCurrentErrorPer100
        m_DummyData.ResMeasureBurden = def_CTRATIOI.ResMeasureBurden
        m_DummyData.ResMeasVManualInput = def_CTRATIOI.ResMeasVManualInput
        m_DummyData.ResMeasVSecondary = def_CTRATIOI.ResMeasVSecondary
        m_DummyData.ResMeasVSecondaryAngle = def_CTRATIOI.ResMeasVSecondaryAngle
        m_DummyData.ResPolarity = def_CTRATIOI.ResPolarity
        m_DummyData.ResPowerFactor = def_CTRATIOI.ResPowerFactor
        m_DummyData.ResRatio = def_CTRATIOI.ResRatio
        m_DummyData.Evaluation = def_CTRATIOI.Evaluation

        UpdateUI(m_DummyData)
        Save()

    End Sub

    Private Sub chkMeasIManualInput_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMeasIManualInput.CheckedChanged
    End Sub

    ''' <summary>
    ''' Both checkbox states are copied into m_DummyData first, because CheckBurdenMeasure reads
    ''' them from there and not from the controls.
    ''' </summary>
    Private Sub chkMeasCurrentClampEnabled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMeasCurrentClampEnabled.Click
        m_DummyData.ResMeasureBurden = chkResMeasureBurden.Checked
        m_DummyData.MeasCurrentClamp.Enabled = chkMeasCurrentClampEnabled.Checked
        ' When the check rejects the combination, the box is unchecked and the method returns
        ' before the clamp fields are touched. Otherwise the clamp fields follow the box.
        If (CheckBurdenMeasure() = False) Then
            chkMeasCurrentClampEnabled.Checked = False
            Return
        End If
        txtMeasCurrentClampPrimary.Enabled = chkMeasCurrentClampEnabled.Checked
        txtMeasCurrentClampSecondary.Enabled = chkMeasCurrentClampEnabled.Checked
        cmbMeasCurrentClampInput.Enabled = chkMeasCurrentClampEnabled.Checked
    End Sub

    Private Sub chkResMeasureBurden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResMeasureBurden.Click
        ' The secondary voltage box is editable only when burden measurement and manual voltage
        ' input are both checked.
        txtResMeasVSecondary.Enabled = chkResMeasureBurden.Checked And chkResMeasVManualInput.Checked
    End Sub

    ''' <summary>
    ''' Handles both nominal text boxes, so editing either one recomputes the nominal ratio.
    ''' </summary>
    Private Sub txtNomIPrimary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomISecondary.Validated, txtNomIPrimary.Validated
        Try
            m_DummyData.NomIPrimary = txtNomIPrimary.PT_TxtValue
            m_DummyData.NomISecondary = txtNomISecondary.PT_TxtValue
            ' A zero nominal secondary stores a ratio of 0 instead of dividing. For example, 1000
            ' and 5 give 200, while 1000 and 0 give 0. CalcResults treats a zero ratio as having
            ' no error reference.
            If m_DummyData.NomISecondary <> 0 Then
                m_DummyData.NomIRatio = m_DummyData.NomIPrimary / m_DummyData.NomISecondary
            Else
                m_DummyData.NomIRatio = 0
            End If
            Utilities.SetTextBoxValue(txtNomIRatio, m_DummyData.NomIRatio, "", True)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The typed value is written back with the "A" unit. Every result that depends on the
    ''' secondary current is then recomputed.
    ''' </summary>
    Private Sub txtMeasISecondary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMeasISecondary.Validated
        Try
            m_DummyData.MeasISecondary = txtMeasISecondary.PT_TxtValue
            Utilities.SetTextBoxValue(txtMeasISecondary, m_DummyData.MeasISecondary, "A", True)
            CalcResults()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Derives the results from the measured and nominal currents. Example: primary 1000 A,
    ''' secondary 5.05 A and nominal 1000/5 give ratio 198.02, ResErrorPer100 -0.99,
    ''' ResCurrentErrorPer100 1.0 and ResCorrectedISec 5.05 A. Errors are passed to
    ''' ManageInternalError, and any results already assigned are kept.
    ''' </summary>
    Private Sub CalcResults()
        Try
            m_DummyData.ResRatio = m_DummyData.MeasIPrimary / m_DummyData.MeasISecondary
            Utilities.SetTextBoxValue(txtResRatio, m_DummyData.ResRatio, "", True)
            If m_DummyData.NomIRatio <> 0 Then
                m_DummyData.ResErrorPer100 = 100 * (m_DummyData.ResRatio - m_DummyData.NomIRatio) / m_DummyData.NomIRatio
            Else
                ' Without a nominal ratio the error cannot be expressed as a percentage, so the
                ' default value is restored.
                m_DummyData.ResErrorPer100 = def_CTRATIOI.ResErrorPer100
            End If
            ' Divides by the measured ratio rather than the nominal one and subtracts the other
            ' way round. Its sign is therefore opposite to ResErrorPer100.
            m_DummyData.ResCurrentErrorPer100 = 100 * (m_DummyData.NomIRatio - m_DummyData.ResRatio) / m_DummyData.ResRatio
            Utilities.SetTextBoxValue(txtResErrorPer100, m_DummyData.ResErrorPer100, "%", False)
            Utilities.SetTextBoxValue(txtResCurrentErrorPer100, m_DummyData.ResCurrentErrorPer100, "%", False)
            ' Scales the measured secondary to the nominal primary current. For example, 5.05 A at
            ' 1000 A measured, with 1000 A nominal, stays 5.05 A.
            m_DummyData.ResCorrectedISec = m_DummyData.MeasISecondary * m_DummyData.NomIPrimary / m_DummyData.MeasIPrimary
            Utilities.SetTextBoxValue(txtResCorrectedISec, m_DummyData.ResCorrectedISec, "A", True)
            ' Hand-typed currents carry no phase angle, so ratio and polarity are flagged
            ' NOT_VALID_ and polarity stays NOT_VALID_.
            If m_DummyData.MeasIManualInput = True Then
                m_DummyData.ResultValidity.Ratio.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResultValidity.Polarity.Validity = structures.VALIDITY_.NOT_VALID_

                m_DummyData.ResPolarity = CommonEnums.POLARITY_.NOT_VALID_
            Else
                m_DummyData.ResultValidity.Ratio.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResultValidity.Polarity.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResPolarity = CommonEnums.POLARITY_.NOT_VALID_

                ' Only the tolerance of CT_Header(0) is used. With a tolerance of 30, an angle of
                ' -12 is OK_ and an angle of 178 is KO_.
                If Math.Abs(m_DummyData.MeasISecondaryAngle) < m_MyData.CT_Header(0).Tolerances.TolPolarity Then
                    m_DummyData.ResPolarity = CommonEnums.POLARITY_.OK_
                Else
                    m_DummyData.ResPolarity = CommonEnums.POLARITY_.KO_
                End If
            End If
            ' The polarity text is refreshed on both branches, so the box always matches
            ' ResPolarity.
            txtResPolarity.Text = MD_STSPRO.GetPolarityDesc(m_DummyData.ResPolarity)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the secondary voltage is taken from this box; burden and power factor are then rebuilt
    ''' from the current m_DummyData.
    ''' </summary>
    Private Sub txtResMeasVSecondary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResMeasVSecondary.Validated
        Try
            m_DummyData.ResMeasVSecondary = txtResMeasVSecondary.PT_TxtValue
            CalcBurdenResults()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Scales the measured secondary voltage to nominal secondary current and multiplies by that
    ''' current. Example: nominal 5 A, measured 4 A and 2 V give 2 × 5 / 4 = 2.5 V, and then 2.5 × 5
    ''' = 12.5 VA.
    ''' </summary>
    Private Sub CalcBurdenResults()
        Try
            If m_DummyData.ResMeasureBurden = True Then
                m_DummyData.ResBurden = m_DummyData.NomISecondary * (m_DummyData.ResMeasVSecondary * m_DummyData.NomISecondary / m_DummyData.MeasISecondary)
                If m_DummyData.ResMeasVManualInput = True Then
                    m_DummyData.ResultValidity.Burden.Validity = structures.VALIDITY_.NOT_VALID_
                    m_DummyData.ResultValidity.PowerFactor.Validity = structures.VALIDITY_.NOT_VALID_
                    ' A hand-typed voltage has no angle, so the power factor is zeroed and flagged
                    ' NOT_VALID_. Burden is still computed from the typed voltage.
                    m_DummyData.ResPowerFactor = 0
                Else
                    m_DummyData.ResultValidity.Burden.Validity = structures.VALIDITY_.VALID_
                    m_DummyData.ResultValidity.PowerFactor.Validity = structures.VALIDITY_.VALID_
                    ' The voltage angle is in degrees and is converted to radians for Math.Cos, so
                    ' 60 degrees gives a power factor of 0.5.
                    m_DummyData.ResPowerFactor = Math.Cos(m_DummyData.ResMeasVSecondaryAngle * System.Math.PI / 180)
                End If

            Else
                ' With burden measurement off, both results are zeroed and flagged NOT_VALID_, so
                ' no stale burden survives.
                m_DummyData.ResultValidity.Burden.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResultValidity.PowerFactor.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResBurden = 0
                m_DummyData.ResPowerFactor = 0
            End If
            Utilities.SetTextBoxValue(txtResBurden, m_DummyData.ResBurden, "VA", True)
            Utilities.SetTextBoxValue(txtResPowerFactor, m_DummyData.ResPowerFactor, "", True)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects burden measurement with an enabled clamp whose output is anything but ACDC_10A_, and
    ''' shows a warning. Every other combination returns True, as does a caught exception. Callers
    ''' must copy the checkbox states into m_DummyData before calling.
    ''' </summary>
    Private Function CheckBurdenMeasure() As Boolean
        Try
            If m_DummyData.ResMeasureBurden = True And
               m_DummyData.MeasCurrentClamp.Output <> CLAMP_OUTPUT.ACDC_10A_ And
               m_DummyData.MeasCurrentClamp.Enabled = True Then
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(7)", "") & Environment.NewLine &
                                g_fMain.Translations.GetString("messageBox(8)", ""),
                               "PADS",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Test plan entry selected by PlanTestIndex. Its testtype is used both to build the database
    ''' sent to the device and to read the returned test back.
    ''' </summary>
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            Return m_MyData.CT_TestPlan(Me.PlanTestIndex)
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

    ''' <summary>
    ''' Keep Values is sent only while the device is at RUNNING level. The buttons then stay
    ''' disabled until a later refresh sets them again.
    ''' </summary>
    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the test current box while running resends the whole test.
    ''' SaveControlValues must run first so that the rebuilt database carries the new value.
    ''' </summary>
    Private Sub txtTestI_EventKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestI.EventKeyDown
        Try
            If (e.KeyCode = Keys.Enter AndAlso IsRunningLevel) Then
                SaveControlValues()
                Dim Database = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

                g_fMain.TCPProtocol.ResendTest(Database)

            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the protocol state onto the panel. Device states other than IDLE, NOT_CONNECTED and
    ''' RUNTEST, and RUNTEST levels outside the listed cases, leave the controls as they were.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            ' Parsed as (RemoteControl = True) = False, so this branch runs when remote control is
            ' off. It leaves the panel editable with every run button off.
            If g_fMain.RemoteControl = True = False Then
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
                        btnStop.Enabled = False
                        btnKeepValues.Enabled = False
                        EnableBodyControl(True)
                        btnStart.Enabled = True
                        CheckTap()

                    Case ProtocolEnums.DeviceState.NOT_CONNECTED
                        CheckTap()

                    ' During a test run the tap list cannot change, and Clear and Evaluate are
                    ' hidden whatever the level.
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

                                ' Stop is offered only when the run was started with the run-test
                                ' button on the device side.
                                If g_fMain.TCPProtocol.Device.IsRunTestPressed = True Then
                                    btnStop.Enabled = True
                                Else
                                    btnStop.Enabled = False
                                End If
                                ' In manual mode the operator may keep values and change the test
                                ' current. In auto mode neither control is touched here.
                                If chkAuto.Checked = False Then
                                    btnKeepValues.Enabled = True
                                End If
                                If chkAuto.Checked = True Then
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
                            ' TYPE level also locks the body controls; the other levels only
                            ' switch off the run buttons.
                            Case ProtocolEnums.DeviceLevel.TYPE

                                'disable applications ..
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False
                                EnableBodyControl(False)
                        End Select

                End Select
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Order matters: the controls are saved, the database is built from m_DummyData, and then the
    ''' BUX setting is added. The test is sent only from IDLE state; otherwise nothing is sent and
    ''' the controls stay as they are.
    ''' </summary>
    Private Sub StartTest()
        Try
            Dim Database As MDDatabase.structDatabase

            SaveControlValues()

            Database = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)


            Database.HwInfo.HW_ExtBUXType = IniMngr.g_EnvironmentPref.HW_ExtBUXType 'Return if BUX ext is configured or not


            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then

                ' DeviceValuesCallback receives each set of measured values returned for this
                ' test.
                g_fMain.TCPProtocol.StartTest(Database, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)

                DisableAllButton()
                EnableBodyControl(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stop is sent only at RUNNING level. Afterwards the panel is locked until the next refresh.
    ''' </summary>
    Private Sub StopTest()
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub

    ''' <summary>
    ''' Replaces m_DummyData with the first test of the matching type from the device database.
    ''' OrdinalKey is restored because the incoming test overwrites the whole structure, and the key
    ''' ties it to the saved record. m_IsLoaded is False while this runs and is set back to True
    ''' before leaving.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, Optional ByVal KeepValueEnable As Boolean = False)
        m_IsLoaded = False
        Dim key = m_DummyData.OrdinalKey
        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = key
        ' HighLight responses refill the controls only for EXECUTED_ results, which are then
        ' saved at once. If the last selected tap does not exist yet, a tap is added instead.
        ' Every other response always refills the controls.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                FillControlValues()
                'automatic save test from printer...
                If CheckTapNrIsDefined(m_LastSelectedTap) = False Then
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
    ''' Sets which body controls are editable; existing comments cover how an EXECUTED_ result
    ''' changes the outcome. Any exception is caught and ignored, so a failure part way leaves the
    ''' remaining controls as they were.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            chkAuto.Enabled = enable
            ' EXECUTED_ results lock the body but leave the tap list enabled. The secondary
            ' current is then editable only in manual input mode; otherwise it is never editable.
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                enable = False
                cmbTaps.Enabled = True

                txtMeasISecondary.Enabled = chkMeasIManualInput.Checked
            Else
                cmbTaps.Enabled = enable

                txtMeasISecondary.Enabled = False
            End If

            gboNominal.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtTestI.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtMeasIPrimary.Enabled = enable

            txtMeasISecondaryAngle.Enabled = enable
            chkMeasIManualInput.Enabled = enable

            ' Enabling restores the clamp detail fields only when the clamp box is checked.
            ' Disabling switches off every clamp control, the box included.
            If enable = True Then
                chkMeasCurrentClampEnabled.Enabled = enable
                If (chkMeasCurrentClampEnabled.Checked = True) Then
                    txtMeasCurrentClampPrimary.Enabled = enable
                    txtMeasCurrentClampSecondary.Enabled = enable
                    cmbMeasCurrentClampInput.Enabled = enable
                End If
            Else
                txtMeasCurrentClampPrimary.Enabled = enable
                chkMeasCurrentClampEnabled.Enabled = enable
                txtMeasCurrentClampSecondary.Enabled = enable
                cmbMeasCurrentClampInput.Enabled = enable
            End If
            gboResults.Enabled = enable
            chkResMeasureBurden.Enabled = enable


            ' Clear and Evaluate are shown only for EXECUTED_ results.
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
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
        ' A TDX_ never starts a test from this panel.
        If g_fMain.instrumentModel = CommonEnums.STSMODEL.TDX_ = True Then
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf g_fMain.instrumentModel = CommonEnums.STSMODEL.EKAM_ = True Then

            ' Only the six EXT_ ranges may start on an EKAM_. The same list selects the BUX
            ' help image, so keep both in step.
            If m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.EXT_3000A_ And
                m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.EXT_2000A_ And
                m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.EXT_5000A_ And
                m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.EXT_7000A_ And
                m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.EXT_5000A_2 And
                m_DummyData.TestRange <> CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 Then
                MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Models other than TDX_ and EKAM_ start without a range check.
        StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

    ''' <summary>
    ''' Also locks the tap add and remove buttons, so the tap list cannot change while a command is
    ''' pending.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnKeepValues.Enabled = False
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub




#End Region

#Region "Button Help"

    ''' <summary>
    ''' Shows a help image matching the current test configuration. Errors jump to ErrorLabel, where
    ''' Utilities.GestError decides the outcome: 1 retries the failing line, 2 continues after it,
    ''' and 0 or any other value leaves the method.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTRatioI:btnHelp_Click")
        On Error GoTo ErrorLabel

        Dim sHelpFileName As String = String.Empty
        Dim frmPS As FrmHelpImage

        ' The file name is built piece by piece and must match the image exactly, spaces included.
        ' For example, burden with a 10A clamp on range EXT_3000A_ with 3V feedback gives "CT -
        ' Ratio and Burden _ current clamp 10A (Current Mode) BUX 3V.jpg".
        If m_DummyData.ResMeasureBurden Then
            sHelpFileName = "CT - Ratio and Burden "
        Else
            sHelpFileName = "CT - Ratio without Burden "
        End If


        ' A clamp output not listed adds only "_ current clamp " to the name.
        If m_DummyData.MeasCurrentClamp.Enabled = True Then
            sHelpFileName &= "_ current clamp "
            Select Case m_DummyData.MeasCurrentClamp.Output

                Case CLAMP_OUTPUT.AC_3V_

                    sHelpFileName &= "3V "
                Case CLAMP_OUTPUT.ACDC_10A_

                    sHelpFileName &= "10A "
                Case CLAMP_OUTPUT.AC_300V_

                    sHelpFileName &= "300V "
            End Select
        End If
        sHelpFileName &= "(Current Mode)"

        If m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_3000A_ Or
           m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_2000A_ Or
           m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_ Or
           m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_7000A_ Or
           m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_2 Or
           m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 Then
            sHelpFileName &= " BUX "
            ' Any feedback other than V_3V_ selects the 10V image.
            If m_DummyData.TestFeedback = CommonEnums.BUX_FEEDBACK.V_3V_ Then
                sHelpFileName &= "3V"
            Else
                sHelpFileName &= "10V"
            End If
        End If

        sHelpFileName &= ".jpg"

        frmPS = New FrmHelpImage()
        ' g_fMain.GetHelpImageFullPath turns the bare file name into a full path. The dialog is
        ' modal, so the method waits until the image window is closed.
        frmPS.Filename = g_fMain.GetHelpImageFullPath(sHelpFileName)
        frmPS.ShowDialog()
        Exit Sub
ErrorLabel:
        nGestError = Utilities.GestError(False)
        ' Resume re-executes the statement that failed, so a code of 1 can repeat the error if its
        ' cause persists.
        Select Case nGestError
            Case 1
                'continue
                Resume
            Case 2
                Resume Next
            Case 0
                'exit
        End Select
    End Sub

    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub

#End Region

End Class
