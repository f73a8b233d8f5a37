' Runs automatic winding-resistance tests for one test-plan entry and keeps one result record per
' winding side and tap. m_DummyData is the working record: SaveControlValues fills it from the
' controls, the tap, clear and evaluate buttons edit it, and it is written to the store m_MyData.
' StartTest builds a device database from it and starts the run. DeviceValuesCallback merges the
' device's records back into m_MyData and picks the record to show next. RefreshControlsByProtocol
' sets the buttons from the device state and level, and m_IsLoaded blocks the change handlers
' while results are being loaded.
Option Compare Text

Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPrint.MDDatabase
Imports Ext_Controls
Imports System.ComponentModel

Partial Public Class ucPTWindingAuto
    Inherits UserControl

#Region "Private method"


    ''' <summary>
    ''' Copies the control values into m_DummyData. The record is written to m_MyData only when the
    ''' device is not at RUNNING level, so a test in progress does not overwrite the stored record.
    ''' </summary>
    Private Sub SaveControlValues()
        ' Pushes this method's name onto gcNomProc for error reporting. Gest_Exit pops the last
        ' entry, so every path must end at Gest_Exit.
        gcNomProc.Add("ucPTWindingAuto:SaveControlValues")
        On Error GoTo Gest_Error

        SaveValues(m_DummyData)
        If Not (IsRunningLevel) Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If

        GoTo Gest_Exit
Gest_Error:
        ' GestError picks the recovery: 1 retries the failing line, 2 skips it, and 0 falls
        ' through to the exit.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0

        End Select
