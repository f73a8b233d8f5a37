' Edits and runs a CT excitation test for one tap, working on a copy (m_DummyData) of the stored
' test taken from m_MyData. UpdateUI pushes that copy into the controls, SaveValues reads the
' controls back into it, and SaveControlValues and Save store it through the owner form, so Init
' must set Owner before any save. A run goes through g_fMain.TCPProtocol: StartTest sends a test
' built from the copy, and DeviceValuesCallback replaces the copy with the returned data and
' refreshes the display. RefreshControlsByProtocol and EnableProtocolControls set which controls
' are usable from the remote-control flag, the device state and level, and whether the test is
' already executed.
Option Compare Text

Imports STSPrint
Imports STSPrint.CommonEnums
Imports STSPrint.MDDatabase
Imports STSPRO.ProtocolEnums
Imports STSPrint.structures
Imports STSPRO.MDGlobal
Imports STSPrint.MDConvert
Imports CustomChart.CustomChart

Partial Public Class ucCTExcitation
    Inherits System.Windows.Forms.UserControl

#Region "General"

#Region "Instance Methods"

#Region "Public Interface"
    ''' <summary>
    ''' The FrmResult that Save and SaveOnlyCurrentChange pass the whole data set to; Init sets it
    ''' from its parent argument.
    ''' </summary>
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property

    ''' <summary>
    ''' With a non-negative argument, finds the excitation entries whose ordinal key belongs to the
    ''' current test plan and takes their tap. If several match, the last one in array order wins;
    ''' if none match, m_LastSelectedTap keeps its previous value. The controls are refilled in
    ''' either case, while a negative argument changes nothing.
    ''' </summary>
    Public Sub SetTest(ByVal OK As Integer)
        If OK >= 0 Then
            Dim i As Integer = 0
            For i = m_MyData.CT_Excitation.GetLowerBound(0) To m_MyData.CT_Excitation.GetUpperBound(0)
                If m_MyData.CT_TestPlan(m_TestPlanIndex).ContainsOrdinalKey(m_MyData.CT_Excitation(i).OrdinalKey) Then
                    m_LastSelectedTap = m_MyData.CT_Excitation(i).Tap
                End If
            Next
            FillControlValues()
        End If
    End Sub

    ''' <summary>
    ''' The parent must be a FrmResult or Nothing, otherwise the cast throws. Run mode is cleared
    ''' and the working copy is rebuilt for the last selected tap.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Me.Owner = CType(FormParent, FrmResult)
        m_RunMode = False
        ResetDummyData()
    End Sub

    ''' <summary>
    ''' Loads a clone of the stored test for this plan test and tap. When none exists, it starts
    ''' from a clone of the defaults, takes the standard from the first header, and copies the
    ''' nominal knee values only for a 1-based tap within range: tap 2 reads Taps(1), while tap 0 or
    ''' a tap above the header's count keeps the default tap and knee values. Curves and knee
    ''' results always start empty for a new test.
    ''' </summary>
    Private Sub ResetDummyData()
        Dim bTestExists As Boolean
        m_DummyData = CType(m_MyData.GetTestMultiTap(PlanTest, m_LastSelectedTap, bTestExists), structures.struct_CT_EXCITATION).Clone
        If Not bTestExists Then
            m_DummyData = defaults.def_CTEXC.Clone()
            m_DummyData.NomMethod = m_MyData.CT_Header(0).Standard
            If (m_LastSelectedTap > 0) AndAlso (m_LastSelectedTap <= m_MyData.CT_Header(0).Taps.Length) Then
                m_DummyData.NomVKnee = m_MyData.CT_Header(0).Taps(m_LastSelectedTap - 1).VoltageKnee
                m_DummyData.NomIKnee = m_MyData.CT_Header(0).Taps(m_LastSelectedTap - 1).CurrentKnee
                m_DummyData.Tap = m_LastSelectedTap
            End If

            m_DummyData.XValues = New List(Of Double())
            m_DummyData.YValues = New List(Of Double())
            m_DummyData.ResKnee = New List(Of structures.struct_CT_RESKNEE)

            'VOLTAGES MAXIMUM TEST VALUES
            If m_DummyData.TestVmax = 0 And m_DummyData.TestImax = 0 Then
                m_DummyData.TestVmax = 200
                m_DummyData.TestImax = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Afterwards the add and remove buttons are always in opposite states: add only for a tap that
    ''' has no test yet, remove only for one that has.
    ''' </summary>
    Public Sub CheckTap()
        If Not CheckTapNrIsDefined(m_LastSelectedTap) Then
            BtnAddTap.Enabled = True
            BtnRemoveTap.Enabled = False
        Else
            BtnAddTap.Enabled = False
            BtnRemoveTap.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the controls into the working copy and stores it before the owner saves, so the saved
    ''' data matches the screen. Owner must be set, or this throws.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Me.Owner.Save(m_MyData)
    End Sub
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Me.Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub
#End Region

#Region "UI Commands "
    ''' <summary>
    ''' Inserts the measured current into the first X series and the measured voltage into the first
    ''' Y series. Each series is sorted on its own in ascending order; for example, X {0.1, 0.3}
    ''' plus 0.2 becomes {0.1, 0.2, 0.3}. Nothing happens while either list has no series.
    ''' </summary>
    Private Sub btnAddPoin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPoint.Click
        If m_DummyData.YValues.Count > 0 AndAlso m_DummyData.XValues.Count > 0 Then
            Dim lstValues As List(Of Double)
            Dim dCurrent As Double = Convert.ToDouble(txtMeasCurrent.PT_TxtValue)
            Dim dVoltage As Double = Convert.ToDouble(txtMeasVoltage.PT_TxtValue)
            lstValues = New List(Of Double)(m_DummyData.XValues(0))
            lstValues.Add(dCurrent)
            lstValues.Sort()
            m_DummyData.XValues(0) = lstValues.ToArray()
            lstValues = New List(Of Double)(m_DummyData.YValues(0))
            lstValues.Add(dVoltage)
            lstValues.Sort()
            m_DummyData.YValues(0) = lstValues.ToArray()
            FillControlValues()
        End If
    End Sub

    ''' <summary>
    ''' Both text boxes share this handler, but only leaving the frequency box saves the values and
    ''' checks the voltage.
    ''' </summary>
    Private Sub rtxtTestValues_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTestVoltage.Validated, txtTestFrequency.Validated
        If sender Is txtTestFrequency Then
            SaveControlValues()
            CheckVoltage()
        End If
    End Sub

    ''' <summary>
    ''' Copies the item into every control, both charts and the grids. m_IsLoaded stays False while
    ''' the tap combo is reloaded, and the selection is taken from m_LastSelectedTap only when
    ''' Item.Tap lies between 1 and the item count; with 3 taps, Tap 1 to 3 is accepted.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As structures.struct_CT_EXCITATION)
        'TEST STATE
        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)
        chkAuto.Checked = Item.AutomaticTest
        m_IsLoaded = False
        LoadComboTaps(cmbTaps, m_MyData.CT_Header)
        If ((Item.Tap > 0) And (Item.Tap < (cmbTaps.Items.Count + 1))) Then
            cmbTaps.SelectedIndex = m_LastSelectedTap - 1
        End If
        m_IsLoaded = True
        'NOMINAL
        LoadComboNomMethod(cmbNomMethod)
        ' NomMethod is used directly as a list index, so the enum order must match the order
        ' LoadComboNomMethod fills.
        cmbNomMethod.SelectedIndex = Item.NomMethod

        SetTextBoxValue(txtNomVKnee, Item.NomVKnee, "V", True)
        SetTextBoxValue(txtNomIKnee, Item.NomIKnee, "A", True)

        'TEST CONDITIONS
        If Not IsRunningLevel Then
            txtTestVoltage.PT_TxtMaxValue = Item.TestVmax
            SetTextBoxValue(txtTestVoltage, Item.TestVoltage, "V", True)
        Else
            If chkAuto.Checked Then
                txtTestVoltage.PT_TxtMaxValue = Item.TestVmax
                SetTextBoxValue(txtTestVoltage, Item.TestVoltage, "V", True)
            End If
        End If
        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)
        SetTextBoxValue(txtTestVmax, Item.TestVmax, "V", True)
        SetTextBoxValue(txtTestImax, Item.TestImax, "A", True)

        SetTextBoxValue(txtMeasVoltage, Item.MeasVoltage, "V", True)
        SetTextBoxValue(txtMeasCurrent, Item.MeasCurrent, "A", True)
        chkDrawAll.Checked = Item.DrawAll

        'EVALUATION MEASURES
        If (Item.ResKnee IsNot Nothing) AndAlso (Item.ResKnee.Count > 0) AndAlso (Item.Evaluation.execution = EXECUTION_.EXECUTED_) Then
            Dim lTmpResKnee As structures.struct_CT_RESKNEE = Item.ResKnee.Item(0)
            If lTmpResKnee.KneeValid = True Then
                SetTextBoxValue(txtResIKnee, Item.ResKnee.Item(0).ResIKnee, "A", True)
                SetTextBoxValue(txtResVKnee, Item.ResKnee.Item(0).ResVKnee, "V", True)
                SetTextBoxValue(txtResIAtVKnee, Item.ResKnee.Item(0).ResIAtVKnee, "A", True)
            Else
                txtResIKnee.PT_TxtValue = 0
                txtResVKnee.PT_TxtValue = 0
                txtResIAtVKnee.PT_TxtValue = 0
            End If
        Else
            txtResIKnee.PT_TxtValue = 0
            txtResVKnee.PT_TxtValue = 0
            txtResIAtVKnee.PT_TxtValue = 0
        End If

        chkResErr100.Checked = Item.ResErr100

        ' Drawing all taps is possible only when m_TapsIdxs holds more than one element (upper
        ' bound above 0).
        If m_TapsIdxs Is Nothing Then
            chkDrawAll.Enabled = False
        Else
            chkDrawAll.Enabled = (m_TapsIdxs.GetUpperBound(0) > 0)
        End If

        PrepareChartCTExc(chartModeGraph, Item, Double.MinValue, Double.MinValue)
        RedrawGraphCTExc(chartModeGraph, Item, GetLocalExcitation, False)
        PrepareChartCTExc(chartModeTable, Item, Double.MinValue, Double.MinValue)
        RedrawGraphTableCTExc(chartModeTable, Item)

        'TRANSLATE GRAPH 1
        Dim gridChart1 As struct_chart = chartModeGraph.ChartSettings
        gridChart1.GraphTitle.Text = g_fMain.Translations.GetString("Messages(" & 189 & ")", "")
        gridChart1.ChartArea.XAxis.Title.Text = g_fMain.Translations.GetString("Messages(" & 187 & ")", "")
        gridChart1.ChartArea.Yaxis.Title.Text = g_fMain.Translations.GetString("Messages(" & 188 & ")", "")
        chartModeGraph.ChartSettings = gridChart1

        'GRID MODE GRAPH
        LoadGridModeGraph(Item)

        'TRANSLATE GRAPH 2
        Dim gridChart As struct_chart = chartModeTable.ChartSettings
        gridChart.GraphTitle.Text = g_fMain.Translations.GetString("Messages(" & 189 & ")", "")
        gridChart.ChartArea.XAxis.Title.Text = g_fMain.Translations.GetString("Messages(" & 187 & ")", "")
        gridChart.ChartArea.Yaxis.Title.Text = g_fMain.Translations.GetString("Messages(" & 188 & ")", "")
        chartModeTable.ChartSettings = gridChart

        'LOAD GRID TABLE
        LoadGridModeTable(m_DummyData)
        'Show or hide 
        SetGraphModeLayout()
    End Sub

    ''' <summary>
    ''' Does the reverse of UpdateUI: reads the controls into the item.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_CT_EXCITATION)
        Dim i As Integer
        Dim dtbTest As DataTable
        Dim drowTest As DataRow

        With Item.Evaluation
            .execution = GetLblExecuted(lblExecuted)
            .evaluated = GetLblEvaluated(lblEvaluated)
        End With
        Item.AutomaticTest = chkAuto.Checked
        'NOMINAL
        Item.NomMethod = CType(cmbNomMethod.SelectedIndex, CommonEnums.CT_EXT_STANDARD)
        Item.NomVKnee = txtNomVKnee.PT_TxtValue
        Item.NomIKnee = txtNomIKnee.PT_TxtValue
        'TEST CONDITIONS
        Item.TestVoltage = txtTestVoltage.PT_TxtValue
        Item.TestFrequency = txtTestFrequency.PT_TxtValue
        Item.TestVmax = txtTestVmax.PT_TxtValue
        Item.TestImax = txtTestImax.PT_TxtValue

        Item.MeasVoltage = txtMeasVoltage.PT_TxtValue
        Item.MeasCurrent = txtMeasCurrent.PT_TxtValue
        Item.DrawAll = chkDrawAll.Checked

        ' GraphMode changes only when one of these two tabs is selected; otherwise the item keeps
        ' its previous mode.
        If Me.tbcTestMode.SelectedTab Is tbpTableMode Then
            Item.GraphMode = CommonEnums.CTEXC_CURVE_MODE.CURVE_TABLE_
        ElseIf Me.tbcTestMode.SelectedTab Is tbcGraphMode Then
            Item.GraphMode = CommonEnums.CTEXC_CURVE_MODE.CURVE_CHART_
        End If

        ' The knee values come from the boxes, but KneeValid is taken from the existing first
        ' entry, or is False when the list is empty or new. Only index 0 is replaced or added, so
        ' any later entries stay unchanged.
        Dim sTest As New structures.struct_CT_RESKNEE

        sTest.ResIKnee = txtResIKnee.PT_TxtValue
        sTest.ResVKnee = txtResVKnee.PT_TxtValue
        sTest.ResIAtVKnee = txtResIAtVKnee.PT_TxtValue

        If Item.ResKnee Is Nothing Then
            Item.ResKnee = New List(Of structures.struct_CT_RESKNEE)
        Else
            If (Item.ResKnee.Count > 0) Then
                sTest.KneeValid = Item.ResKnee.Item(0).KneeValid
            Else
                sTest.KneeValid = False
            End If
        End If
        If Item.ResKnee.Count > 0 Then
            Item.ResKnee(0) = sTest.Clone
        Else
            Item.ResKnee.Add(sTest)
        End If
        Item.ResErr100 = chkResErr100.Checked

        'GRID TABLE MODE
        Try
            If griModeTable.DataSource IsNot Nothing Then
                dtbTest = griModeTable.DataSource
                For i = 0 To dtbTest.Rows.Count - 1
                    drowTest = dtbTest.Rows(i)
                    Item.TestPoints(i).Voltage = drowTest("colMTVNom")
                    Item.TestPoints(i).INom = drowTest("colMTINom")
                Next
            End If
        Catch ex As Exception
        End Try
        'MANAGE UPDATE ITEMS
        Try
            Dim j As Integer
            For j = m_MyData.CT_Excitation.GetLowerBound(0) To m_MyData.CT_Excitation.GetUpperBound(0)
                With m_MyData.CT_Excitation(j)
                    If .Evaluation.execution <> EXECUTION_.EXECUTED_ Then
                        .TestVoltage = Item.TestVoltage
                        .TestFrequency = Item.TestFrequency
                    End If
                End With
            Next
            defaults.def_CTEXC.TestVoltage = Item.TestVoltage
            defaults.def_CTEXC.TestFrequency = Item.TestFrequency
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the working copy into m_MyData only while the device is not running; during a run the
    ''' edits stay in the copy. GestError decides how to recover: 1 retries the failing line, 2
    ''' skips it, and 0 leaves after popping the entry pushed onto gcNomProc.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo HandlerError
        SaveValues(m_DummyData)
        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If
