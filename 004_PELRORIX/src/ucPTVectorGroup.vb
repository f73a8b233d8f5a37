' Edits one vector-group entry of a test plan by keeping a working copy of its record
' (m_DummyData) that the controls show and write back. Setting PlanTestIndex loads that copy from
' the shared database m_MyData, or from defaults when the plan entry has no ordinal key, and then
' fills the controls. SaveValues copies the controls into the copy, SaveControlValues writes it
' into m_MyData, and Save passes m_MyData to Owner. The start and stop buttons drive the device
' through g_fMain.TCPProtocol, and its measurement callback replaces the working copy and may add
' or save the entry. PT_MyData must be set before PlanTestIndex or Init, because PlanTest reads
' m_MyData.PT_TestPlan, and Init must run before any Save.
Imports DPFormLibraryNS
Public Class ucPTVectorGroup

    ''' <summary>
    ''' Cleared while controls are filled programmatically; only cmbRatioType_SelectedIndexChanged
    ''' tests it, so reloading the ratio combo in UpdateUI does not reload the working copy.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Shared database; PlanTest, GetTestMulti1, SaveTest, AddTestNoTap and RemoveTestNoTap all go
    ''' through it, and it is what Owner receives on save.
    ''' </summary>
    Private m_MyData As STSPrint.MDDatabase.structDatabase
    Private m_PT_VectorGroup() As STSPrint.structures.struct_PT_VECTORGROUP
    ''' <summary>
    ''' Working copy of the record on screen; every load assigns it the result of Clone, and it
    ''' reaches m_MyData only through SaveControlValues.
    ''' </summary>
    Private m_DummyData As STSPrint.structures.struct_PT_VECTORGROUP
    ''' <summary>
    ''' Index into m_MyData.PT_TestPlan, read by PlanTest on every access.
    ''' </summary>
    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult

    Friend Property PT_MyData As STSPrint.MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(value As STSPrint.MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property

#Region "Init Form"

    ''' <summary>
    ''' Setting the index reloads the whole control; m_IsLoaded is False for the duration so combo
    ''' events raised while filling are ignored, and ResetDummyData then replaces the defaults with
    ''' the stored record when one exists.
    ''' </summary>
    Public Property PlanTestIndex As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(value As Integer)
            m_IsLoaded = False
            m_TestPlanIndex = value
            m_DummyData = DirectCast(defaults.def_PTVECTORGROUP.Clone, STSPrint.structures.struct_PT_VECTORGROUP)
            ResetDummyData()
            FillControlValues()
            m_IsLoaded = True
        End Set
    End Property

    Private Sub ucPTVectorGroup_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        gcNomProc.Add("ucPTVectorGroup:ucPTVectorGroup_Load")
        ' Shared error pattern: GestError returning 1 retries the failing statement, 2 continues
        ' after it, and 0 or any other value leaves through Exit_, where the name pushed onto
        ' gcNomProc on entry is removed again.
        On Error GoTo ManageErr

        m_IsLoaded = False

        g_fMain.Translations.TranslateControls(Me.Name, Me)

        m_IsLoaded = True

        GoTo Exit_
ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
Exit_:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Shows the working copy; tap buttons are refreshed only while the device is not at RUNNING
    ''' level, so during a run they keep the state EnableProtocolControls gave them.
    ''' </summary>
    Private Sub FillControlValues()

        gcNomProc.Add("ucPTVectorGroup:FillControlValues")
        On Error GoTo ManageErr

        UpdateUI(m_DummyData)
        If Not IsRunningLevel Then
            CheckTap()
        End If

        GoTo Exit_
ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
Exit_:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(value As FrmResult)
            m_FormResult = value
        End Set
    End Property

    ''' <summary>
    ''' DirectCast throws InvalidCastException when the parent is not a FrmResult; ResetDummyData
    ''' afterwards needs m_MyData and PlanTestIndex to be valid already.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Me.Owner = DirectCast(FormParent, FrmResult)
        ResetDummyData()
    End Sub

    ''' <summary>
    ''' A non-empty ordinal key means the plan entry has a stored record, so the HV-LV record is
    ''' fetched and cloned; otherwise the defaults are cloned.
    ''' </summary>
    Private Sub ResetDummyData()

        Dim bResult As Boolean
        If PlanTest.OrdinalKey.Length > 0 Then
            m_DummyData = DirectCast(DirectCast(m_MyData.GetTestMulti1(PlanTest, STSPrint.structures.PTVECTORGROUP_WINDING.HV_LV_, bResult), STSPrint.structures.struct_PT_VECTORGROUP).Clone, STSPrint.structures.struct_PT_VECTORGROUP)
        Else
            m_DummyData = DirectCast(defaults.def_PTVECTORGROUP.Clone, STSPrint.structures.struct_PT_VECTORGROUP)
        End If

    End Sub

    ''' <summary>
    ''' Commits the controls into m_MyData first, so Owner always receives the current screen values
    ''' (unless the device is running, see SaveControlValues).
    ''' </summary>
    Public Sub Save()

        SaveControlValues()
        Owner.Save(m_MyData)

    End Sub

    ''' <summary>
    ''' Same commit as Save, but hands the database to Owner's SaveOnlyCurrentChange instead.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()

        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)

    End Sub

