' Fills the controls from a no-load current test record held in m_DummyData, writes the user's
' edits back into it, and starts or stops that test on the connected device. UpdateUI copies
' record fields into the controls, and SaveValues reads them back in the other direction. The
' button handlers change m_DummyData or the test plan, then call UpdateUI or FillControlValues and
' Save. StartTest saves the controls first, then builds a database from CreateDummyTest plus the
' plan's other records and passes it to TCPProtocol. RefreshControlsByProtocol sets which buttons
' are usable from the remote-control flag and the device state and level.
Imports STSPrint
Imports STSPrint.CommonEnums
Imports STSPrint.structures
Imports STSPrint.MDDatabase
Partial Public Class ucPTNoLoadI
    Inherits System.Windows.Forms.UserControl

#Region "UI design"
    ' Update the values into GUI
    Private Sub UpdateUI(ByRef Item As struct_PT_NOLOADI)
        ' The flag stays False for the whole refill and is set back to True only at the end, so an
        ' exception partway through leaves it False.
        m_IsLoaded = False

        ' WINDING SIDE
        Combos.LoadComboWindingSide(cmbWindingSide, Item.ptConfiguration)
        ' The winding side shown comes from m_LastSelectedWindingSide, not from Item, and is
        ' copied into m_DummyData before LoadComboTaps, which reads m_DummyData.WindingSide.
        cmbWindingSide.SelectedIndex = m_LastSelectedWindingSide
        ' INIZIALIZZO L'ITEM CORRENTE PER EVENTUALI SALVATAGGI TAP-ACTUALTAP
        m_DummyData.WindingSide = m_LastSelectedWindingSide
        ' The group list is built from Item.WindingSide, which can differ from the side index just
        ' selected.
        LoadComboGroup(Item.WindingSide)

        ' TAP
        Combos.LoadComboTaps(cmbTaps, m_DummyData.WindingSide, m_MyData.PT_Header)

        ' The range test looks at Item.Tap, but the selection comes from the 1-based
        ' m_LastSelectedTap, so m_LastSelectedTap = 3 selects index 2.
        If Item.Tap >= 0 And Item.Tap < cmbTaps.Items.Count + 1 Then cmbTaps.SelectedIndex = m_LastSelectedTap - 1
        ' A T_ winding side has no tap choice, so both tap controls are hidden.
        lblTaps.Visible = Not Item.WindingSide = PT_WINDING_SIDE.T_
        cmbTaps.Visible = Not Item.WindingSide = PT_WINDING_SIDE.T_

        ' For the T_ side the tap is forced to 1 in both the last selection and m_DummyData, after
        ' the tap combo selection above was already made.
        If Item.WindingSide = PT_WINDING_SIDE.T_ Then
            m_LastSelectedTap = 1
            m_DummyData.Tap = m_LastSelectedTap
        End If

        ' LOAD configuration
        ' LOAD PT PHASES
        Combos.LoadComboTrasfoNumPhases(cmbPTPhases)
        ' Each combo is loaded with its items before a value is selected in it, because selecting
        ' needs the items to exist.
        Combos.SetComboTrasfoNumPhases(cmbPTPhases, Item.ptConfiguration.PTPhase)

        ' FREQ
        If Item.OutputRange = RANGE_OUTPUTS.TD_12KV_ Then
            ' The TD mode controls are shown only for the TD_12KV_ output range.
            lblTDMode.Visible = True
            cmbTDMode.Visible = True
        Else
            lblTDMode.Visible = False
            cmbTDMode.Visible = False
        End If

        ' NOMINAL V
        Utilities.SetTextBoxValue(txtNominalV, Item.NominalV, "V", True)
        ' SET REFERENCE
        chkSetReference.Checked = Item.SetReference
        ' REFERENCE V
        Utilities.SetTextBoxValue(txtReferenceV, Item.ReferenceV, "V", True)

        ' AC output		
        Combos.LoadComboPTNoLoadOutputAC(cmbOutputRange, m_DummyData)
        ' The output range is loaded and selected from m_DummyData rather than Item; every caller
        ' shown passes m_DummyData, so the two are the same there.
        Combos.SetComboPTNoLoadOutputAC(cmbOutputRange, m_DummyData)
        Combos.LoadComboPTNoLoadITDMode(cmbTDMode)
        Combos.SetComboPTNoLoadITDMode(cmbTDMode, Item.TDMode)

        ' TEST VOLT
        Utilities.SetTextBoxValue(txtTestVoltage, Item.TestVoltage, "V", True)
        ' TEST FREQ PT
        Utilities.SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)

        ' TS
        PnlTapChanger.Visible = Item.TapChanger.STCS
        ' The checkbox and the tap-changer panel both follow the same STCS flag.
        chkSTCS.Checked = Item.TapChanger.STCS
        ' autotap
        Combos.LoadComboTrasfoAutoTap(m_LastSelectedWindingSide, m_MyData.PT_Header(0), cmbSTCSAutoTap)
        Combos.SetComboTrasfoAutoTap(cmbSTCSAutoTap, Item.TapChanger.AutoTap)
        ' TSPULSE
        Utilities.SetTextBoxValue(txtSTCSPulse, Item.TapChanger.Pulse, "s", True)
        ' autophase
        Combos.LoadComboTrasfoAutoPhase(m_DummyData.ptConfiguration, cmbSTCSAutoPhase)
        Combos.SetComboTrasfoAutoPhase(cmbSTCSAutoPhase, Item.TapChanger.AutoPhase)
        SetSTCSOptionsVisibility(Item)

        ' While the device is in RUNTEST the three STCS tap lists keep their current items, and
        ' only the selections below are reapplied. Stored taps are 1-based: StartTap = 2 selects
        ' index 1, and 0 or a value past the item count leaves the selection unchanged.
        If g_fMain.TCPProtocol.Device.State <> ProtocolEnums.DeviceState.RUNTEST Then
            ' ACTUAL TAP
            Combos.LoadComboSTCSTaps(cmbSTCSActualTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
            ' STARTTAP
            Combos.LoadComboSTCSTaps(cmbSTCSStartTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
            ' STOPTAP
            Combos.LoadComboSTCSTaps(cmbSTCSStopTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
        End If

        ' ACTUAL TAP
        If Item.TapChanger.ActualTap > 0 And Item.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count Then cmbSTCSActualTap.SelectedIndex = Item.TapChanger.ActualTap - 1
        ' STARTTAP
        If Item.TapChanger.StartTap > 0 And Item.TapChanger.StartTap <= cmbSTCSStartTap.Items.Count Then cmbSTCSStartTap.SelectedIndex = Item.TapChanger.StartTap - 1
        ' STOPTAP
        If Item.TapChanger.StopTap > 0 And Item.TapChanger.StopTap <= cmbSTCSStopTap.Items.Count Then cmbSTCSStopTap.SelectedIndex = Item.TapChanger.StopTap - 1

        ' MEASURES
        LoadGridPTNoLoadIMeasures(Item.Measures, Item.ptConfiguration.VectorGroup.Primary)

        ' CHART
        RedrawChart(PlanTestIndex)

        ' COMMON CONTROLS
        SetUserControlLayout()

        ' Only from here on does the control count as loaded.
        m_IsLoaded = True

    End Sub
    ''' <summary>
    ''' Builds the chart series from the plan at PlanTestIndex. It keeps every stored no-load record
    ''' whose OrdinalKey is in the plan and whose winding side matches m_DummyData.
    ''' </summary>
    Private Sub RedrawChart(ByVal planTestIdx As Integer)
        Dim elem As struct_PT_NOLOADI
        Dim myplantest As struct_Testplan = m_MyData.PT_TestPlan(PlanTestIndex)

        Dim myarr As New List(Of struct_PT_NOLOADI)
        ' The outer loop runs over the plan's keys, so the records are added in plan-key order,
        ' not in storage order.
        For Each key As Integer In myplantest.OrdinalKey
            For Each elem In m_MyData.PT_NoLoadI
                If elem.OrdinalKey = key And elem.WindingSide = m_DummyData.WindingSide Then
                    myarr.Add(elem)
                End If
            Next
        Next

        MDPTNoLoadI.PrepareChartPTNoLoadI(chartPTNoLoadI)
        ' The chart receives the result of m_DummyData.Clone(), the last selected tap and the
        ' filtered records, after PrepareChartPTNoLoadI has set up the chart.
        MDPTNoLoadI.RedrawGraphPTNoLoadI(chartPTNoLoadI, CType(m_DummyData.Clone(), struct_PT_NOLOADI), m_LastSelectedTap, myarr.ToArray, False)

    End Sub
#End Region

#Region "Common procedures for buttons"
    ' Salva valore nel DB
    Private Sub SaveValues(ByRef Item As struct_PT_NOLOADI)
        ' WINDING SIDE
        Item.WindingSide = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)

        ' The vector group is stored only for three phases; any side other than
        ' primary or secondary is written to the tertiary group.
        Item.ptConfiguration.PTPhase = cmbPTPhases.SelectedIndex
        If Item.ptConfiguration.PTPhase <> PT_PHASES.ONE_ Then
            If Item.WindingSide = PT_WINDING_SIDE.HV_ Then
                Item.ptConfiguration.VectorGroup.Primary = cmbGroup.SelectedIndex
            ElseIf Item.WindingSide = PT_WINDING_SIDE.LV_ Then
                Item.ptConfiguration.VectorGroup.Secondary = cmbGroup.SelectedIndex
            Else
                Item.ptConfiguration.VectorGroup.Tertiary = cmbGroup.SelectedIndex
            End If
        End If

        ' NOMINAL V
        Item.NominalV = txtNominalV.PT_TxtValue
        ' SET REFERENCE
        Item.SetReference = chkSetReference.Checked
        ' REFERENCE V
        Item.ReferenceV = txtReferenceV.PT_TxtValue
        ' Combo indexes are turned into enum values through the Combos mappings, the reverse of
        ' the Set/Load calls in UpdateUI.
        Item.OutputRange = Combos.GetOutputPTNoLoadOutputAC(cmbOutputRange.SelectedIndex)
        Combos.LoadComboPTNoLoadITDMode(cmbTDMode)
        Item.TDMode = cmbTDMode.SelectedIndex

        ' TEST VOLT
        Item.TestVoltage = txtTestVoltage.PT_TxtValue
        ' TEST FREQ PT
        Item.TestFrequency = txtTestFrequency.PT_TxtValue

        ' TAP CHANGER
        Item.TapChanger.STCS = chkSTCS.Checked
        Item.TapChanger.AutoTap = Combos.GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)
        Item.TapChanger.Pulse = txtSTCSPulse.PT_TxtValue
        Item.TapChanger.AutoPhase = Combos.GetOutputTrasfoAutoPhase(cmbSTCSAutoPhase.SelectedIndex)
        Item.TapChanger.Phase = Combos.GetOutputPTPhases(cmbSTCSPhase.SelectedIndex)
        ' Tap numbers are stored 1-based as SelectedIndex + 1. With no selection (-1) this gives
        ' 0, which UpdateUI treats as nothing to select.
        Item.TapChanger.ActualTap = cmbSTCSActualTap.SelectedIndex + 1
        Item.TapChanger.StartTap = cmbSTCSStartTap.SelectedIndex + 1
        Item.TapChanger.StopTap = cmbSTCSStopTap.SelectedIndex + 1
        Item.TapChanger.Phase = Combos.GetOutputPTPhases(cmbSTCSPhase.SelectedIndex)

        ' These four test settings are copied into defaults.def_PTNOLOADI as well as into Item,
        ' each time values are saved.
        defaults.def_PTNOLOADI.TestVoltage = Item.TestVoltage
        defaults.def_PTNOLOADI.TestFrequency = Item.TestFrequency
        defaults.def_PTNOLOADI.OutputRange = Item.OutputRange
        defaults.def_PTNOLOADI.TDMode = Item.TDMode

        ' SyncSTCS runs only after every tap-changer field has been written into Item.
        SyncSTCS()
    End Sub

    ''' <summary>
    ''' Always refreshes m_DummyData from the controls, but stores it into m_MyData only when the
    ''' device level is not RUNNING.
    ''' </summary>
    Private Sub SaveControlValues()
        ' The name pushed here is removed at Out by position Count, which is the entry just added
        ' as long as nothing else was pushed in between.
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo Err

        SaveValues(m_DummyData)
        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If

Out:  gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
' GestError's result picks the recovery: 1 retries the failing line, 2 continues after it, and 0
' leaves through Out so the pushed name is still removed.
Err:  nGestError = GestError(False) : Select Case nGestError
            Case Is = 1 : Resume
            Case Is = 2 : Resume Next
            Case Is = 0 : GoTo Out
        End Select

    End Sub

    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddTap.Click
        Try

            ' Combo indexes are 0-based and tap numbers are 1-based, so index 0 is tap 1.
            Dim selectedTap As Integer = cmbTaps.SelectedIndex + 1
            Dim selectedWS As PT_WINDING_SIDE = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)

            ' Both the new selection and the last selected side and tap are passed, and
            ' m_LastSelectedTap is passed by name as well. Tap buttons are rechecked and the data
            ' saved only when the add reports success.
            If m_MyData.AddTestByKey(m_MyData.PT_TestPlan(PlanTestIndex), m_DummyData, m_Keys, selectedWS, m_LastSelectedWindingSide, selectedTap, m_LastSelectedTap, True) Then
                CheckTap()
                Save()
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub BtnRemoveTap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRemoveTap.Click
        Try

            Dim selectedTap As Integer = cmbTaps.SelectedIndex + 1
            Dim selectedWS As PT_WINDING_SIDE = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)

            ' After a removal the dummy record is reset and the controls are refilled, so Save
            ' writes the reset state.
            If m_MyData.RemoveTestByKey(m_MyData.PT_TestPlan(PlanTestIndex), m_Keys, selectedWS, m_LastSelectedWindingSide, selectedTap, m_LastSelectedTap) Then
                ResetDummyData()
                FillControlValues()
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Try
            ' Grid rows map by index onto m_DummyData.Measures, so nothing is done without a
            ' current row.
            If griMeasures.CurrentRow Is Nothing Then Exit Sub

            Dim frm As FrmEvaluation
            ' The row index must also fall inside the Measures array, because the grid can hold
            ' more rows than there are measures.
            If griMeasures.CurrentRow.Index >= 0 AndAlso griMeasures.CurrentRow.Index < m_DummyData.Measures.Length Then

                frm = New FrmEvaluation
                frm.Evaluation = m_DummyData.Measures(griMeasures.CurrentRow.Index).evaluation

                If frm.ShowDialog = DialogResult.OK Then
                    m_DummyData.Measures(griMeasures.CurrentRow.Index).evaluation = frm.Evaluation

                    UpdateUI(m_DummyData)

                    ' The edited evaluation is saved only for a record that already has an
                    ' OrdinalKey above 0; otherwise it stays only in m_DummyData.
                    If m_DummyData.OrdinalKey > 0 Then Save()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If griMeasures.CurrentRow Is Nothing Then Exit Sub

        ' The measure at the current row is reset only after the user confirms with OK. Its own
        ' phase is passed along, and the control is redrawn and saved afterwards.
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)"), g_fMain.Translations.GetString("messageBoxWarningCaption"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            If griMeasures.CurrentRow.Index >= 0 AndAlso griMeasures.CurrentRow.Index < m_DummyData.Measures.Length Then
                ResetNoLoadIMeasure(m_DummyData, griMeasures.CurrentRow.Index, m_DummyData.Measures(griMeasures.CurrentRow.Index).phase)
                UpdateUI(m_DummyData)
                Save()
            End If
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Reads the plan entry at PlanTestIndex again on each access.
    ''' </summary>
    Public ReadOnly Property PlanTest() As struct_Testplan
        Get
            Return m_MyData.PT_TestPlan(PlanTestIndex)
        End Get
    End Property

    ''' <summary>
    ''' True only while the device level is RUNNING, and in that case SaveControlValues skips
    ''' writing to m_MyData.
    ''' </summary>
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

    Private Sub btnKeepValues_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The keep-values request is sent only at RUNNING level; at any other level the click
            ' does nothing.
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Because this is Shadows, a call made through a ucPTNoLoadI reference refills the controls
    ''' first. A call made through a base-class reference runs only the base Refresh.
    ''' </summary>
    Public Shadows Sub Refresh()
        UpdateUI(m_DummyData)

        MyBase.Refresh()
    End Sub
    ''' <summary>
    ''' Without remote control both Start and Stop are disabled. With remote control, IDLE enables
    ''' Start only, and RUNTEST locks tap editing and hides Clear and Evaluate. NOT_CONNECTED only
    ''' rechecks the tap buttons, so Start and Stop keep their previous state.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()
            If g_fMain.RemoteControl = False Then
                UcFlash1.IsFlashOn = False
                BtnStart.Enabled = False
                BtnStop.Enabled = False
                CheckTap()
                CheckEvaluateButton()
            Else
                Select Case g_fMain.TCPProtocol.Device.State
                    Case ProtocolEnums.DeviceState.IDLE
                        UcFlash1.IsFlashOn = False
                        BtnStart.Enabled = True
                        BtnStop.Enabled = False
                        CheckTap()
                        CheckEvaluateButton()
                    Case ProtocolEnums.DeviceState.NOT_CONNECTED
                        CheckTap()
                    Case ProtocolEnums.DeviceState.RUNTEST
                        BtnAddTap.Enabled = False
                        BtnRemoveTap.Enabled = False
                        btnClear.Visible = False
                        btnEvaluate.Visible = False

                        CheckEvaluateButton()

                        Select Case g_fMain.TCPProtocol.Device.Level
                            Case ProtocolEnums.DeviceLevel.START
                                UcFlash1.IsFlashOn = False
                                BtnStart.Enabled = False
                                BtnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.RUNNING
                                UcFlash1.IsFlashOn = True
                                BtnStart.Enabled = False
                                ' At RUNNING level, Stop is enabled only once the device reports
                                ' that run-test has been pressed.
                                If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                    BtnStop.Enabled = True
                                Else
                                    BtnStop.Enabled = False
                                End If
                            Case ProtocolEnums.DeviceLevel.RUNTEST
                                UcFlash1.IsFlashOn = False
                                BtnStart.Enabled = False
                                BtnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TEST
                                UcFlash1.IsFlashOn = False
                                BtnStart.Enabled = False
                                BtnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TYPE
                                UcFlash1.IsFlashOn = False
                                BtnStart.Enabled = False
                                BtnStop.Enabled = False


                        End Select
                    ' STOPTEST leaves every control as it is.
                    Case ProtocolEnums.DeviceState.STOPTEST


                End Select
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StartTest()
        ' VEDO SE HO GI’ SALVATO IL VALORE.
        ' N.B. Task A010

        Try
            ' SALVO I DATI ATTUALMENTE NelLA CBHEADER
            SaveControlValues()

            ' The tap starts from the combo. With STCS on and an OLTC_ or DETC_ tap changer it is
            ' replaced by the tap changer's start tap, and an exception there restores the combo
            ' tap.
            m_DummyData.Tap = cmbTaps.SelectedIndex + 1


            m_DummyData.WindingSide = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)

            ' In caso di STSC prendi il tap di avvio. N.B. Test A049
            Try
                If m_DummyData.TapChanger.STCS Then
                    If m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.OLTC_ Or m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.DETC_ Then
                        m_DummyData.Tap = m_DummyData.TapChanger.StartTap
                    End If
                End If
            Catch ex As Exception
                m_DummyData.Tap = cmbTaps.SelectedIndex + 1
            End Try

            ' Ricavo il dataabse di testo
            Dim mydb As structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            ' FILTRO I VALORI IN BASE AI FASI SELEZIONATI
            Dim i As Integer
            ' Every plan record that differs from m_DummyData in tap or winding side is appended
            ' to the test database, one slot at a time. For example, with m_DummyData at tap 2
            ' HV_, a stored tap 2 HV_ record is skipped but a tap 2 LV_ record is appended.
            For i = 0 To m_MyData.PT_NoLoadI.GetUpperBound(0)
                If PlanTest.ContainsOrdinalKey(m_MyData.PT_NoLoadI(i).OrdinalKey) Then
                    If (Not m_DummyData.Tap = m_MyData.PT_NoLoadI(i).Tap) Or _
                    (Not m_DummyData.WindingSide = m_MyData.PT_NoLoadI(i).WindingSide) Then
                        ReDim Preserve mydb.PT_NoLoadI(mydb.PT_NoLoadI.GetUpperBound(0) + 1)
                        mydb.PT_NoLoadI.SetValue(m_MyData.PT_NoLoadI(i), mydb.PT_NoLoadI.Length - 1)
                    End If
                End If
            Next


            ' PARTE COMUNE CHE FA REALMENTE DA STARTTEST
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then

                ' The device is started only in IDLE state and needs a selected grid row, because
                ' that row index is sent as the measure index.
                If griMeasures.CurrentCell Is Nothing OrElse griMeasures.CurrentCell.RowIndex < 0 Then
                    MessageBox.Show(g_fMain.Translations.GetString("messageBox(6)"), g_fMain.Translations.GetString("messageBoxWarningCaption"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' Start is disabled right after the request, and results come back through
                ' DeviceValuesCallback.
                g_fMain.TCPProtocol.StartTestWithIndex(mydb, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback, CShort(griMeasures.CurrentCell.RowIndex), 0)
                BtnStart.Enabled = False
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' A stop request is sent only at RUNNING level; at any other level nothing is sent.
    ''' </summary>
    Private Sub StopTest()
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
        End If
    End Sub
End Class