HandlerEnd:
        gcNomProc.Remove(gcNomProc.Count)
        Return
HandlerError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo HandlerEnd
        End Select
    End Sub

    ''' <summary>
    ''' The combo index is 0-based, so one is added to get the tap number. The limit fallback
    ''' matches ResetDummyData so that a new tap never has both limits at zero.
    ''' </summary>
    Private Sub BtnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddTap.Click
        Dim iTap As Integer = cmbTaps.SelectedIndex + 1
        If (m_DummyData.TestVmax = 0 And m_DummyData.TestImax = 0) Then
            m_DummyData.TestVmax = 200
            m_DummyData.TestImax = 1
        End If
        Dim HasNew As Boolean = m_MyData.AddTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData, m_TapsIdxs, iTap, m_LastSelectedTap)
        If HasNew Then
            CheckTap()
            Save()
        End If
        CheckTap()
        Save()
    End Sub
    ''' <summary>
    ''' After a removal, the working copy is rebuilt for the value m_LastSelectedTap holds after the
    ''' call, then redisplayed and saved.
    ''' </summary>
    Private Sub BtnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveTap.Click
        Try
            Dim iTap As Integer = cmbTaps.SelectedIndex + 1
            Dim HasRemove As Boolean = m_MyData.RemoveTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_TapsIdxs, iTap, m_LastSelectedTap)
            If HasRemove Then
                ResetDummyData()
                FillControlValues()
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' During a run, Enter in the voltage box saves the controls and resends a test built from the
    ''' working copy. The copy is used because SaveControlValues does not write to m_MyData while
    ''' the device is running.
    ''' </summary>
    Private Sub txtTestI_EventKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestVoltage.EventKeyDown
        Try
            If (e.KeyCode = Keys.Enter AndAlso IsRunningLevel) Then
                SaveControlValues()
                CheckVoltage()
                Dim TestDB As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
                g_fMain.TCPProtocol.ResendTest(TestDB)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Looked up again on every access, so it always follows the current PlanTestIndex.
    ''' </summary>
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            Return m_MyData.CT_TestPlan(PlanTestIndex)
        End Get
    End Property
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return (g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING)
        End Get
    End Property
    ''' <summary>
    ''' The keep-values request is sent only at running level and is ignored otherwise.
    ''' </summary>
    Private Sub btnKeepValues_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKeepValues.Click
        Try
            If (g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING) Then
                g_fMain.TCPProtocol.KeepValues()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shadows rather than overrides: only calls made through this control's own type refresh the
    ''' controls from the working copy, while calls through a base Control reference reach only the
    ''' base Refresh.
    ''' </summary>
    Public Shadows Sub Refresh()
        UpdateUI(m_DummyData)
        MyBase.Refresh()
    End Sub