#End Region

#Region "Protocol"

#Region "Private"

    ''' <summary>
    ''' Index 0 loads the HV-LV record and any other index the HV-T record; unsaved edits in the
    ''' controls are replaced by the fetched record.
    ''' </summary>
    Private Sub cmbRatioType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRatioType.SelectedIndexChanged
        If Not m_IsLoaded Then Exit Sub
        Dim bResult As Boolean
        If cmbRatioType.SelectedIndex = 0 Then
            m_DummyData = DirectCast(DirectCast(m_MyData.GetTestMulti1(PlanTest, STSPrint.structures.PTVECTORGROUP_WINDING.HV_LV_, bResult), STSPrint.structures.struct_PT_VECTORGROUP).Clone, STSPrint.structures.struct_PT_VECTORGROUP)
        Else
            m_DummyData = DirectCast(DirectCast(m_MyData.GetTestMulti1(PlanTest, STSPrint.structures.PTVECTORGROUP_WINDING.HV_T_, bResult), STSPrint.structures.struct_PT_VECTORGROUP).Clone, STSPrint.structures.struct_PT_VECTORGROUP)
        End If
        UpdateUI(m_DummyData)
    End Sub

    ''' <summary>
    ''' Pushes Item into the controls with m_IsLoaded False; the ratio-type combo is selected from
    ''' m_DummyData rather than Item, and every caller in this class passes m_DummyData.
    ''' </summary>
    Public Sub UpdateUI(ByRef Item As STSPrint.structures.struct_PT_VECTORGROUP)

        m_IsLoaded = False

        ' The notation list needs at least three entries; positions 0, 1 and 2 label the R, S and
        ' T phases of both windings.
        Dim listNotation() As String = Combos.GetComboPhaseNotationDesc(g_EnvironmentPref.SW_PhaseNotation)
        lblHV_R.Text = listNotation(0)
        lblHV_S.Text = listNotation(1)
        lblHV_T.Text = listNotation(2)
        lblLV_R.Text = listNotation(0)
        lblLV_S.Text = listNotation(1)
        lblLV_T.Text = listNotation(2)

        ' Without a header the combos are built for a three-winding transformer; otherwise the PT
        ' type of the first header entry decides, and SaveValues uses the same choice to map the
        ' index back.
        If IsNothing(m_MyData.PT_Header) Then
            Combos.LoadComboVectorGroupWinding(Me.cmbRatioType, structures.PT_TYPES.THREEWINDING_)
            Combos.SetComboTrasfoRatioType(Me.cmbRatioType, structures.PT_TYPES.THREEWINDING_, m_DummyData.VectorGroupType)
        Else
            Combos.LoadComboVectorGroupWinding(Me.cmbRatioType, m_MyData.PT_Header(0).PtConfiguration.PTType)
            Combos.SetComboTrasfoRatioType(Me.cmbRatioType, m_MyData.PT_Header(0).PtConfiguration.PTType, m_DummyData.VectorGroupType)
        End If

        SetLblEvaluated(Me.lblEvaluated, Item.Evaluation.evaluated)

        ' Setting Checked can raise CheckedChanged; those handlers do not test m_IsLoaded and call
        ' UpdateUI again, which is why they write the field into m_DummyData before redrawing.
        Me.chkTurnRatio.Checked = Item.SetTurnRatio
        Me.txtTurnRatio.Visible = Item.SetTurnRatio
        ' The turn-ratio value is loaded even while its text box is hidden, so toggling the check
        ' box shows the previous value.
        SetTextBoxValue(Me.txtTurnRatio, Item.NomTurnRatio, String.Empty, False)

        Me.chkSTCS.Checked = Item.STCSPresent

        Combos.LoadComboOutputsHIGHIAC(Me.cmbTestRange, structures.MODULE_ID.PT_VECTORGROUP, m_MyData)
        Combos.SetComboOutputsHIGHIAC(Me.cmbTestRange, structures.MODULE_ID.PT_VECTORGROUP, Item.TestRange, m_MyData)
        SetTextBoxValue(Me.txtTestVoltage, Item.TestV, "V", True)
        SetTextBoxValue(Me.txtTestFrequency, Item.TestFrequency, "Hz", True)

        ' Each neutral check box also shows or hides its label and picture.
        Me.chkHV_N.Checked = Item.NeutralPrimary
        Me.lblHV_N.Visible = Item.NeutralPrimary
        Me.pctHV_N.Visible = Item.NeutralPrimary
        Me.chkLV_N.Checked = Item.NeutralSecondary
        Me.lblLV_N.Visible = Item.NeutralSecondary
        Me.pctLV_N.Visible = Item.NeutralSecondary

        SetLblExecuted(Me.lblExecuted1, Item.Evaluation.execution)
        SetLblExecuted(Me.lblExecuted2, Item.Evaluation2.execution)

        ' Exactly one radio is checked when TestType is FIRST_ or SECOND_; changing them raises
        ' radioTest1_Click, which rewrites TestType from radioTest1 and redraws.
        Me.radioTest1.Checked = CBool(IIf(Item.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.FIRST_, True, False))
        Me.radioTest2.Checked = CBool(IIf(Item.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.SECOND_, True, False))

        If Item.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.SECOND_ Then
            PictureBox7.Visible = True
        Else
            PictureBox7.Visible = False
        End If

        SetTextBoxValue(Me.txtVRS1, Item.MeasGenVRS1, "V", True)
        SetTextBoxValue(Me.txtVRS2, Item.MeasGenVRS2, "V", True)

        SetTextBoxValue(Me.txtVrs1_, Item.MeasMeasVRS1, "V", True)
        SetTextBoxValue(Me.txtVrt2, Item.MeasMeasVRT2, "V", True)
        SetTextBoxValue(Me.txtFi1, Item.MeasMeasVRS1Fi, "°", True)
        SetTextBoxValue(Me.txtFi2, Item.MeasMeasVRT2Fi, "°", True)

        Me.txtConnection.Text = Item.ResConnection
        ' SaveValues parses this text back with CInt, so it must stay numeric.
        Me.txtPhaseDisplacement.Text = CStr(Item.ResPhaseDisplacement)

        m_IsLoaded = True

    End Sub

    ''' <summary>
    ''' Inverse of UpdateUI: every control is read back into Item, which is passed ByRef so the
    ''' caller's variable (normally m_DummyData) is updated.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_PT_VECTORGROUP)

        If IsNothing(m_MyData.PT_Header) Then
            Item.VectorGroupType = Combos.GetOutputTrasfoRatioType(Me.cmbRatioType.SelectedIndex, structures.PT_TYPES.THREEWINDING_)
        Else
            Item.VectorGroupType = Combos.GetOutputTrasfoRatioType(Me.cmbRatioType.SelectedIndex, m_MyData.PT_Header(0).PtConfiguration.PTType)
        End If
        ' Evaluation and execution states are stored in the labels and converted back to the enums
        ' through their integer values.
        Item.Evaluation.evaluated = CType(CInt(GetLblEvaluated(Me.lblEvaluated)), STSPrint.structures.EVALUATED_)
        Item.SetTurnRatio = Me.chkTurnRatio.Checked
        Item.NomTurnRatio = Me.txtTurnRatio.PT_TxtValue

        Item.STCSPresent = Me.chkSTCS.Checked

        Item.TestRange = Combos.GetOutputHIGHIAC(Me.cmbTestRange.SelectedIndex, structures.MODULE_ID.PT_VECTORGROUP, m_MyData)
        Item.TestV = Me.txtTestVoltage.PT_TxtValue
        Item.TestFrequency = Me.txtTestFrequency.PT_TxtValue

        Item.NeutralPrimary = Me.chkHV_N.Checked
        Item.NeutralSecondary = Me.chkLV_N.Checked

        Item.Evaluation.execution = CType(CInt(GetLblExecuted(Me.lblExecuted1)), STSPrint.structures.EXECUTION_)
        Item.Evaluation2.execution = CType(CInt(GetLblExecuted(Me.lblExecuted2)), STSPrint.structures.EXECUTION_)

        If radioTest1.Checked Then
            Item.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.FIRST_
        Else
            Item.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.SECOND_
        End If

        ' The stored TestType follows PictureBox7's visibility, which UpdateUI shows only for
        ' SECOND_. This overwrites the value just taken from the radio buttons, so the saved type
        ' is whatever was last passed to UpdateUI.
        If Me.PictureBox7.Visible Then
            Item.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.SECOND_
        Else
            Item.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.FIRST_
        End If

        Item.MeasGenVRS1 = Me.txtVRS1.PT_TxtValue
        Item.MeasGenVRS2 = Me.txtVRS2.PT_TxtValue

        Item.MeasMeasVRS1 = Me.txtVrs1_.PT_TxtValue
        Item.MeasMeasVRT2 = Me.txtVrt2.PT_TxtValue
        Item.MeasMeasVRS1Fi = Me.txtFi1.PT_TxtValue
        Item.MeasMeasVRT2Fi = Me.txtFi2.PT_TxtValue

        Item.ResConnection = Me.txtConnection.Text
        ' CInt throws on empty or non-numeric text; SaveControlValues handles that through
        ' GestError and txt_Validated through its Try block.
        Item.ResPhaseDisplacement = CInt(Me.txtPhaseDisplacement.Text)

    End Sub

    ''' <summary>
    ''' The working copy is always updated, but m_MyData is written only when the device is not at
    ''' RUNNING level, so a run in progress leaves the database as it is.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucPTVectorGroup:SaveControlValues")
        On Error GoTo ManageErr

        SaveValues(m_DummyData)
        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If

        GoTo Exit_
ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
Exit_:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Add and Remove are mutually exclusive: Add only for a plan entry without an ordinal key,
    ''' Remove only for one with a key.
    ''' </summary>
    Public Sub CheckTap()
        If PlanTest.OrdinalKey.Length > 0 Then
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        Else
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The four buttons follow the base licence; when RefreshControlsByProtocol continues into
    ''' EnableProtocolControls, Clear and Evaluate visibility is then recomputed from the execution
    ''' state.
    ''' </summary>
    Private Sub CheckLicense()
        gcNomProc.Add("ucPTVectorGroup:CheckLicense")
        On Error GoTo ManageErr

        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid

        GoTo Exit_
ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
Exit_:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

#End Region

#Region "Protected"

    ''' <summary>
    ''' Indexes PT_TestPlan on each access, so it throws when the array is Nothing or PlanTestIndex
    ''' is out of range.
    ''' </summary>
    Public ReadOnly Property PlanTest As STSPrint.structures.struct_Testplan
        Get
            Return Me.m_MyData.PT_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel As Boolean
        Get
            Return (g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING)
        End Get
    End Property

    ''' <summary>
    ''' Shadows hides Control.Refresh only for callers holding a ucPTVectorGroup reference; a call
    ''' through a Control reference skips UpdateUI.
    ''' </summary>
    Public Shadows Sub Refresh()
        UpdateUI(m_DummyData)
        MyBase.Refresh()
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

    ''' <summary>
    ''' Without remote control, Start and Stop stay disabled but editing is allowed; otherwise the
    ''' device state decides: IDLE enables Start, RUNTEST locks editing and at RUNNING level enables
    ''' Stop and the flash, NOT_CONNECTED only refreshes the tap buttons, and STOPTEST changes
    ''' nothing.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            If Not g_fMain.RemoteControl Then
                Me.UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                EnableProtocolControls(True)
                CheckTap()
                Exit Sub
            End If
            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    Me.UcFlash1.IsFlashOn = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    EnableProtocolControls(True)
                    CheckTap()
                Case ProtocolEnums.DeviceState.NOT_CONNECTED

                    CheckTap()
                Case ProtocolEnums.DeviceState.RUNTEST
                    Me.UcFlash1.IsFlashOn = False
                    EnableProtocolControls(False)
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START

                        Case ProtocolEnums.DeviceLevel.RUNNING
                            btnStop.Enabled = True
                            Me.UcFlash1.IsFlashOn = True

                        Case ProtocolEnums.DeviceLevel.RUNTEST

                        Case ProtocolEnums.DeviceLevel.TEST

                        Case ProtocolEnums.DeviceLevel.TYPE

                    End Select
                Case ProtocolEnums.DeviceState.STOPTEST

            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Clear and Evaluate are shown when either of the two evaluations is Executed_, whatever
    ''' enable is; disabling also disables four buttons, but enabling leaves their state to the
    ''' caller.
    ''' </summary>
    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try
            If (m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.Executed_) _
                Or (m_DummyData.Evaluation2.execution = STSPrint.structures.EXECUTION_.Executed_) Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If

            gboNominal.Enabled = enable
            gboTestValues.Enabled = enable
            gboMeasures.Enabled = enable
            gboResults.Enabled = enable
            grpSTCS.Enabled = enable
            If Not enable Then
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = False
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Values are committed before the run, and the device receives a separate database built by
    ''' CreateDummyTest; if the device is not IDLE the values are still saved but nothing starts.
    ''' </summary>
    Private Sub StartTest()
        Dim dummydatabase As STSPrint.MDDatabase.structDatabase
        Try
            SaveControlValues()
            dummydatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                g_fMain.TCPProtocol.StartTest(dummydatabase, m_DummyData.OrdinalKey, PlanTest.testtype, New MDGlobal.DelegateEventDeviceValues(AddressOf DeviceValuesCallback))
                EnableProtocolControls(False)
            End If
        Catch exStartTest As Exception
            g_fMain.ManageInternalError(exStartTest)
        End Try
    End Sub

    ''' <summary>
    ''' Only a device at RUNNING level is stopped; otherwise the call does nothing.
    ''' </summary>
    Private Sub StopTest()
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            EnableProtocolControls(False)
        End If
    End Sub

    ''' <summary>
    ''' Called by the protocol with device data; the working copy is replaced by the first test of
    ''' this type but keeps the previous OrdinalKey, so saves still target the stored entry.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)

        m_IsLoaded = False

        Dim idOld As Integer = m_DummyData.OrdinalKey

        m_DummyData = DirectCast(Database.GetFirstTest(PlanTest.testtype), STSPrint.structures.struct_PT_VECTORGROUP)
        m_DummyData.OrdinalKey = idOld

        ' On a HighLight response with either evaluation executed, the result is shown and then
        ' either added as a new entry (no ordinal key yet) or saved; a HighLight response without
        ' execution leaves the controls untouched.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then

            If (m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.Executed_) Or (m_DummyData.Evaluation2.execution = STSPrint.structures.EXECUTION_.Executed_) Then

                FillControlValues()
                If (PlanTest.OrdinalKey.Length = 0) Then
                    btnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
            m_IsLoaded = True
            Exit Sub
        End If

        FillControlValues()
        m_IsLoaded = True

    End Sub

    ''' <summary>
    ''' Replaces the working copy with a clone of Data, shows it, and persists it only when one of
    ''' the two evaluations is executed.
    ''' </summary>
    Public Sub UpdateData(ByVal Data As STSPrint.structures.struct_PT_VECTORGROUP)
        Try
            m_DummyData = DirectCast(Data.Clone, STSPrint.structures.struct_PT_VECTORGROUP)
            FillControlValues()
            If (m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.Executed_) Or (m_DummyData.Evaluation2.execution = STSPrint.structures.EXECUTION_.Executed_) Then
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns at once when the entry already has a key, so the callback and the button cannot add
    ''' it twice; CheckTap then reads the key again before saving.
    ''' </summary>
    Private Sub btnAddTap_Click(sender As System.Object, e As System.EventArgs) Handles btnAddTap.Click
        If (PlanTest.OrdinalKey.Length > 0) Then Exit Sub
        Me.m_MyData.AddTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex), m_DummyData)
        CheckTap()
        Save()
    End Sub

    ''' <summary>
    ''' After removal the working copy is rebuilt by ResetDummyData, which falls back to defaults
    ''' when the plan entry's key is empty.
    ''' </summary>
    Private Sub btnRemoveTap_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveTap.Click
        m_MyData.RemoveTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex))
        ResetDummyData()
        FillControlValues()
        Save()
    End Sub


    ''' <summary>
    ''' The dialog edits a copy of Evaluation; it is written back only on OK, and saved only when
    ''' the record has a positive OrdinalKey.
    ''' </summary>
    Private Sub btnEvaluate_Click(sender As System.Object, e As System.EventArgs) Handles btnEvaluate.Click
        Dim frm As New FrmEvaluation
        frm.Evaluation = m_DummyData.Evaluation
        If (frm.ShowDialog() = DialogResult.OK) Then
            m_DummyData.Evaluation = frm.Evaluation
            UpdateUI(m_DummyData)
            If (m_DummyData.OrdinalKey > 0) Then Save()
        End If
    End Sub

    ''' <summary>
    ''' Resets to defaults after confirmation but keeps OrdinalKey, so Save overwrites the same
    ''' stored record instead of creating a new one.
    ''' </summary>
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        If (MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK) Then
            Dim idOld As Integer = m_DummyData.OrdinalKey
            m_DummyData = DirectCast(defaults.def_PTVECTORGROUP.Clone, STSPrint.structures.struct_PT_VECTORGROUP)
            m_DummyData.OrdinalKey = idOld
            UpdateUI(m_DummyData)
            Save()
        End If

    End Sub

    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        ' Starting is refused for instrument models 5 and 6 with a warning message.
        If (g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6) Then
            MessageBox.Show(CStr(MDMessages.Messages(535)), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        StartTest()
    End Sub

    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

    ''' <summary>
    ''' Writes only this flag into the working copy and redraws so that dependent controls, such as
    ''' the turn-ratio box, show or hide.
    ''' </summary>
    Private Sub chkTurnRatio_Click(sender As Object, e As System.EventArgs) Handles chkTurnRatio.CheckedChanged
        Try
            m_DummyData.SetTurnRatio = chkTurnRatio.Checked
            UpdateUI(m_DummyData)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub chkSTCS_Click(sender As Object, e As System.EventArgs) Handles chkSTCS.CheckedChanged
        Try
            m_DummyData.STCSPresent = chkSTCS.Checked
            UpdateUI(m_DummyData)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub chkHV_N_Click(sender As Object, e As System.EventArgs) Handles chkHV_N.CheckedChanged
        Try
            m_DummyData.NeutralPrimary = chkHV_N.Checked
            UpdateUI(m_DummyData)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub chkLV_N_Click(sender As Object, e As System.EventArgs) Handles chkLV_N.CheckedChanged
        Try
            m_DummyData.NeutralSecondary = chkLV_N.Checked
            UpdateUI(m_DummyData)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by both radios, so one change of selection can run it twice; each run takes TestType
    ''' from radioTest1 alone.
    ''' </summary>
    Private Sub radioTest1_Click(sender As Object, e As System.EventArgs) Handles radioTest1.CheckedChanged, radioTest2.CheckedChanged
        Try
            If (radioTest1.Checked) Then
                m_DummyData.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.FIRST_
            Else
                m_DummyData.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.SECOND_
            End If
            UpdateUI(m_DummyData)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Copies all controls into the working copy when any of the three text boxes is validated; the
    ''' database is not written here.
    ''' </summary>
    Private Sub txt_Validated(sender As Object, e As System.EventArgs) Handles txtTestVoltage.Validated,
                                                                               txtTestFrequency.Validated,
                                                                               txtTurnRatio.Validated
        Try
            SaveValues(m_DummyData)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The image name follows the test type, for example SECOND_ gives "PT - Vector Group - Test
    ''' 2.jpg", passed through g_fMain's default property; the two STCS images are requested only
    ''' when chkSTCS is checked, otherwise their names stay empty.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucPTVectorGroup:btnHelp_Click")
        On Error GoTo ManageErr

        Dim Filename As String = "PT - Vector Group - "
        If m_DummyData.TestType = STSPrint.structures.PTVECTORGROUP_TYPE.FIRST_ Then
            Filename = Filename + "Test 1"
        Else
            Filename = Filename + "Test 2"
        End If
        Filename = Filename + ".jpg"

        Filename = g_fMain(Filename)
        Dim FilenameStcs As String = String.Empty
        Dim FilenameStcsplus As String = String.Empty
        If chkSTCS.Checked Then
            FilenameStcs = g_fMain("PT - Vector Group STCS.jpg")
            FilenameStcsplus = g_fMain("PT - Vector Group STCSP.jpg")
        End If


        Dim hlpimg As New FrmHelpImage
        hlpimg.Filename = Filename
        hlpimg.FilenameStcs = FilenameStcs
        hlpimg.FilenameStcsPlus = FilenameStcsplus
        hlpimg.ShowDialog()

        GoTo Exit_
ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo Exit_
        End Select
Exit_:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

#End Region

#End Region

End Class
