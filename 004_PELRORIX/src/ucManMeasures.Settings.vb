' Fills and lays out the settings side of the manual-measure control: output, trigger and
' start-trigger panels, binary input combos, and the results grid built from an array of measures.
' Every value is read from m_DummyData and m_MyData, and every combo event handler writes back
' into m_DummyData. The shared m_IsLoaded flag is cleared whenever combos are being loaded or
' selected from code, so their SelectedIndexChanged handlers return at once instead of
' re-entering. Each routine except UpdateTableHeaders and the two trigger handlers pushes its name
' onto Utilities.gcNomProc and removes the item at position Count on exit, with GestError choosing
' retry, resume next or exit on error.
Option Compare Text

Imports Ext_Controls
Imports STSPrint
Imports DPFormLibraryNS

Partial Public Class ucManMeasures
    Inherits System.Windows.Forms.UserControl

#Region "Private Methods"

    Private Sub FillControlValues()
        ' Adds this routine's name to the shared call-name trail; the Remove at ExitPoint takes
        ' the item at position Count off again, so every path out must pass through ExitPoint.
        Utilities.gcNomProc.Add("ucManMeasures:FillControlValues")
        On Error GoTo ErrorHandler

        ' UpdateUI runs before CheckTap, so CheckTap sees the controls already refreshed from
        ' m_DummyData.
        UpdateUI(m_DummyData)
        CheckTap()

        GoTo ExitPoint
