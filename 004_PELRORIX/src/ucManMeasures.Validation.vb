' Event handlers for a manual-measurement user control that keep the working test copy m_DummyData
' consistent as the user edits it. Most handlers follow the same cycle. SaveControlValues pulls
' the control contents into m_DummyData, the handler clamps or resets values, and
' FillControlValues or UpdateUI pushes the result back to the screen. While a test is running
' (IsRunningLevel), edits are turned into a test with CreateDummyTest and sent at once through
' TCPProtocol.ResendTest. Changes to the measurement or calculation selections recompute each
' row's Calc1 and Calc2 through ExecuteCalc and reload the measures grid.
Option Compare Text

Imports CustomChart
Imports STSPrint
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.CommonEnums

Partial Public Class ucManMeasures
    Inherits System.Windows.Forms.UserControl

#Region "update ui"
    ''' <summary>
    ''' Runs after the output range combo is validated. It corrects OutputValue for the move from
    ''' the previous range to the newly selected one, so the value never exceeds what the new range
    ''' allows, and it keeps external-range frequencies inside the frequency box limits.
    ''' </summary>
    Private Sub rcmbOutput_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutput.Validated
        Dim oldvalue As RANGE_OUTPUTS
        Dim cur_output As Double
        Dim max_current As Double
        Dim max_voltage As Double
        Dim max_power As Double

        ' The previous range must be read before SaveControlValues. After that call
        ' TestSettings.Output holds the new selection, and the Select below compares the old range
        ' with the new one.
        oldvalue = m_DummyData.TestSettings.Output
        SaveControlValues()
        ' High-power mode is true only when HW_Model equals 5. The flag is passed to every
        ' GetMaxOutput call, so the same range and frequency can give a different maximum
        ' depending on the hardware.
        Dim ishighpower As Boolean = IIf(m_MyData.HwInfo.HW_Model = 5, True, False)
        ' For the external ranges, Frequency is clamped into the txtFrequency bounds before any
        ' maximum is looked up. For example, with a minimum of 40 and a stored 30, it becomes 40.
        ' The GetMaxOutput calls below then use an in-range frequency.
        Select Case m_DummyData.TestSettings.Output
            Case Is = RANGE_OUTPUTS.EXT_5000A_, RANGE_OUTPUTS.EXT_5000A_2, RANGE_OUTPUTS.EXT_5000A_4, RANGE_OUTPUTS.EXT_3000A_, RANGE_OUTPUTS.EXT_7000A_, RANGE_OUTPUTS.EXT_2000A_
                If (m_DummyData.TestSettings.Frequency < Me.txtFrequency.PT_TxtMinValue) Then
                    m_DummyData.TestSettings.Frequency = Me.txtFrequency.PT_TxtMinValue
                End If
                If (m_DummyData.TestSettings.Frequency > Me.txtFrequency.PT_TxtMaxValue) Then
                    m_DummyData.TestSettings.Frequency = Me.txtFrequency.PT_TxtMaxValue
                End If
        End Select

        ' Rule table keyed on the old range. Staying inside the same family keeps OutputValue but
        ' caps it at GetMaxOutput for the new range and current frequency. Jumping to one of the
        ' listed special targets sets it to txtOutputValue's minimum. Any other target resets it
        ' to 0. For example, going from AC_400A_ to AC_200A_ with a value of 300, when
        ' GetMaxOutput returns 200, leaves 200.
        Select Case oldvalue
            Case Is = RANGE_OUTPUTS.AC_2kV_, RANGE_OUTPUTS.AC_1kV_, RANGE_OUTPUTS.AC_500V_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.AC_2kV_, RANGE_OUTPUTS.AC_1kV_, RANGE_OUTPUTS.AC_500V_
                        ' For the voltage family the cap is looked up at the already-clamped
                        ' frequency, so the same value can survive at one frequency and be cut at
                        ' another.
                        max_current = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > max_current) Then
                            m_DummyData.TestSettings.OutputValue = max_current
                        End If
                    Case Is = RANGE_OUTPUTS.DC_400A_, RANGE_OUTPUTS.EXT_3000A_, RANGE_OUTPUTS.EXT_2000A_
                        m_DummyData.TestSettings.OutputValue = Me.txtOutputValue.PT_TxtMinValue
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            Case Is = CommonEnums.RANGE_OUTPUTS.AC_200A_, CommonEnums.RANGE_OUTPUTS.AC_400A_, CommonEnums.RANGE_OUTPUTS.AC_600A_, CommonEnums.RANGE_OUTPUTS.AC_800A_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.AC_200A_, RANGE_OUTPUTS.AC_400A_, RANGE_OUTPUTS.AC_600A_, RANGE_OUTPUTS.AC_800A_
                        cur_output = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > cur_output) Then
                            m_DummyData.TestSettings.OutputValue = cur_output
                        End If

                    Case Is = RANGE_OUTPUTS.DC_400A_, RANGE_OUTPUTS.EXT_3000A_, RANGE_OUTPUTS.EXT_2000A_
                        m_DummyData.TestSettings.OutputValue = Me.txtOutputValue.PT_TxtMinValue
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            Case Is = CommonEnums.RANGE_OUTPUTS.DC_400A_, CommonEnums.RANGE_OUTPUTS.DC_300A_, CommonEnums.RANGE_OUTPUTS.DC_200A_, CommonEnums.RANGE_OUTPUTS.DC_100A_
                Select Case m_DummyData.TestSettings.Output
                    ' Moving within the DC family keeps the value, capped at the new range maximum.
                    Case Is = RANGE_OUTPUTS.DC_400A_, RANGE_OUTPUTS.DC_300A_, RANGE_OUTPUTS.DC_200A_, RANGE_OUTPUTS.DC_100A_
                        cur_output = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > cur_output) Then
                            m_DummyData.TestSettings.OutputValue = cur_output
                        End If
                    Case Is = RANGE_OUTPUTS.EXT_3000A_, RANGE_OUTPUTS.EXT_2000A_
                        m_DummyData.TestSettings.OutputValue = Me.txtOutputValue.PT_TxtMinValue
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            Case Is = CommonEnums.RANGE_OUTPUTS.AC_70V_, CommonEnums.RANGE_OUTPUTS.AC_140V_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.AC_140V_, RANGE_OUTPUTS.AC_70V_
                        max_voltage = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > max_voltage) Then
                            m_DummyData.TestSettings.OutputValue = max_voltage
                        End If
                    Case Is = RANGE_OUTPUTS.DC_400A_, RANGE_OUTPUTS.EXT_3000A_, RANGE_OUTPUTS.EXT_2000A_
                        m_DummyData.TestSettings.OutputValue = Me.txtOutputValue.PT_TxtMinValue
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            ' DC_6A_ to DC_6A_ has an empty branch, so the value is kept without any cap check.
            Case Is = CommonEnums.RANGE_OUTPUTS.DC_6A_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = CommonEnums.RANGE_OUTPUTS.DC_6A_
                    Case Is = RANGE_OUTPUTS.DC_400A_, RANGE_OUTPUTS.EXT_3000A_, RANGE_OUTPUTS.EXT_2000A_
                        m_DummyData.TestSettings.OutputValue = Me.txtOutputValue.PT_TxtMinValue
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            ' Reselecting EXT_3000A_ leaves the value untouched. Moving down to EXT_2000A_ caps it
            ' at that range's maximum. DC_400A_ gets the box minimum, and everything else gets 0.
            Case Is = CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.EXT_3000A_
                    Case Is = RANGE_OUTPUTS.EXT_2000A_
                        cur_output = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > cur_output) Then
                            m_DummyData.TestSettings.OutputValue = cur_output
                        End If
                    Case Is = RANGE_OUTPUTS.DC_400A_
                        m_DummyData.TestSettings.OutputValue = Me.txtOutputValue.PT_TxtMinValue
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            ' Leaving EXT_2000A_ for EXT_3000A_ or DC_400A_ sets the box minimum rather than
            ' keeping the value.
            Case Is = CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.EXT_2000A_
                        max_voltage = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > max_voltage) Then
                            m_DummyData.TestSettings.OutputValue = max_voltage
                        End If
                    Case Is = RANGE_OUTPUTS.DC_400A_, RANGE_OUTPUTS.EXT_3000A_
                        m_DummyData.TestSettings.OutputValue = Me.txtOutputValue.PT_TxtMinValue
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            ' Coming from OFF_, OutputValue is kept as it was, whatever range is chosen now.
            Case CommonEnums.RANGE_OUTPUTS.OFF_
                ' do nothing
            Case Is = CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.EXT_5000A_
                        max_power = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > max_power) Then
                            m_DummyData.TestSettings.OutputValue = max_power
                        End If
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            Case Is = CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.EXT_5000A_2
                        max_power = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > max_power) Then
                            m_DummyData.TestSettings.OutputValue = max_power
                        End If
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            Case Is = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.EXT_5000A_4
                        max_power = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > max_power) Then
                            m_DummyData.TestSettings.OutputValue = max_power
                        End If
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            Case Is = CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                Select Case m_DummyData.TestSettings.Output
                    Case Is = RANGE_OUTPUTS.EXT_7000A_
                        max_power = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                        If (m_DummyData.TestSettings.OutputValue > max_power) Then
                            m_DummyData.TestSettings.OutputValue = max_power
                        End If
                    Case Else
                        m_DummyData.TestSettings.OutputValue = 0
                End Select
            ' Old ranges not listed above leave OutputValue unchanged.
            Case Else
        End Select
        ' Writes the adjusted Output, Frequency and OutputValue back to the controls so the screen
        ' matches m_DummyData.
        FillControlValues()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the output value box while a test is running pushes the new value to the
    ''' instrument immediately, without waiting for focus to leave the box. Exceptions go to
    ''' ManageInternalError instead of escaping the key event.
    ''' </summary>
    Private Sub txtOutputValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOutputValue.KeyDown
        Try
            If (e.KeyCode = Keys.Enter) Then
                If IsRunningLevel Then
                    SaveControlValues()
                    ' The test is rebuilt from PlanTest.testtype and the freshly saved
                    ' m_DummyData, so the resent test reflects the typed value.
                    Dim mydummy = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

                    g_fMain.TCPProtocol.ResendTest(mydummy)
                End If
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Shared Validated handler for the frequency and output value boxes. A frequency change
    ''' recomputes the allowed maximum output and clamps OutputValue to it. Either box then resends
    ''' the test when running.
    ''' </summary>
    Private Sub rtxtTestValues_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrequency.Validated, _
                                                                                                      txtOutputValue.Validated
        SaveControlValues()

        Dim max_val As Double
        Dim ishighpower As Boolean = IIf(m_MyData.HwInfo.HW_Model = 5, True, False)
        If (sender Is Me.txtFrequency) Then
            ' max_val starts at 0. Ranges missing from the list below, such as the DC ranges and
            ' OFF_, keep 0, so the output box maximum becomes 0 and any positive OutputValue is
            ' reduced to 0.
            max_val = 0
            Select Case m_DummyData.TestSettings.Output
                ' These three ranges pass the current Output itself. The other cases pass the
                ' matching constant, which gives the same argument.
                Case Is = RANGE_OUTPUTS.AC_200A_, RANGE_OUTPUTS.AC_400A_, RANGE_OUTPUTS.AC_600A_
                    max_val = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.AC_800A_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_800A_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.AC_2kV_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.AC_1kV_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.AC_500V_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.AC_140V_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_140V_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.AC_70V_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_70V_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.EXT_2000A_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_2000A_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.EXT_3000A_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_3000A_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.EXT_5000A_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.EXT_5000A_2
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_2, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.EXT_5000A_4
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_4, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Is = RANGE_OUTPUTS.EXT_7000A_
                    max_val = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_7000A_, m_DummyData.TestSettings.Frequency, MODULE_ID.MANUAL_MEASURE, ishighpower)
                Case Else
            End Select
            ' The new maximum is also set as the output box's upper bound, so later typing is
            ' limited by the range at this frequency.
            txtOutputValue.PT_TxtMaxValue = max_val
            If m_DummyData.TestSettings.OutputValue > max_val Then
                m_DummyData.TestSettings.OutputValue = max_val
                ' The controls are refreshed only when a clamp actually changed the value.
                FillControlValues()
            End If
        End If

        ' When running, every validation of either box resends the test, even if the value did not
        ' change.
        If IsRunningLevel Then
            Dim mydummy = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            g_fMain.TCPProtocol.ResendTest(mydummy)
        End If
    End Sub

    ''' <summary>
    ''' Removes the grid's current row from m_DummyData.Measures after confirmation, then redraws
    ''' and saves. The grid row index is used directly as the Measures index.
    ''' </summary>
    Private Sub ctxMeasuresRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMeasuresRemove.Click
        Try
            ' Leaves quietly when the grid is empty, has no current row, or reports a negative
            ' index, so the shift below always starts from a valid position.
            If Me.griMeasures.Rows.Count <> 0 Then
                If IsNothing(Me.griMeasures.CurrentRow) Then
                    Exit Sub
                End If
                If Me.griMeasures.CurrentRow.Index < 0 Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            ' Cancel in the warning dialog aborts without touching the data.
            If MessageBox.Show(g_fMain.Translations.GetString("messageBox(9)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim rw As Integer = Me.griMeasures.CurrentRow.Index
            ' Shifts every later element down by one. For example, with 4 measures and row 1
            ' removed, 2 moves to 1 and 3 moves to 2, and the loop exits at i = 3 before reading
            ' past the end.
            For i As Integer = rw To m_DummyData.Measures.Length - 1
                If i >= Me.m_DummyData.Measures.Length - 1 Then
                    Exit For
                End If
                m_DummyData.Measures(i) = m_DummyData.Measures(i + 1)
            Next
            ' Shrinks the array by one element, keeping the shifted contents. With a single
            ' measure the upper bound becomes -1, which leaves an empty array.
            ReDim Preserve m_DummyData.Measures(m_DummyData.Measures.Length - 2)

            ' UpdateUI redraws from the modified data before Save persists it, so the screen and
            ' the stored data stay in step.
            Me.UpdateUI(m_DummyData)
            Me.Save()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for both measurement combos and both calculation combos. It stores the new
    ''' choices, rebuilds the calculation lists when a measurement changes, recomputes every row and
    ''' reloads the grid.
    ''' </summary>
    Private Sub cmbMeas1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCalc2.SelectedIndexChanged, cmbCalc1.SelectedIndexChanged, cmbMeas2.SelectedIndexChanged, cmbMeas1.SelectedIndexChanged
        Dim tmpidx As Integer

        ' Ignores selection events fired while the control is still loading or while the
        ' calculation combos are being refilled below.
        If Not m_IsLoaded Then
            Exit Sub
        End If

        SaveValues(m_DummyData)

        If sender Is cmbMeas1 Or sender Is cmbMeas2 Then
            ' m_IsLoaded is cleared while the calculation combos are refilled. Reloading changes
            ' their selection, which would otherwise re-enter this handler in the middle of the
            ' update.
            m_IsLoaded = False
            ' The available calculations depend on the current Meas1 and Meas2 pair, so both lists
            ' are reloaded and the previous Calc1 and Calc2 are reselected where possible.
            Combos.LoadComboManMeasCalc(cmbCalc1, m_DummyData.Meas1, m_DummyData.Meas2)
            Combos.SetComboManMeasCalc(cmbCalc1, m_DummyData.Meas1, m_DummyData.Meas2, m_DummyData.Calc1)
            Combos.LoadComboManMeasCalc(cmbCalc2, m_DummyData.Meas1, m_DummyData.Meas2)
            Combos.SetComboManMeasCalc(cmbCalc2, m_DummyData.Meas1, m_DummyData.Meas2, m_DummyData.Calc2)
            m_IsLoaded = True
            ' Saved again so m_DummyData picks up the calculation selections as they stand after
            ' the refill.
            SaveValues(m_DummyData)
        End If

        ' Each row's Calc1 and Calc2 are recomputed for the new selections before the grid is
        ' reloaded from Measures.
        For tmpidx = 0 To m_DummyData.Measures.Length - 1
            UpdateGridMeasures(tmpidx)
        Next

        LoadGridMeasures(m_DummyData.Measures)
    End Sub

    ''' <summary>
    ''' Recomputes the two calculated results of one measurement row from its Meas1 and Meas2 values
    ''' and stores them in the row's Calc1 and Calc2.
    ''' </summary>
    Private Sub UpdateGridMeasures(ByVal rownr As Integer)
        Dim res As structures.struct_complex

        ' Rows that have no matching grid row are skipped before Measures is read.
        If rownr >= Me.griMeasures.Rows.Count Then
            Exit Sub
        End If

        ' Whether the first calculation runs is decided from the combo's selected index mapped
        ' through the current measurement pair. ExecuteCalc itself receives the stored
        ' m_DummyData.Calc1.
        If Combos.GetOutputMeasureCalc(m_DummyData.Meas1, m_DummyData.Meas2, Me.cmbCalc1.SelectedIndex()) <> CommonEnums.MANMEASURE_CALC.OFF_ Then
            res = ExecuteCalc(rownr, m_DummyData.Calc1, m_DummyData.Measures(rownr).Meas1, m_DummyData.Measures(rownr).Meas2)
            ' Both trigger branches store the result the same way. With calc TRIGGER_ the stored
            ' value is never overwritten.
            Select Case m_DummyData.Measures(rownr).TestSettings.Trigger
                Case Is = CommonEnums.MANMEASURE_TRIGGER.OFF_
                    If m_DummyData.Calc1 <> CommonEnums.MANMEASURE_CALC.TRIGGER_ Then
                        m_DummyData.Measures(rownr).Calc1.value = res.value
                        m_DummyData.Measures(rownr).Calc1.phase = res.phase
                    End If
                Case Else
                    If m_DummyData.Calc1 <> CommonEnums.MANMEASURE_CALC.TRIGGER_ Then
                        m_DummyData.Measures(rownr).Calc1.value = res.value
                        m_DummyData.Measures(rownr).Calc1.phase = res.phase
                    End If
            End Select
        End If

        ' Same procedure for the second calculation: it runs only when cmbCalc2 does not map to
        ' OFF_, and a TRIGGER_ calculation leaves the stored Calc2 unchanged.
        If Combos.GetOutputMeasureCalc(m_DummyData.Meas1, m_DummyData.Meas2, Me.cmbCalc2.SelectedIndex()) <> CommonEnums.MANMEASURE_CALC.OFF_ Then
            res = ExecuteCalc(rownr, m_DummyData.Calc2, m_DummyData.Measures(rownr).Meas1, m_DummyData.Measures(rownr).Meas2)
            Select Case m_DummyData.Measures(rownr).TestSettings.Trigger
                Case Is = CommonEnums.MANMEASURE_TRIGGER.OFF_
                    If m_DummyData.Calc2 <> CommonEnums.MANMEASURE_CALC.TRIGGER_ Then
                        m_DummyData.Measures(rownr).Calc2.value = res.value
                        m_DummyData.Measures(rownr).Calc2.phase = res.phase
                    End If
                Case Else
                    If m_DummyData.Calc2 <> CommonEnums.MANMEASURE_CALC.TRIGGER_ Then
                        m_DummyData.Measures(rownr).Calc2.value = res.value
                        m_DummyData.Measures(rownr).Calc2.phase = res.phase
                    End If
            End Select
        End If

    End Sub
#End Region
End Class