#End Region

#End Region

#End Region



#Region "Update Generation after Test"
    ''' <summary>
    ''' Without remote control, the run buttons stay off and the editing controls follow
    ''' EnableProtocolControls(True). With remote control, the device state decides what happens. A
    ''' connection loss updates only the tap buttons, while STOPTEST and the other levels leave the
    ''' controls unchanged.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()
            ' check if remotecontrol is enabled
            If (Not g_fMain.RemoteControl) Then
                Me.UcFlash1.IsFlashOn = False
                Me.BtnStart.Enabled = False
                Me.BtnStop.Enabled = False
                Me.btnKeepValues.Enabled = False
                EnableProtocolControls(True)
                CheckTap()
            Else
                Select Case g_fMain.TCPProtocol.Device.State
                    Case DeviceState.IDLE
                        Me.UcFlash1.IsFlashOn = False
                        Me.BtnStop.Enabled = False
                        Me.btnKeepValues.Enabled = False
                        EnableProtocolControls(True)
                        Me.BtnStart.Enabled = True
                        CheckTap()
                    Case DeviceState.NOT_CONNECTED
                        CheckTap()
                    Case DeviceState.RUNTEST
                        Me.UcFlash1.IsFlashOn = False
                        EnableProtocolControls(False)
                        Select Case g_fMain.TCPProtocol.Device.Level
                            Case DeviceLevel.START
                            Case DeviceLevel.RUNNING
                                Me.BtnStop.Enabled = True
                                Me.UcFlash1.IsFlashOn = True
                                ' In manual mode, the voltage box is enabled and reset to 0 so
                                ' that pressing Enter in it resends the test with the typed
                                ' voltage.
                                If (Not chkAuto.Checked) Then
                                    Me.btnKeepValues.Enabled = True
                                    txtTestVoltage.Enabled = True
                                    SetTextBoxValue(txtTestVoltage, 0, "V", True)
                                End If
                            Case DeviceLevel.RUNTEST
                            Case DeviceLevel.TEST
                            Case DeviceLevel.TYPE
                        End Select
                    Case DeviceState.STOPTEST
                End Select
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' An executed test forces enable to False for limits, nominal values, frequency and the run
    ''' buttons, while taps and measures stay usable. Clear and Evaluate are shown only for an
    ''' executed test when the device is not running. The voltage box is changed here only in
    ''' automatic mode.
    ''' </summary>
    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try
            chkAuto.Enabled = enable
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                ctxMenuTable.Enabled = enable
                enable = False
                cmbTaps.Enabled = True
                gboMeasures.Enabled = True
                If Not IsRunningLevel Then
                    btnClear.Visible = True
                    btnEvaluate.Visible = True
                Else
                    btnClear.Visible = False
                    btnEvaluate.Visible = False
                End If
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
                gboMeasures.Enabled = enable
                cmbTaps.Enabled = enable
                ctxMenuTable.Enabled = enable
            End If
            gboLimits.Enabled = enable
            gboNominal.Enabled = enable
            If (chkAuto.Checked) Then
                txtTestVoltage.Enabled = enable
            End If
            txtTestFrequency.Enabled = enable
            If (enable = False) Then
                Me.BtnStart.Enabled = False
                Me.BtnStop.Enabled = False
                Me.BtnAddTap.Enabled = False
                Me.BtnRemoveTap.Enabled = False
                Me.btnKeepValues.Enabled = False
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The controls are saved first, so the test sent matches the screen. It is sent only from
    ''' IDLE, and results come back through DeviceValuesCallback.
    ''' </summary>
    Private Sub StartTest()
        Try
            SaveControlValues()

            Dim TestDB As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            ' start the module
            If (g_fMain.TCPProtocol.Device.State = DeviceState.IDLE) Then
                g_fMain.TCPProtocol.StartTest(TestDB, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
                EnableProtocolControls(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StopTest()
        If (g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING) Then
            g_fMain.TCPProtocol.StopTestPlan()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the working copy with the first test of this type from the returned database, but
    ''' keeps the current ordinal key so that later saves target the same entry. A HighLight
    ''' response for an executed test refreshes the display and then either adds the tap, which also
    ''' saves, or saves directly. A HighLight response for a test not yet executed changes the copy
    ''' without refreshing the controls.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        m_IsLoaded = False
        Dim currentTestOrdinalKey As Integer = m_DummyData.OrdinalKey
        m_DummyData = CType(Database.GetFirstTest(PlanTest.testtype), structures.struct_CT_EXCITATION)
        m_DummyData.OrdinalKey = currentTestOrdinalKey
        If responceGetMeasure = ResponseValueGetMeasure.HighLight Then
            If (m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_) Then
                FillControlValues()
                If Not CheckTapNrIsDefined(m_LastSelectedTap) Then
                    BtnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
            m_IsLoaded = True
            Return
        Else
            FillControlValues()
        End If
        m_IsLoaded = True
    End Sub
#End Region

#Region "BUTTONS"
    ''' <summary>
    ''' Uses the same GestError recovery scheme as SaveControlValues; on 0 it pops the trace entry
    ''' and exits.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTExcitation:btnHelp_Click")
        On Error GoTo HandlerError
        Dim frmHelp As New FrmHelpImage
        frmHelp.Filename = g_fMain(HELP_IMAGE_FILENAME)
        frmHelp.ShowDialog()
        frmHelp.Dispose()
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
HandlerError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : gcNomProc.Remove(gcNomProc.Count)
        End Select
    End Sub

    ''' <summary>
    ''' Two instrument model values are turned away with a message, and no test is started for them.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        'HANDLING PORTS
        If (g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6) Then
            'SHOW MESSAGE 
            MessageBox.Show(CStr(Messages(535)), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnStop.Click
        StopTest()
    End Sub

    ''' <summary>
    ''' The dialog edits a copy of the evaluation, which is written back only on OK. It is saved
    ''' only when the working copy already has a positive ordinal key, meaning it has a stored
    ''' entry.
    ''' </summary>
    Private Sub btnEvaluate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEvaluate.Click
        Try
            Dim frmEvalua As New FrmEvaluation
            frmEvalua.Evaluation = m_DummyData.Evaluation
            If frmEvalua.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                m_DummyData.Evaluation = frmEvalua.Evaluation
                UpdateUI(m_DummyData)
                If m_DummyData.OrdinalKey > 0 Then
                    Save()
                End If
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region

End Class