ErrorHandler:
        ' GestError decides how to continue: 1 retries the failing line, 2 skips it, 0 leaves
        ' through ExitPoint so the call-name trail is still popped.
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Shows the threshold, max-time, switch-off and binary controls for the end trigger chosen in
    ''' cmbTrigger. Index 0 hides them all, 1 and 14 show only the time box plus the binary combos,
    ''' and 2 to 13 show threshold and time. chkTriggerOff is hidden in every case here, and an
    ''' index outside 0 to 14, such as -1 with nothing selected, leaves visibility unchanged.
    ''' </summary>
    Private Sub SetTriggerLayout()
        Utilities.gcNomProc.Add("ucManMeasures:SetTriggerLayout")
        On Error GoTo ErrorHandler

        Select Case cmbTrigger.SelectedIndex
            Case 0
                lblTriggerThreshold.Visible = False
                txtTriggerThreshold.Visible = False
                lblMaxtime.Visible = False
                txtTriggerTime.Visible = False
                chkTriggerOff.Visible = False
                Me.SetBinaryVisibility(False)
            Case 1
                lblTriggerThreshold.Visible = False
                txtTriggerThreshold.Visible = False
                lblMaxtime.Visible = True
                txtTriggerTime.Visible = True
                chkTriggerOff.Visible = False
                Me.SetBinaryVisibility(True)
            Case 2 To 13
                ' Only indexes 2 to 5 set new threshold limits: 2 and 3 allow 5 to 295, 4 and 5
                ' allow 1 to 9. Indexes 6 to 13 keep whatever limits were set last.
                If (cmbTrigger.SelectedIndex = 2 Or cmbTrigger.SelectedIndex = 3) Then
                    txtTriggerThreshold.PT_TxtMinValue = 5.0
                    txtTriggerThreshold.PT_TxtMaxValue = 295.0
                ElseIf (cmbTrigger.SelectedIndex = 4 Or cmbTrigger.SelectedIndex = 5) Then
                    txtTriggerThreshold.PT_TxtMinValue = 1.0
                    txtTriggerThreshold.PT_TxtMaxValue = 9.0
                End If
                lblTriggerThreshold.Visible = True
                txtTriggerThreshold.Visible = True
                lblMaxtime.Visible = True
                txtTriggerTime.Visible = True
                chkTriggerOff.Visible = False
                Me.SetBinaryVisibility(False)
            Case 14
                lblTriggerThreshold.Visible = False
                txtTriggerThreshold.Visible = False
                lblMaxtime.Visible = True
                txtTriggerTime.Visible = True
                chkTriggerOff.Visible = False
                Me.SetBinaryVisibility(True)
        End Select

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Same layout rules as SetTriggerLayout, applied to the start-trigger controls and driven by
    ''' cmbStartTrigger, with SetStartBinaryVisibility in place of SetBinaryVisibility.
    ''' </summary>
    Private Sub SetStartTriggerLayout()
        Utilities.gcNomProc.Add("ucManMeasures:SetStartTriggerLayout")
        On Error GoTo ErrorHandler

        Select Case cmbStartTrigger.SelectedIndex
            Case 0
                lblStartTriggerThreshold.Visible = False
                txtStartTriggerThreshold.Visible = False
                lblStartMaxTime.Visible = False
                txtStartTriggerTime.Visible = False
                chkStartTriggerOff.Visible = False
                Me.SetStartBinaryVisibility(False)
            Case 1
                lblStartTriggerThreshold.Visible = False
                txtStartTriggerThreshold.Visible = False
                lblStartMaxTime.Visible = True
                txtStartTriggerTime.Visible = True
                chkStartTriggerOff.Visible = False
                Me.SetStartBinaryVisibility(True)
            Case 2 To 13
                ' Threshold limits change only for start-trigger indexes 2 to 5; the other
                ' threshold indexes inherit the previous range.
                If (cmbStartTrigger.SelectedIndex = 2 Or cmbStartTrigger.SelectedIndex = 3) Then
                    txtStartTriggerThreshold.PT_TxtMinValue = 5.0
                    txtStartTriggerThreshold.PT_TxtMaxValue = 295.0
                ElseIf (cmbStartTrigger.SelectedIndex = 4 Or cmbStartTrigger.SelectedIndex = 5) Then
                    txtStartTriggerThreshold.PT_TxtMinValue = 1.0
                    txtStartTriggerThreshold.PT_TxtMaxValue = 9.0
                End If
                lblStartTriggerThreshold.Visible = True
                txtStartTriggerThreshold.Visible = True
                lblStartMaxTime.Visible = True
                txtStartTriggerTime.Visible = True
                chkStartTriggerOff.Visible = False
                Me.SetStartBinaryVisibility(False)
            Case 14
                lblStartTriggerThreshold.Visible = False
                txtStartTriggerThreshold.Visible = False
                lblStartMaxTime.Visible = True
                txtStartTriggerTime.Visible = True
                chkStartTriggerOff.Visible = False
                Me.SetStartBinaryVisibility(True)
        End Select

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Copies m_DummyData.TestSettings into the output, trigger and start-trigger controls. For
    ''' each combo it loads the items, selects the stored value, and only then applies the layout,
    ''' because the layout routines read SelectedIndex.
    ''' </summary>
    Private Sub SetTestSettingsValues()
        Utilities.gcNomProc.Add("ucManMeasures:SetTestSettingsValues")
        On Error GoTo ErrorHandler

        Dim result As Boolean
        Dim bAC, bisACOutput As Boolean
        Dim OutUnit As String
        Dim iMaxOutVal As Double
        With m_DummyData.TestSettings

            ' Saves the loaded state and clears it, so selection changes made below do not
            ' re-enter the combo handlers. It is restored after the With block and again at
            ' ExitPoint, because an error that exits skips the restore.
            result = m_IsLoaded
            m_IsLoaded = False

            'load outputs combo and set values
            Combos.SetComboOutputsHIGHIAC(cmbOutput, m_ModuleID, .Output, m_MyData)

            'Output Values
            Utilities.SetTextBoxValue(txtFrequency, .Frequency, "Hz", True)
            ' IIf returns True exactly when the hardware model is 5; the load handler sets that
            ' model, so after load this is True.
            bisACOutput = IIf(m_MyData.HwInfo.HW_Model = 5, True, False)

            iMaxOutVal = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, structures.MODULE_ID.MANUAL_MEASURE, bisACOutput)

            ' The maximum is set on the text box before its value is written, so the box checks
            ' the new value against the limit for this output and frequency.
            txtOutputValue.PT_TxtMaxValue = iMaxOutVal

            ' Output 0 hides the output value box and its label; any other output shows them.
            If .Output = 0 Then
                txtOutputValue.Visible = False
                lblOutputValue.Visible = False
            Else
                txtOutputValue.Visible = True
                lblOutputValue.Visible = True
            End If

            OutUnit = MD_STSPRO.GetRangeOutputUOM(.Output)

            ' While running at level, the text box keeps its live value and is not overwritten
            ' from the stored settings.
            If Not IsRunningLevel Then
                Utilities.SetTextBoxValue(txtOutputValue, .OutputValue, OutUnit, False)
            End If

            ' Frequency and the V1 AC sync check box only appear when the selected output range is
            ' AC.
            bAC = MD_STSPRO.GetRangeOutputIsAC(.Output)
            lblFrequency.Visible = bAC
            txtFrequency.Visible = bAC
            chkSyncV1AC.Checked = .SyncV1AC
            chkSyncV1AC.Visible = bAC


            'trigger
            Combos.LoadComboManMeasTrigger(cmbTrigger, m_ModuleID)
            Combos.SetComboManMeasTrigger(m_ModuleID, cmbTrigger, .Trigger)
            Me.SetTriggerLayout()
            ' The threshold value is written after SetTriggerLayout, so the min and max for the
            ' chosen trigger are already set on the box.
            Utilities.SetTextBoxValue(txtTriggerThreshold, .TriggerThreshold, "V", False)
            Utilities.SetTextBoxValue(txtTriggerTime, .TriggerTime, "s", False)
            chkTriggerOff.Checked = .SwitchOff

            'binary status
            Combos.LoadComboManMeasBinStatus(cmbBinStatus)
            Combos.SetComboManMeasBinStatus(cmbBinStatus, .BinaryStatus)

            'binary type
            Combos.LoadComboManMeasBinType(cmbBinType)
            Combos.SetComboManMeasBinType(cmbBinType, .BinaryType)

            'StartTrigger
            Combos.LoadComboManMeasTrigger(cmbStartTrigger, m_ModuleID)
            Combos.SetComboManMeasTrigger(m_ModuleID, cmbStartTrigger, .TriggerStart)
            Me.SetStartTriggerLayout()
            Utilities.SetTextBoxValue(txtStartTriggerThreshold, .TriggerThresholdStart, "V", False)
            Utilities.SetTextBoxValue(txtStartTriggerTime, .TriggerTimeStart, "s", False)
            chkStartTriggerOff.Checked = .SwitchOff

            'binary status
            Combos.LoadComboManMeasBinStatus(cmbStartBinStatus)
            Combos.SetComboManMeasBinStatus(cmbStartBinStatus, .BinaryStatusStart)

            'binary type
            Combos.LoadComboManMeasBinType(cmbStartBinType)
            Combos.SetComboManMeasBinType(cmbStartBinType, .BinaryTypeStart)

        End With

        m_IsLoaded = result

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        If result Then m_IsLoaded = True
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Rebuilds the results grid from the given measures: a fresh ten-column table whose column
    ''' names the grid's columns are expected to match, one row per array element, with values
    ''' formatted to the ManualMeasureDigits setting. A Nothing array gives an empty table, but
    ''' headers and column settings are still applied.
    ''' </summary>
    Private Sub LoadGridMeasures(ByVal Measures() As STSPrint.structures.struct_measures)
        Utilities.gcNomProc.Add("ucManMeasures:LoadGridMeasures")
        On Error GoTo ErrorHandler

        Dim RowNum, j As Integer
        Dim dr As DataRow = Nothing
        Dim td As New DataTable("MAN_MEASURES")
        Dim dc As DataColumnCollection
        Dim UM1(1), UM2(1), UMC1(1), UMC2(1) As String
        Dim Calc1, Calc2 As STSPrint.structures.struct_complex

        td.Rows.Clear()

        dc = td.Columns
        dc.Clear()

        dc.Add("colNumber", Type.GetType("System.Int32"))                 'colNumber
        dc.Add("colMeasValue1", Type.GetType("System.String"))            'colMeasValue1
        dc.Add("colMeasPhase1", Type.GetType("System.String"))            'colMeasPhase1
        dc.Add("colMeasValue2", Type.GetType("System.String"))            'colMeasValue2
        dc.Add("colMeasPhase2", Type.GetType("System.String"))            'colMeasPhase2
        dc.Add("colMeasPhaseDiff", Type.GetType("System.String"))         'colMeasPhaseDiff
        dc.Add("colCalcValue1", Type.GetType("System.String"))            'colCalcValue1
        dc.Add("colCalcPhase1", Type.GetType("System.String"))            'colCalcPhase1
        dc.Add("colCalcValue2", Type.GetType("System.String"))            'colCalcValue2
        dc.Add("colCalcPhase2", Type.GetType("System.String"))            'colCalcPhase2

        dc = Nothing

        ' Units are looked up once per call: index 0 holds the value unit and index 1 the phase
        ' unit. An empty phase unit means the measure has no phase, and its phase cells then show
        ' "-".
        UM1(0) = Combos.GetUMFromMeasureTypeValue(m_DummyData.Meas1)
        UM1(1) = Combos.GetUMFromMeasureTypePhase(m_DummyData.Meas1)
        UM2(0) = Combos.GetUMFromMeasureTypeValue(m_DummyData.Meas2)
        UM2(1) = Combos.GetUMFromMeasureTypePhase(m_DummyData.Meas2)
        UMC1(0) = Combos.GetUMFromCalcTypeValue(m_DummyData.Calc1)
        UMC1(1) = Combos.GetUMFromCalcTypePhase(m_DummyData.Calc1)
        UMC2(0) = Combos.GetUMFromCalcTypeValue(m_DummyData.Calc2)
        UMC2(1) = Combos.GetUMFromCalcTypePhase(m_DummyData.Calc2)

        If Not Measures Is Nothing Then
            For RowNum = Measures.GetLowerBound(0) To Measures.GetUpperBound(0)
                With Measures(RowNum)
                    dr = td.NewRow
                    dr("colNumber") = .Number

                    dr("colMeasValue1") = Utilities.FormatValue(.Meas1.value, " ", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                    If UM1(1) <> "" Then
                        dr("colMeasPhase1") = Utilities.FormatValue(.Meas1.phase, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                    Else
                        dr("colMeasPhase1") = "-"
                    End If
                    dr("colMeasValue2") = Utilities.FormatValue(.Meas2.value, " ", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                    If UM2(1) <> "" Then
                        dr("colMeasPhase2") = Utilities.FormatValue(.Meas2.phase, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                    Else
                        dr("colMeasPhase2") = "-"
                    End If
                    ' The phase difference needs both measures to carry a phase. For example,
                    ' phases 10 and 350 give -340, which CastTo360 maps before formatting.
                    If UM1(1) <> "" And UM2(1) <> "" Then
                        dr("colMeasPhaseDiff") = Utilities.FormatValue(Utilities.CastTo360(.Meas1.phase - .Meas2.phase), "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                    Else
                        dr("colMeasPhaseDiff") = "-"
                    End If

                    ' GetManMeasureCalc fills Calc1 and returns whether the calculation applies.
                    ' If it does not, both calculation cells stay empty.
                    If (GetManMeasureCalc(m_DummyData.Calc1, .TestSettings.TriggerResult, .Meas1, .Meas2, Calc1)) Then
                        ' Calculation type 1 has no value part, only a phase, and a negative phase
                        ' is shown as the word Timeout instead of a number.
                        If m_DummyData.Calc1 = 1 Then
                            dr("colCalcValue1") = String.Empty
                            If Calc1.phase < 0.0 Then
                                dr("colCalcPhase1") = "Timeout"
                            Else
                                dr("colCalcPhase1") = Utilities.FormatValue(Calc1.phase, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            End If
                        Else
                            dr("colCalcValue1") = Utilities.FormatValue(Calc1.value, " ", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            dr("colCalcPhase1") = Utilities.FormatValue(Calc1.phase, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                        End If

                    Else
                        dr("colCalcValue1") = ""
                        dr("colCalcPhase1") = ""
                    End If

                    If (GetManMeasureCalc(m_DummyData.Calc2, .TestSettings.TriggerResult, .Meas1, .Meas2, Calc2)) Then
                        If m_DummyData.Calc2 = 1 Then
                            dr("colCalcValue2") = String.Empty
                            If Calc2.phase < 0.0 Then
                                dr("colCalcPhase2") = "Timeout"
                            Else
                                dr("colCalcPhase2") = Utilities.FormatValue(Calc2.phase, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            End If
                        Else
                            dr("colCalcValue2") = Utilities.FormatValue(Calc2.value, " ", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            dr("colCalcPhase2") = Utilities.FormatValue(Calc2.phase, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                        End If
                    Else
                        dr("colCalcValue2") = ""
                        dr("colCalcPhase2") = ""
                    End If

                    ' When not running at level, a row whose index equals the array length is
                    ' shown with zero measurements and dashes in all calculation cells.
                    If Not IsRunningLevel Then
                        If RowNum = Measures.Length Then
                            dr("colMeasValue1") = Utilities.FormatValue(0.0, " ", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            dr("colMeasPhase1") = Utilities.FormatValue(0.0, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            dr("colMeasValue2") = Utilities.FormatValue(0.0, " ", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            dr("colMeasPhase2") = Utilities.FormatValue(0.0, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)
                            dr("colMeasPhaseDiff") = Utilities.FormatValue(0.0, "", Convert.ToInt32(My.Settings.ManualMeasureDigits), True)

                            dr("colCalcValue1") = "-"
                            dr("colCalcPhase1") = "-"
                            dr("colCalcValue2") = "-"
                            dr("colCalcPhase2") = "-"

                        End If
                    End If

                    td.Rows.Add(dr)

                End With

            Next
        End If

        ' Headers are set by column position before the phase-difference header, which uses
        ' Meas1's phase unit only when both measures have phases.
        UpdateTableHeaders()

        With griMeasures
            If UM1(1) <> "" And UM2(1) <> "" Then
                .Columns("colMeasPhaseDiff").HeaderText = UM1(1)
            Else
                .Columns("colMeasPhaseDiff").HeaderText = ""
            End If

            ' Every grid column is locked against resizing and sorting. Without this, clicking a
            ' header could reorder rows so they no longer line up with the array indexes that the
            ' RowEnter handler checks.
            For j = 0 To .Columns.Count - 1
                .Columns(j).Resizable = DataGridViewTriState.[False]
                .Columns(j).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Binding the new table replaces any rows shown before.
            .DataSource = td
        End With

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Sets headers by fixed positions: 1 to 4 for the two measures, 6 to 9 for the two
    ''' calculations. Column 0, the number, and column 5, the phase difference, are not touched
    ''' here, so the grid's column order must match the table built in LoadGridMeasures.
    ''' </summary>
    Private Sub UpdateTableHeaders()
        With griMeasures
            .Columns(1).HeaderText = Combos.GetUMFromMeasureTypeValue(m_DummyData.Meas1)
            .Columns(2).HeaderText = Combos.GetUMFromMeasureTypePhase(m_DummyData.Meas1)
            .Columns(3).HeaderText = Combos.GetUMFromMeasureTypeValue(m_DummyData.Meas2)
            .Columns(4).HeaderText = Combos.GetUMFromMeasureTypePhase(m_DummyData.Meas2)
            .Columns(6).HeaderText = Combos.GetUMFromCalcTypeValue(m_DummyData.Calc1)
            .Columns(7).HeaderText = Combos.GetUMFromCalcTypePhase(m_DummyData.Calc1)
            .Columns(8).HeaderText = Combos.GetUMFromCalcTypeValue(m_DummyData.Calc2)
            .Columns(9).HeaderText = Combos.GetUMFromCalcTypePhase(m_DummyData.Calc2)
        End With
    End Sub

    ''' <summary>
    ''' The four action buttons share one rule: they are visible with a valid base license, or in
    ''' the PT manual-measure module with a valid PT tan delta license. Without either, all four are
    ''' hidden.
    ''' </summary>
    Private Sub CheckLicense()
        Utilities.gcNomProc.Add("ucManMeasures:CheckLicense")
        On Error GoTo ErrorHandler

        btnStart.Visible = g_fMain.isBaseLicenseValid Or (m_ModuleID = structures.MODULE_ID.PT_MANUAL_MEASURE And g_fMain.isPTTanDeltaLicenseValid)
        btnStop.Visible = g_fMain.isBaseLicenseValid Or (m_ModuleID = structures.MODULE_ID.PT_MANUAL_MEASURE And g_fMain.isPTTanDeltaLicenseValid)
        btnKeepValues.Visible = g_fMain.isBaseLicenseValid Or (m_ModuleID = structures.MODULE_ID.PT_MANUAL_MEASURE And g_fMain.isPTTanDeltaLicenseValid)
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid Or (m_ModuleID = structures.MODULE_ID.PT_MANUAL_MEASURE And g_fMain.isPTTanDeltaLicenseValid)

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

#End Region

#Region "Events"

    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.gcNomProc.Add("ucManMeasures:EventLoad_UserControl")
        On Error GoTo ErrorHandler
        ' Forces hardware model 5 on every load, which makes the AC-output flag used for the
        ' maximum output come out True.
        m_MyData.HwInfo.HW_Model = 5

        ' The flag stays False through the layout and message setup, so combo events raised while
        ' controls are filled are ignored; it becomes True only after everything is set.
        m_IsLoaded = False

        ' Button visibility is settled before translation and layout run.
        CheckLicense()

        'translate user control controls
        g_fMain.Translations.TranslateControls(Name, Me)

        Me.SetUserControlLayout()

        Me.ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    Private Sub EventSelectedIndexChanged_cmbOutput(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutput.SelectedIndexChanged
        Utilities.gcNomProc.Add("ucManMeasures:EventSelectedIndexChanged_cmbOutput")
        On Error GoTo ErrorHandler

        ' Ignores selections made by code while the control is loading or refilling.
        If Not m_IsLoaded Then
            GoTo ExitPoint
        End If

        ' The combo index is mapped to an output id; the index alone is not the output number.
        m_DummyData.TestSettings.Output = Combos.GetOutputHIGHIAC(DirectCast(sender, ComboBox).SelectedIndex, structures.MODULE_ID.MANUAL_MEASURE, m_MyData)

        Dim i As Integer
        ' With exactly one selected row, the first selected row found is deselected, so the grid
        ' no longer marks a row once the output changes.
        If griMeasures.RowCount > 0 Then
            If griMeasures.SelectedRows.Count = 1 Then
                For i = 0 To griMeasures.RowCount - 1
                    If griMeasures.Rows(i).Selected Then
                        griMeasures.Rows(i).Selected = False
                        Exit For
                    End If
                Next
            End If
        End If

        Dim bisACOutput As Boolean
        Dim iMaxOutVal As Double
        bisACOutput = IIf(m_MyData.HwInfo.HW_Model = 5, True, False)

        iMaxOutVal = ranges.GetMaxOutput(m_DummyData.TestSettings.Output, m_DummyData.TestSettings.Frequency, structures.MODULE_ID.MANUAL_MEASURE, bisACOutput)

        txtOutputValue.PT_TxtMaxValue = iMaxOutVal

        ' The current value is clamped to the new maximum in both the settings and the text box.
        ' For example, a value of 300 with a new maximum of 250 becomes 250.
        If txtOutputValue.PT_TxtValue > iMaxOutVal Then
            m_DummyData.TestSettings.OutputValue = iMaxOutVal
            txtOutputValue.PT_TxtValue = iMaxOutVal
        End If

        ' SetTestSettingsValues reloads the output combo from inside this handler; it clears
        ' m_IsLoaded first, so this handler is not re-entered.
        Me.SetBUXSelectorVisibility()
        Me.SetTestSettingsValues()

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Serves all four measurement and calculation combos, and sender picks which field is updated.
    ''' The calculation mapping uses the current Meas1 and Meas2, so a calculation index means
    ''' different things depending on the measures already chosen.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbMeas1(ByVal sender As Object, ByVal e As System.EventArgs)
        Utilities.gcNomProc.Add("ucManMeasures:EventSelectedIndexChanged_cmbMeas1")
        On Error GoTo ErrorHandler

        If Not m_IsLoaded Then
            GoTo ExitPoint
        End If

        If sender Is cmbMeas1 Then
            m_DummyData.Meas1 = Combos.GetOutputMeasureManMeasure(cmbMeas1.SelectedIndex)
        ElseIf sender Is cmbMeas2 Then
            m_DummyData.Meas2 = Combos.GetOutputMeasureManMeasure(cmbMeas2.SelectedIndex)
        ElseIf sender Is cmbCalc1 Then
            m_DummyData.Calc1 = Combos.GetOutputMeasureCalc(m_DummyData.Meas1, m_DummyData.Meas2, cmbCalc1.SelectedIndex)
        ElseIf sender Is cmbCalc2 Then
            m_DummyData.Calc2 = Combos.GetOutputMeasureCalc(m_DummyData.Meas1, m_DummyData.Meas2, cmbCalc2.SelectedIndex)
        End If

        ' The layout is redone after any of these choices, since units and visible fields depend
        ' on the measures and calculations.
        SetUserControlLayout()

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    Private Sub EventSelectedIndexChanged_cmbTrigger(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTrigger.SelectedIndexChanged
        ' While loading, SetTestSettingsValues applies the trigger layout itself after selecting
        ' the stored value, so the handler does nothing then.
        If Not m_IsLoaded Then Exit Sub

        SetTriggerLayout()
    End Sub

    Private Sub EventSelectedIndexChanged_cmbStartTrigger(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStartTrigger.SelectedIndexChanged
        ' As with the end trigger, the layout is applied directly by SetTestSettingsValues during
        ' loading, so this handler returns at once then.
        If Not m_IsLoaded Then Exit Sub

        SetStartTriggerLayout()
    End Sub

    Private Sub EventRowEnter_griMeasures(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Utilities.gcNomProc.Add("ucManMeasures:EventRowEnter_griMeasures")
        On Error GoTo ErrorHandler

        If Not m_IsLoaded Then
            GoTo ExitPoint
        End If

        ' Nothing to show without a measures array.
        If m_DummyData.Measures Is Nothing Then
            GoTo ExitPoint
        End If

        Dim CurrentRow As Integer = e.RowIndex

        ' Row indexes outside the measures array's bounds are ignored; an example is an extra grid
        ' row with no matching measure.
        If CurrentRow < m_DummyData.Measures.GetLowerBound(0) Then
            GoTo ExitPoint
        End If

        If CurrentRow > m_DummyData.Measures.GetUpperBound(0) Then
            GoTo ExitPoint
        End If

        ' Refreshes the settings panel from m_DummyData.TestSettings; the entered row only decides
        ' whether the refresh happens.
        Me.SetTestSettingsValues()

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume ExitPoint
        End Select
ExitPoint:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

#End Region

End Class