Gest_Exit:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "Control event"


    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddTap.Click
        Try
            ' The tap combo is zero-based and taps are one-based, so index 0 means tap 1.
            Dim Tap As Integer = cmbTap.SelectedIndex + 1
            Dim WindingSide As PT_WINDING_SIDE = GetOutputWindingSide(cmbWindingSide.SelectedIndex)

            ' wait for the information complete
            If (m_MyData.AddTestByKey(m_MyData.PT_TestPlan(PlanTestIndex), m_DummyData, m_Keys, WindingSide, m_LastSelectedWindingSide, Tap, m_LastSelectedTap, True)) Then
                ' After the add succeeds, CheckTap refreshes the tap-related controls and Save
                ' persists the new record.
                CheckTap()
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub BtnRemoveTap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemoveTap.Click
        Try
            Dim Tap As Integer = cmbTap.SelectedIndex + 1
            Dim WindingSide As PT_WINDING_SIDE = GetOutputWindingSide(cmbWindingSide.SelectedIndex)

            ' On success m_DummyData is reset and the controls are refilled, so the form stops
            ' showing the removed tap's values before saving.
            If (m_MyData.RemoveTestByKey(m_MyData.PT_TestPlan(PlanTestIndex), m_Keys, WindingSide, m_LastSelectedWindingSide, Tap, m_LastSelectedTap)) Then
                ResetDummyData()
                FillControlValues()
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub btnEvaluate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Try
            ' Reads the current grid row, which is also the index into m_DummyData.Measures, so
            ' grid rows and measures must stay in the same order.
            Dim Index As Integer = griMeasures.CurrentRow.Index
            Dim fEvaluation As New FrmEvaluation

            fEvaluation.Evaluation = m_DummyData.Measures(Index).Evaluate
            If fEvaluation.ShowDialog() = DialogResult.OK Then
                m_DummyData.Measures(Index).Evaluate = fEvaluation.Evaluation
                ' The edited evaluation is saved only when the record already has an ordinal key
                ' above zero. Otherwise it stays in m_DummyData only.
                If (m_DummyData.OrdinalKey > 0) Then
                    Save()
                End If

                ' Reloading the grid resets the scroll position, so the edited row is scrolled
                ' back into view and selected again if it still exists.
                LoadGridPTWindingMeasures(m_DummyData.Measures)
                If Index >= 0 AndAlso Index < griMeasures.RowCount Then
                    griMeasures.FirstDisplayedScrollingRowIndex = Index
                    griMeasures.CurrentCell = griMeasures(0, Index)
                End If

            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        Try
            ' Clearing a row keeps only its nominal resistance, test current and phase. Every
            ' other field of the measure returns to its default.
            Dim nSelectedRow As Integer = griMeasures.CurrentRow.Index
            Dim Itest As Object = m_DummyData.Measures(nSelectedRow).Itest
            Dim Phase As Object = m_DummyData.Measures(nSelectedRow).Phase
            Dim Rnom As Object = m_DummyData.Measures(nSelectedRow).Rnom

            m_DummyData.Measures(nSelectedRow) = New struct_PTWinding_Measures With {
            .Rnom = CDbl(Rnom),
            .Itest = CDbl(Itest),
            .Phase = CInt(Phase)
            }

            Dim bFound As Boolean = False
            ' If a stored record exists for the last selected side and tap, the cleared measure is
            ' also written into its Measures array at the same row.
            Dim struct_PT_WINDINGAUTO As STSPrint.structures.struct_PT_WINDINGAUTO = m_MyData.GetTestByKey(PlanTest, m_LastSelectedWindingSide, m_LastSelectedTap, bFound)
            If bFound Then
                struct_PT_WINDINGAUTO.Measures(nSelectedRow) = m_DummyData.Measures(nSelectedRow)
            End If
            LoadGridPTWindingMeasures(m_DummyData.Measures)

            If nSelectedRow >= 0 AndAlso nSelectedRow < griMeasures.RowCount Then
                griMeasures.FirstDisplayedScrollingRowIndex = nSelectedRow
                griMeasures.CurrentCell = griMeasures(0, nSelectedRow)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True only while the device reports RUNNING level. SaveControlValues and
            ' CheckEvaluateButton use this to avoid storing or evaluating during a measurement.
            Return g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING
        End Get
    End Property
    Public Shadows Sub Refresh()
        MyBase.Refresh()
    End Sub

    Public Sub RefreshControlsByProtocol()
        Try
            ' ASSIOME: STC 1 = K2.4, STC 2 = K2.4.VHT, STC 3=K1.X , STC 4=TIVERIFY
            ' only TIVERIFY STC remote controlled
            CheckLicense()
            ' Without remote control the start and stop buttons stay off and the body is enabled,
            ' so the form can be edited but not run.
            If Not (g_fMain.RemoteControl) Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False
                EnableBodyControl(True) ' K2.2 refresh for old licence test KEY
                CheckTap()
                CheckEvaluateButton()
                Return
            End If

            Select Case g_fMain.TCPProtocol.Device.State
                Case DeviceState.IDLE
                    UcFlash1.IsFlashOn = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    btnKeepValues.Enabled = False
                    EnableBodyControl(True)
                    CheckTap()
                    CheckEvaluateButton()
                ' When the device is not connected, only the tap controls are refreshed and the
                ' buttons keep their current state.
                Case DeviceState.NOT_CONNECTED
                    CheckTap()
                ' During a run the tap list and stored results cannot change, so adding and
                ' removing taps is blocked and clear and evaluate are hidden, whatever the level.
                Case DeviceState.RUNTEST
                    btnAddTap.Enabled = False
                    btnRemoveTap.Enabled = False
                    btnClear.Visible = False
                    btnEvaluate.Visible = False
                    ' run test have higher precedence
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case DeviceLevel.START
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False
                        Case DeviceLevel.RUNNING
                            UcFlash1.IsFlashOn = True
                            btnStart.Enabled = False
                            ' Stop is offered only once the device reports that the run-test
                            ' command was pressed.
                            If (g_fMain.TCPProtocol.Device.IsRunTestPressed) Then
                                btnStop.Enabled = True
                            Else
                                btnStop.Enabled = False
                            End If
                            ' In manual mode (chkAuto unchecked) the test current field is
                            ' reopened during RUNNING so the operator can adjust it.
                            If chkAuto.Checked = False Then
                                txtTestI.Enabled = True
                            End If


                        Case DeviceLevel.RUNTEST
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False
                        Case DeviceLevel.TEST
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False
                        Case DeviceLevel.TYPE
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            btnKeepValues.Enabled = False
                            ' TYPE level also locks the body controls, unlike the other running
                            ' levels.
                            EnableBodyControl(False)
                    End Select
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub StartTest()
        Try
            ' A grid row must be selected because its index is passed to the device as the measure
            ' to start from.
            If griMeasures.CurrentCell Is Nothing Then
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(14)", ""), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' save the last value
            SaveControlValues()
            Dim found As Boolean = False
            ' With STCS set, the run starts from the stored record for StartTap, not from the
            ' combo's tap. If no stored record is found, m_DummyData is kept.
            If (m_DummyData.TapChanger.STCS) Then

                ' get what into MyData, because i take control value (AutoModification), not actual (DummyData)
                Dim ptWindingAuto As struct_PT_WINDINGAUTO = m_MyData.GetTestByKey(PlanTest, m_LastSelectedWindingSide, m_DummyData.TapChanger.StartTap, found)

                ' set the new current tap
                Dim ptWindingAutoNew As struct_PT_WINDINGAUTO = ptWindingAuto.Clone

                If found Then
                    m_DummyData = ptWindingAutoNew
                End If

            Else
                ' Without STCS the run uses the tap and winding side currently selected in the
                ' combos.
                m_DummyData.Tap = cmbTap.SelectedIndex + 1
                m_DummyData.WindingSide = GetOutputWindingSide(cmbWindingSide.SelectedIndex)
            End If

            Try
                ' Only OLTC_ and DETC_ start from StartTap; any exception falls back to the
                ' tap selected in the combo.
                If (m_DummyData.TapChanger.STCS) AndAlso _
                (m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.OLTC_ Or m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.DETC_) Then     ' just for pt and ct
                    m_DummyData.Tap = m_DummyData.TapChanger.StartTap
                End If
            Catch ex As Exception
                m_DummyData.Tap = cmbTap.SelectedIndex + 1
            End Try


            ' starting from the last created dummy test
            Dim databaseDummy As structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            ' slim databse with only this tap
            For i As Integer = 0 To m_MyData.PT_WindingAuto.GetUpperBound(0)

                ' Adds every stored plan record whose tap or winding side differs from the current
                ' one. The current record comes only from CreateDummyTest, so it is not
                ' duplicated.
                If PlanTest.ContainsOrdinalKey(m_MyData.PT_WindingAuto(i).OrdinalKey) _
                   AndAlso ((m_DummyData.Tap <> m_MyData.PT_WindingAuto(i).Tap) _
                   Or (m_DummyData.WindingSide <> m_MyData.PT_WindingAuto(i).WindingSide)) Then
                    ' Grows the array by one and puts the record in the new last slot.
                    ReDim Preserve databaseDummy.PT_WindingAuto(databaseDummy.PT_WindingAuto.GetUpperBound(0) + 1)
                    databaseDummy.PT_WindingAuto.SetValue(m_MyData.PT_WindingAuto(i), databaseDummy.PT_WindingAuto.Length - 1)
                End If

            Next

            ' The test is sent only when the device is IDLE. The buttons and body are then locked
            ' until a refresh or callback re-enables them.
            If g_fMain.TCPProtocol.Device.State = DeviceState.IDLE Then
                ' The -1 and the selected row index are passed to StartTestWithIndex. Results come
                ' back through DeviceValuesCallback.
                g_fMain.TCPProtocol.StartTestWithIndex(databaseDummy, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback, griMeasures.CurrentCell.RowIndex, -1)
                DisableAllButton()
                EnableBodyControl(False)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub StopTest()
        ' Stopping is sent only at RUNNING level, which is also the only level at which btnStop is
        ' enabled.
        If g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub

    Private Sub DeviceValuesCallback(ByVal Database As structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        Dim Measure_idx As Integer = 0
        Dim imeas As Integer
        ' m_IsLoaded stays False until the end, so the change handlers ignore the control updates
        ' made by FillControlValues below.
        m_IsLoaded = False


        If Not m_DummyData.AutomaticTest Then
            ' In a non-automatic test the device decides whether the Keep Values button is usable.
            btnKeepValues.Enabled = KeepValueEnable
        End If

        ' update dummy array
        Measure_idx = 0

        For i As Integer = 0 To Database.PT_WindingAuto.GetUpperBound(0)
            imeas = 0

            Dim bFound As Boolean = False
            For j As Integer = 0 To m_MyData.PT_WindingAuto.GetUpperBound(0)
                ' A device record matches a stored plan record with the same winding side and tap.
                ' For example, side A tap 3 updates the stored side A tap 3 record.
                If PlanTest.ContainsOrdinalKey(m_MyData.PT_WindingAuto(j).OrdinalKey) AndAlso _
                Database.PT_WindingAuto(i).WindingSide = m_MyData.PT_WindingAuto(j).WindingSide AndAlso Database.PT_WindingAuto(i).Tap = m_MyData.PT_WindingAuto(j).Tap Then
                    ' The stored ordinal key is copied into the device record before it is cloned,
                    ' so the stored record keeps its key when it is replaced.
                    Database.PT_WindingAuto(i).OrdinalKey = m_MyData.PT_WindingAuto(j).OrdinalKey
                    m_MyData.PT_WindingAuto(j) = Database.PT_WindingAuto(i).Clone
                    bFound = True
                    Exit For
                End If
            Next

            ' Results with no stored match are appended, then overwritten by the device record;
            ' they take the plan's last OrdinalKey and keep the side and tap of the device record.
            If Not bFound Then
                m_MyData.AddTestByKey(m_MyData.PT_TestPlan(PlanTestIndex), Database.PT_WindingAuto(i), m_Keys, Database.PT_WindingAuto(i).WindingSide, m_LastSelectedWindingSide, Database.PT_WindingAuto(i).Tap, m_LastSelectedTap, False)

                m_MyData.PT_WindingAuto(UBound(m_MyData.PT_WindingAuto)) = Database.PT_WindingAuto(i).Clone

                ' degenerate coding
                m_MyData.PT_WindingAuto(UBound(m_MyData.PT_WindingAuto)).OrdinalKey = m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey(UBound(m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey))  ' add a dammy item
                m_MyData.PT_WindingAuto(UBound(m_MyData.PT_WindingAuto)).WindingSide = Database.PT_WindingAuto(i).WindingSide
                m_MyData.PT_WindingAuto(UBound(m_MyData.PT_WindingAuto)).Tap = Database.PT_WindingAuto(i).Tap  ' add a dammy item
            End If
        Next

        ' Rebuilds m_Keys after the merge, because records may have been added above.
        m_MyData.FillKeysArray(PlanTest, m_Keys, m_LastSelectedWindingSide, m_LastSelectedTap)

        ' find the first measure non tested
        For i As Integer = 0 To m_MyData.PT_WindingAuto.GetUpperBound(0)

            ' The first test in m_MyData order with a NON_TESTED measure becomes current, and its
            ' first NON_TESTED row is selected. This path returns early, after making the same
            ' HighLight save as below.
            With m_MyData.PT_WindingAuto(i)
                If .Measures IsNot Nothing Then
                    For j As Integer = .Measures.GetLowerBound(0) To .Measures.GetUpperBound(0)
                        ' Looks for a measure still marked EXECUTING_; the first one found in
                        ' store order becomes the record shown on the form.
                        If .Measures(j).Evaluate.execution = structures.EXECUTION_.EXECUTING_ Then
                            m_LastSelectedTap = .Tap
                            m_LastSelectedWindingSide = .WindingSide
                            m_DummyData = m_MyData.PT_WindingAuto(i).Clone

                            FillControlValues()

                            ' scroll also the measuares as well
                            Dim rowIndex As Object
                            ' Finds the first EXECUTING_ row in the copied record so the grid can
                            ' scroll to it. The bounds check below guards against a grid with
                            ' fewer rows.
                            For rowIndex = 0 To m_DummyData.Measures.Length - 1
                                If m_DummyData.Measures(rowIndex).Evaluate.execution = structures.EXECUTION_.EXECUTING_ Then
                                    Exit For
                                End If
                            Next

                            If rowIndex >= 0 AndAlso rowIndex < griMeasures.RowCount Then
                                griMeasures.FirstDisplayedScrollingRowIndex = rowIndex
                                griMeasures.CurrentCell = griMeasures(0, rowIndex)
                            End If

                            ' The store is persisted through Owner only when the device response
                            ' is HighLight.
                            If (responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight) Then
                                Owner.Save(m_MyData)
                            End If

                            m_IsLoaded = True
                            Return
                        End If
                    Next
                End If
            End With

            ' no measure to test, let's keep the same values
        Next

        ' reloading the last with the one in database
        Dim found As Boolean = False

        ' start with the meas dummy
        m_DummyData = CType(m_MyData.GetTestByKey(PlanTest, m_LastSelectedWindingSide, m_LastSelectedTap, found), struct_PT_WINDINGAUTO).Clone

        If found Then
            FillControlValues()
        End If

        If (responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight) Then
            Owner.Save(m_MyData)
        End If

        m_IsLoaded = True
    End Sub

    ''' <summary>
    ''' Disables the run and tap buttons while a device command is pending;
    ''' RefreshControlsByProtocol turns them back on later.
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

    ''' <summary>
    ''' Enables or disables all test-setup inputs together, then lets CheckEvaluateButton set the
    ''' evaluate and clear buttons to match.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            tbcMeasures.Enabled = enable
            chkAuto.Enabled = enable
            cmbTap.Enabled = enable

            PnlTapChanger.Enabled = enable
            chkSTCS.Enabled = enable

            cmbTestRange.Enabled = enable
            txtTestI.Enabled = enable

            gbMeasureVoltage.Enabled = enable
            gboCompensation.Enabled = enable
            cmbPTPhases.Enabled = enable
            cmbPTOnePhase.Enabled = enable
            txtNomResistance.Enabled = enable
            txtTestMinRes.Enabled = enable
            txtTestMaxRes.Enabled = enable

            CheckEvaluateButton()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        ' For instrument models 5 and 6 the run is refused with a message and StartTest is not
        ' called.
        If g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        StartTest()
    End Sub
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        StopTest()
    End Sub
    ''' <summary>
    ''' Returns True as soon as any measure in m_DummyData is EXECUTED_. If Measures cannot be read,
    ''' the error is reported and False is returned.
    ''' </summary>
    Private Function IsPresentMeasureWithResult() As Boolean
        Try
            For nMeasure As Integer = 0 To m_DummyData.Measures.GetUpperBound(0)

                If m_DummyData.Measures(nMeasure).Evaluate.execution = structures.EXECUTION_.EXECUTED_ Then
                    Return True
                End If
            Next
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

        Return False
    End Function

#Region "evaluate"

    ''' <summary>
    ''' Shows Evaluate and Clear only when the device is not at RUNNING level and the selected row's
    ''' measure is EXECUTED_. If an exception occurs, the visibility is left unchanged.
    ''' </summary>
    Private Sub CheckEvaluateButton()
        Try
            If Not IsRunningLevel Then
                If griMeasures.Rows.Count > 0 Then
                    If Not (griMeasures.CurrentCell Is Nothing) Then
                        If griMeasures.CurrentCell.RowIndex >= 0 Then
                            If m_DummyData.Measures(griMeasures.CurrentCell.RowIndex).Evaluate.execution = structures.EXECUTION_.EXECUTED_ Then
                                btnEvaluate.Visible = True
                                btnClear.Visible = True
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            btnEvaluate.Visible = False
            btnClear.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub griMeasures_SelectionChanged(sender As Object, e As EventArgs) Handles griMeasures.SelectionChanged
        CheckEvaluateButton()
    End Sub

#End Region

    Private Sub btnKeepValues_Click(sender As Object, e As EventArgs) Handles btnKeepValues.Click
        Try
            ' Keep Values is sent only at RUNNING level. The buttons then stay disabled until the
            ' next refresh or callback.
            If g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the test current is validated or the range changes. The previous current and range
    ''' are saved first so they can be restored.
    ''' </summary>
    Private Sub txtTestI_Validated(sender As Object, e As EventArgs) Handles txtTestI.Validating, cmbTestRange.SelectedIndexChanged
        'check the tests done
        If Not m_IsLoaded Then Exit Sub

        Dim testI As Double = m_DummyData.TestI
        Dim testrange As RANGE_OUTPUTS = m_DummyData.TestRange

        SaveControlValues()

        Dim maxLimt As Double = 0
        ' Range index 1 caps the current at 6 A and any other range at 400 A. For example, 10 A
        ' typed on range 1 becomes 6 A.
        If cmbTestRange.SelectedIndex = 1 Then
            maxLimt = 6
        Else
            maxLimt = 400
        End If

        txtTestI.PT_TxtMaxValue = maxLimt

        If m_DummyData.TestI > maxLimt Then
            m_DummyData.TestI = maxLimt
            SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
        End If

        ' If SyncTap(True) fails, the previous current and range are put back into m_DummyData
        ' before the UI is updated.
        If Not SyncTap(True) Then
            m_DummyData.TestI = testI
            m_DummyData.TestRange = testrange
        End If

        UpdateUI(m_DummyData)

    End Sub

    Private Sub chkTempCompensation_CheckedChanged(sender As Object, e As EventArgs) Handles chkTempCompensation.CheckedChanged
        If Not m_IsLoaded Then Exit Sub
        RecalculateResults()
    End Sub

    ''' <summary>
    ''' Saves first so that the compensation inputs from the controls are in m_DummyData. ONE_
    ''' recalculates two resistances, THREE_ six, and any other configuration none.
    ''' </summary>
    Private Sub RecalculateResults()

        If Not m_IsLoaded Then Exit Sub
        SaveControlValues()

        Select Case m_DummyData.ptConfiguration.PTPhase

            Case PT_PHASES.ONE_
                CalcResults(m_DummyData, PT_PHASE_.PHASE_A)
                CalcResults(m_DummyData, PT_PHASE_.PHASE_B)
            Case PT_PHASES.THREE_
                CalcResults(m_DummyData, PT_PHASE_.PHASE_A)
                CalcResults(m_DummyData, PT_PHASE_.PHASE_B)
                CalcResults(m_DummyData, PT_PHASE_.PHASE_C)
                CalcResults(m_DummyData, PT_PHASE_.PHASE_AB)
                CalcResults(m_DummyData, PT_PHASE_.PHASE_BC)
                CalcResults(m_DummyData, PT_PHASE_.PHASE_CA)

        End Select
        FillControlValues()

    End Sub
    ''' <summary>
    ''' struct is passed ByRef and pidx indexes Measures by phase. Without compensation, Rmeas 1.02
    ''' and Rnom 1.00 give Rcomp 1.02 and ErrorR 0.02.
    ''' </summary>
    Private Sub CalcResults(ByRef struct As struct_PT_WINDINGAUTO, ByVal pidx As Integer)
        With struct.Measures(pidx)

            If struct.TempCompensation Then
                ' With compensation on, the measured resistance is corrected using the material,
                ' the ambient and reference temperatures and the temperature type.
                .Rcomp = General.CorrectResultsWithTemperature(.Rmeas, struct.Material, struct.TempAmbientTemp, struct.TempReferenceTemp, struct.TempType)
            Else
                .Rcomp = .Rmeas
            End If

            .ErrorR = .Rcomp - .Rnom
        End With
    End Sub

    ''' <summary>
    ''' Changing the material recalculates the compensated resistances, but only after the form has
    ''' finished loading.
    ''' </summary>
    Private Sub cmbMaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMaterial.SelectedIndexChanged
        If Not m_IsLoaded Then Exit Sub
        RecalculateResults()
    End Sub

    ''' <summary>
    ''' A new ambient temperature triggers the same recalculation once the form is loaded.
    ''' </summary>
    Private Sub txtTempAmbientTemp_Validated(sender As Object, e As EventArgs) Handles txtTempAmbientTemp.Validated
        If Not m_IsLoaded Then Exit Sub
        RecalculateResults()
    End Sub
#End Region

End Class
