' Windows Forms control that edits one VT burden test entry of a test plan, derives burden and
' power factor from measured values, and drives the test on the device through the main form's TCP
' protocol object. Data flows from the database (m_MyData) into a working copy, m_DummyData, then
' into the controls through UpdateUI, and back through SaveValues and SaveControlValues; Save then
' hands the whole database to the owning result form. PT_MyData must be set before PlanTestIndex
' or Init, because ResetDummyData and the range combo read m_MyData. Device results arrive through
' DeviceValuesCallback, which replaces the working copy. Most procedures push their name onto the
' shared gcNomProc collection and pop it on every exit path, around an On Error handler.
Option Compare Text

Imports Ext_Controls.Ext_Textbox
Imports STSPrint.msgIN

Public Class ucVTBurden

    ''' <summary>
    ''' File name of the help picture; btnHelp_Click resolves it to a full path through the main
    ''' form.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME = "VT - Burden.jpg"

    ''' <summary>
    ''' Set False while the control is filling itself, so the Validated and SelectedIndexChanged
    ''' events this raises do not run CheckLimits, which would save half-loaded values.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' Database structure that the combos, the test plan lookups and the owner's save all work on.
    ''' </summary>
    Private m_MyData As STSPrint.MDDatabase.structDatabase
    ''' <summary>
    ''' Working copy of the VT burden test. Every control reads from it and writes to it, and it is
    ''' replaced wholesale by ResetDummyData, DeviceValuesCallback and UpdateData.
    ''' </summary>
    Private m_DummyData As STSPrint.structures.struct_VT_BURDEN

    ''' <summary>
    ''' Index into m_MyData.VT_TestPlan; PlanTest reads the entry at this index on every access.
    ''' </summary>
    Private m_TestPlanIndex As Integer
    Private m_FormResult As FrmResult

    Public Sub New()
        InitializeComponent()
        ' gcNomProc is shared by the error-handling procedures; it is created here if needed so
        ' the Add and Remove calls in each procedure have a collection to work on.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection()
        End If
    End Sub

#Region "Property procedures"

    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
        Get
            Return Me.m_MyData
        End Get
        Set(ByVal value As STSPrint.MDDatabase.structDatabase)
            Me.m_MyData = value
            ' Fills the test range combo for the VT burden module from the database. UpdateUI
            ' later selects an entry in this list, so the property must be assigned before any
            ' data is shown.
            Combos.LoadComboOutputsHIGHIAC(Me.cmbTestRange, STSPrint.structures.MODULE_ID.VT_BURDEN, m_MyData)
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' Loading is flagged off for the whole reload so events raised while the controls are
            ' filled are ignored. The order matters: the working copy is rebuilt, then shown, then
            ' enabled or locked according to the device state.
            m_IsLoaded = False
            m_TestPlanIndex = value

            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()

            m_IsLoaded = True
        End Set
    End Property

#End Region

#Region "Init procedures"

    ''' <summary>
    ''' Shared handler pattern: GestError(False) returns a code that chooses between retrying the
    ''' failing statement (Resume), continuing after it (Resume Next) or leaving, in which case the
    ''' pushed name is still popped.
    ''' </summary>
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucVTBurden:ChangeUserControlMessages")
        On Error GoTo GestError

        ' Pops the name pushed on entry so gcNomProc stays balanced on the normal exit path.
        gcNomProc.Remove(gcNomProc.Count) : Exit Sub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case conEH_Resume
                Resume
            Case conEH_ResumeNext
                Resume Next
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucVTBurden:SetUserControlLayout")
        On Error GoTo GestError

        gcNomProc.Remove(gcNomProc.Count) : Exit Sub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case conEH_Resume
                Resume
            Case conEH_ResumeNext
                Resume Next
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub FillControlValues()
        gcNomProc.Add("ucVTBurden:FillControlValues")
        On Error GoTo GestError

        ' Pushes the working copy into the controls.
        UpdateUI(m_DummyData)

        ' Tap buttons are only re-evaluated when the device is not at RUNNING level, so a running
        ' test does not re-enable adding or removing the entry.
        If Not IsRunningLevel Then CheckTap()

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case conEH_Resume
                Resume
            Case conEH_ResumeNext
                Resume Next
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub CheckLicense()
        gcNomProc.Add("ucVTBurden:CheckLicense")
        On Error GoTo GestError

        ' The action buttons are shown only with a valid base license; EnableProtocolControls can
        ' later override the visibility of btnClear and btnEvaluate according to the execution
        ' state.
        btnStart.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnStop.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnClear.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        gcNomProc.Remove(gcNomProc.Count) : Exit Sub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case conEH_Resume
                Resume
            Case conEH_ResumeNext
                Resume Next
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "Event procedures"

    Private Sub EventLoad_UserControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucVTBurden:EventLoad_UserControl")
        On Error GoTo GestError

        m_IsLoaded = False

        CheckLicense()

        ' Applies the translated texts registered under this control's name to its child controls.
        MDGlobal.g_fMain.Translations.TranslateControls(Me.Name, Me)

        SetUserControlLayout()

        ChangeUserControlMessages()

        m_IsLoaded = True

        gcNomProc.Remove(gcNomProc.Count) : Exit Sub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case conEH_Resume
                Resume
            Case conEH_ResumeNext
                Resume Next
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucVTBurden:btnHelp_Click")
        On Error GoTo GestError

        ' Shows the help picture modally and disposes of the dialog after it closes.
        Dim f As New FrmHelpImage()
        f.Filename = MDGlobal.g_fMain.GetHelpImageFullPath(HELP_IMAGE_FILENAME)
        f.ShowDialog()
        f.Dispose()

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case conEH_Resume
                Resume
            Case conEH_ResumeNext
                Resume Next
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "Form methods"

    ''' <summary>
    ''' Result form that persists the database in Save and SaveOnlyCurrentChange.
    ''' </summary>
    Public Property Owner() As FrmResult
        Get
            Return Me.m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            Me.m_FormResult = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the parent as owner and builds the working copy; m_MyData must already be set, since
    ''' ResetDummyData reads the test plan and headers.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Me.Owner = FormParent

        ResetDummyData()
    End Sub

    ''' <summary>
    ''' Rebuilds the working copy. If the plan entry already has a stored test, it is a clone of the
    ''' test with the first ordinal key; otherwise it is a clone of the defaults with nominal values
    ''' copied from the first VT header and automatic testing on. Because clones are used, edits do
    ''' not touch the stored test or the defaults until they are saved.
    ''' </summary>
    Private Sub ResetDummyData()

        ' A non-empty OrdinalKey array means a test is already stored for this plan entry.
        If Me.PlanTest.OrdinalKey.Length > 0 Then
            Me.m_DummyData = m_MyData.GetTest(Me.PlanTest.testtype, Me.PlanTest.OrdinalKey(0)).Clone
        Else
            Me.m_DummyData = defaults.def_VTBURDEN.Clone

            ' The defaults path needs at least one VT header to exist.
            Me.m_DummyData.NomVSecondary = Me.PT_MyData.VT_Header(0).SecondaryVoltage
            Me.m_DummyData.NomVsecType = Me.PT_MyData.VT_Header(0).VSecType
            Me.m_DummyData.NomVARating = Me.PT_MyData.VT_Header(0).VARating
            Me.m_DummyData.NomPowerFactor = Me.PT_MyData.VT_Header(0).PowerFactor
            Me.m_DummyData.AutomaticTest = True
        End If
    End Sub

    ''' <summary>
    ''' A plan entry holds at most one test here: Add is enabled only when none is stored, and
    ''' Remove only when one is.
    ''' </summary>
    Public Sub CheckTap()
        If Me.PlanTest.OrdinalKey.Length > 0 Then
            Me.btnAddTap.Enabled = False
            Me.BtnRemoveTap.Enabled = True
        Else
            Me.btnAddTap.Enabled = True
            Me.BtnRemoveTap.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into the working copy and into the database (the latter only when not
    ''' running), then lets the owner save the whole database. SaveOnlyCurrentChange below does the
    ''' same but calls the owner's narrower save.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        m_FormResult.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        m_FormResult.SaveOnlyCurrentChange(m_MyData)
    End Sub

    ''' <summary>
    ''' Writes every field of the given item into its control with its unit suffix. Combos are
    ''' reloaded before a value is selected, so the index set is always valid for the list.
    ''' </summary>
    Private Sub UpdateUI(ByVal Item As STSPrint.structures.struct_VT_BURDEN)
        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)
        chkAuto.Checked = Item.AutomaticTest

        SetTextBoxValue(txtNomVSecondary, Item.NomVSecondary, "V")
        Combos.LoadComboVSecType(cmbNomVSecType)
        Combos.SetComboVSecType(cmbNomVSecType, Item.NomVsecType)

        ' While a test is running and the user is typing in the test voltage box, the box is not
        ' overwritten by a refresh.
        If Not (IsRunningLevel And txtTestV.Focused) Then
            SetTextBoxValue(txtTestV, Item.TestV, "V")
        End If
        SetTextBoxValue(txtVARating, Item.NomVARating, "VA")
        SetTextBoxValue(txtPowerFactor, Item.NomPowerFactor)

        ' Selects the range entry matching the stored range within the list loaded in PT_MyData.
        Combos.SetComboOutputsHIGHIAC(cmbTestRange, STSPrint.structures.MODULE_ID.VT_BURDEN, Item.TestRange, m_MyData)
        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz")


        SetTextBoxValue(txtMeasVSecondary, Item.MeasVSecondary, "V")
        SetTextBoxValue(txtMeasISecondary, Item.MeasISecondary, "A")
        SetTextBoxValue(txtMeasISecondaryAngle, Item.MeasISecondaryAngle, "°")
        chkMeasIManualInput.Checked = Item.MeasIManualInput

        chkMeasCCEnabled.Checked = Item.MeasCurrentClamp.Enabled
        SetTextBoxValue(txtMeasCCPrimary, Item.MeasCurrentClamp.Primary, "A")
        SetTextBoxValue(txtMeasCCSecondary, Item.MeasCurrentClamp.Secondary, "A")
        Combos.LoadComboClampOutput(cmbMeasCCOutput)
        Combos.SetComboClampOutput(cmbMeasCCOutput, Item.MeasCurrentClamp.Output)


        SetTextBoxValue(txtResBurden, Item.ResBurden, "VA")
        SetTextBoxValue(txtResPowerFactor, Item.ResPowerFactor)
    End Sub

    ''' <summary>
    ''' Reverse of UpdateUI. The item is ByRef so the assignments reach the caller's variable. The
    ''' secondary type and clamp output are stored as combo indexes, and the test range is mapped
    ''' back from its combo index.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_VT_BURDEN)
        Item.Evaluation.execution = GetLblExecuted(lblExecuted)
        Item.Evaluation.evaluated = GetLblEvaluated(lblEvaluated)
        Item.AutomaticTest = chkAuto.Checked

        Item.NomVSecondary = txtNomVSecondary.PT_TxtValue
        Item.NomVsecType = Me.cmbNomVSecType.SelectedIndex
        Item.NomVARating = txtVARating.PT_TxtValue
        Item.NomPowerFactor = txtPowerFactor.PT_TxtValue
        Item.TestRange = Combos.GetOutputHIGHIAC(Me.cmbTestRange.SelectedIndex, STSPrint.structures.MODULE_ID.VT_BURDEN, m_MyData)
        Item.TestV = txtTestV.PT_TxtValue
        Item.TestFrequency = txtTestFrequency.PT_TxtValue

        Item.MeasVSecondary = txtMeasVSecondary.PT_TxtValue
        Item.MeasISecondary = txtMeasISecondary.PT_TxtValue
        Item.MeasISecondaryAngle = txtMeasISecondaryAngle.PT_TxtValue
        Item.MeasIManualInput = chkMeasIManualInput.Checked

        Item.MeasCurrentClamp.Enabled = chkMeasCCEnabled.Checked
        Item.MeasCurrentClamp.Primary = txtMeasCCPrimary.PT_TxtValue
        Item.MeasCurrentClamp.Secondary = txtMeasCCSecondary.PT_TxtValue
        Item.MeasCurrentClamp.Output = cmbMeasCCOutput.SelectedIndex

        Item.ResBurden = txtResBurden.PT_TxtValue
        Item.ResPowerFactor = txtResPowerFactor.PT_TxtValue
    End Sub

    ''' <summary>
    ''' Always refreshes m_DummyData from the controls, but writes it into the database only when
    ''' the device is not at RUNNING level; during a run the working copy alone changes, and the
    ''' Enter handler on txtTestV resends it to the device.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo GestError

        Me.SaveValues(m_DummyData)
        If Not IsRunningLevel Then m_MyData.SaveTest(Me.PlanTest.testtype, m_DummyData)

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case conEH_Resume
                Resume
            Case conEH_ResumeNext
                Resume Next
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


#Region "Test plan"

    ''' <summary>
    ''' Does nothing if the entry already has a test. Otherwise the working copy is added through a
    ''' local that is copied back, so any change AddTestNoTap makes to its argument reaches
    ''' m_DummyData; the tap buttons are then updated and everything is saved.
    ''' </summary>
    Private Sub BtnAddTap_Click(sender As System.Object, e As System.EventArgs) Handles btnAddTap.Click
        Try
            If Me.PlanTest.OrdinalKey.Length > 0 Then Exit Sub

            Dim localitem = m_DummyData
            Me.m_MyData.AddTestNoTap(m_MyData.VT_TestPlan(Me.PlanTestIndex), localitem)
            Me.m_DummyData = localitem
            CheckTap()

            Save()

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After the removal, OrdinalKey is empty, so ResetDummyData rebuilds from the defaults; the
    ''' controls and tap buttons are refreshed and the database is saved.
    ''' </summary>
    Private Sub BtnRemoveTap_Click(sender As System.Object, e As System.EventArgs) Handles BtnRemoveTap.Click
        Try
            Me.m_MyData.RemoveTestNoTap(m_MyData.VT_TestPlan(Me.PlanTestIndex))
            ResetDummyData()
            FillControlValues()
            Save()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnEvaluate_Click(sender As System.Object, e As System.EventArgs) Handles btnEvaluate.Click
        Try
            Dim f As New FrmEvaluation()

            ' The evaluation is edited in a modal dialog and copied back only when the user
            ' confirms with OK.
            f.Evaluation = m_DummyData.Evaluation

            If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                m_DummyData.Evaluation = f.Evaluation
                UpdateUI(m_DummyData)
                ' Saved only when the working copy carries a positive ordinal key, that is, when
                ' it is tied to a stored test; otherwise the change stays in the working copy.
                If m_DummyData.OrdinalKey > 0 Then Save()
            End If
            f.Dispose()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        Try
            'Conferma operazione
            If (MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(5)", ""), _
                                MDGlobal.g_fMain.Translations.GetString("messageBoxWarningCaption", ""), _
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)) = Windows.Forms.DialogResult.OK Then
                ' After confirmation, the results, their validity and the evaluation are reset to
                ' default values, shown, and saved.
                m_DummyData.ResBurden = defaults.def_VTBURDEN.ResBurden
                m_DummyData.ResPowerFactor = defaults.def_VTBURDEN.ResPowerFactor
                m_DummyData.ResultValidity = defaults.def_VTBURDEN.ResultValidity
                m_DummyData.Evaluation = defaults.def_CTBSS.Evaluation

                UpdateUI(m_DummyData)
                Save()
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

#Region "Current"

    Private Sub chkManualReading_Click(sender As System.Object, e As System.EventArgs) Handles chkMeasIManualInput.CheckedChanged
        Try

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

#Region "Current clamp"

    Private Sub chkMeasCCEnabled_Click(sender As System.Object, e As System.EventArgs) Handles chkMeasCCEnabled.CheckedChanged
        Try
            ' The clamp primary, secondary and output inputs follow the clamp checkbox.
            txtMeasCCPrimary.Enabled = chkMeasCCEnabled.Checked
            txtMeasCCSecondary.Enabled = chkMeasCCEnabled.Checked
            cmbMeasCCOutput.Enabled = chkMeasCCEnabled.Checked
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub txtMeasISecondary_Validated(sender As System.Object, e As System.EventArgs) Handles txtMeasISecondary.Validated
        Try
            ' A validated manual current reading is stored at once and the results are recomputed.
            m_DummyData.MeasISecondary = txtMeasISecondary.PT_TxtValue
            CalcResults()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Burden = V_nom_eff squared divided by the measured impedance (MeasVSecondary /
    ''' MeasISecondary). LL uses the nominal as it is, LN divides it by √3, OD divides it by 3.
    ''' Example: nominal 100 V with 100 V and 0.5 A measured gives 200 Ω; LL gives 10000 / 200 = 50
    ''' VA, and LN gives 3333.3 / 200 ≈ 16.67 VA. Any other type leaves ResBurden unchanged.
    ''' </summary>
    Private Sub CalcResults()
        Try
            Select Case m_DummyData.NomVsecType
                Case CommonEnums.NOMINAL_VOLTAGE.LL_
                    m_DummyData.ResBurden = (Math.Pow(m_DummyData.NomVSecondary, 2)) / (m_DummyData.MeasVSecondary / m_DummyData.MeasISecondary)
                Case CommonEnums.NOMINAL_VOLTAGE.LN_
                    m_DummyData.ResBurden = (Math.Pow(m_DummyData.NomVSecondary / (Math.Sqrt(3)), 2)) / (m_DummyData.MeasVSecondary / m_DummyData.MeasISecondary)
                Case CommonEnums.NOMINAL_VOLTAGE.OD_
                    m_DummyData.ResBurden = (Math.Pow(m_DummyData.NomVSecondary / 3, 2)) / (m_DummyData.MeasVSecondary / m_DummyData.MeasISecondary)
            End Select

            SetTextBoxValue(txtResBurden, m_DummyData.ResBurden, "VA", True)

            ' A manual current reading has no angle, so power factor is forced to 0 and both
            ' results are flagged NOT_VALID_.
            If m_DummyData.MeasIManualInput Then
                m_DummyData.ResultValidity.Burden.Validity = STSPrint.structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResultValidity.PowerFactor.Validity = STSPrint.structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResPowerFactor = 0.0
            Else
                m_DummyData.ResultValidity.Burden.Validity = STSPrint.structures.VALIDITY_.VALID_
                m_DummyData.ResultValidity.PowerFactor.Validity = STSPrint.structures.VALIDITY_.VALID_
                ' The power factor is the cosine of the current angle, converted from degrees to
                ' radians: 0° gives 1, 60° gives 0.5.
                m_DummyData.ResPowerFactor = Math.Cos(m_DummyData.MeasISecondaryAngle * Math.PI / 180)
            End If

            SetTextBoxValue(txtResPowerFactor, m_DummyData.ResPowerFactor, "", True)
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

#Region "Keypress"

    ''' <summary>
    ''' Plan entry this control edits, looked up at PlanTestIndex on every access.
    ''' </summary>
    Public ReadOnly Property PlanTest() As STSPrint.structures.struct_Testplan
        Get
            Return m_MyData.VT_TestPlan(Me.PlanTestIndex)
        End Get
    End Property

    ''' <summary>
    ''' True only while the device reports RUNNING level; it gates database writes and tap-button
    ''' updates.
    ''' </summary>
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return (MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING)
        End Get
    End Property

    Private Sub txtTestI_EventKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs, ByVal Increment As Double) Handles txtTestV.EventKeyDown
        Try
            ' Enter in the test voltage box during a run saves the working copy (not the
            ' database), builds a test from it and resends it, so the device takes the new voltage
            ' without a restart.
            If e.KeyCode = Keys.Enter Then
                If Me.IsRunningLevel Then
                    Me.SaveControlValues()

                    Dim dummy = Me.m_MyData.CreateDummyTest(Me.PlanTest.testtype, m_DummyData)

                    MDGlobal.g_fMain.TCPProtocol.ResendTest(dummy)
                End If
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region

#Region "Protocol"

    Private Sub btnKeepValues_Click(sender As System.Object, e As System.EventArgs) Handles btnKeepValues.Click
        Try
            'controllo che il device sia in RUNNING (abilitazione funzione)
            If MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                MDGlobal.g_fMain.TCPProtocol.KeepValues()
                EnableProtocolControls(False)
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the controls from the working copy before the base control refreshes.
    ''' </summary>
    Public Shadows Sub Refresh()
        Me.UpdateUI(m_DummyData)

        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Sets enablement from the connection state. Without remote control, start, stop and keep are
    ''' off and editing is allowed. Otherwise IDLE enables editing and Start, NOT_CONNECTED only
    ''' updates the tap buttons, and RUNTEST locks editing.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            If Not MDGlobal.g_fMain.RemoteControl Then
                Me.UcFlash1.IsFlashOn = False
                Me.btnStart.Enabled = False
                Me.btnStop.Enabled = False
                Me.btnKeepValues.Enabled = False

                EnableProtocolControls(True)

                CheckTap()
                Exit Sub
            End If

            Select Case MDGlobal.g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    CheckTap()

                Case ProtocolEnums.DeviceState.STOPTEST
                    'nessuna gestione

                Case ProtocolEnums.DeviceState.IDLE
                    Me.UcFlash1.IsFlashOn = False

                    Me.btnStop.Enabled = False
                    Me.btnKeepValues.Enabled = False

                    'abilito i controlli del form
                    EnableProtocolControls(True)

                    Me.btnStart.Enabled = True
                    CheckTap()

                Case ProtocolEnums.DeviceState.RUNTEST
                    Me.UcFlash1.IsFlashOn = False

                    EnableProtocolControls(False)

                    Select Case MDGlobal.g_fMain.TCPProtocol.Device.Level
                        ' At RUNNING level, Stop and the flashing indicator are enabled; in manual
                        ' mode, Keep values and the test voltage box are also enabled so the
                        ' voltage can be adjusted live.
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            Me.btnStop.Enabled = True
                            Me.UcFlash1.IsFlashOn = True

                            If Me.chkAuto.Checked Then
                                ' In automatic mode this jumps to the TYPE case, which does
                                ' nothing, so Keep values and the voltage box stay locked.
                                GoTo case_TYPE
                            Else
                                Me.btnKeepValues.Enabled = True
                                Me.txtTestV.Enabled = True
                            End If

                        Case ProtocolEnums.DeviceLevel.START
                            'nessuna gestione

                        Case ProtocolEnums.DeviceLevel.RUNTEST
                            'nessuna gestione

                        Case ProtocolEnums.DeviceLevel.TEST
                            'nessuna gestione

case_TYPE:
                        Case ProtocolEnums.DeviceLevel.TYPE
                            'nessuna gestione
                    End Select
            End Select
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' chkAuto always follows the argument. When the test is already executed, every other input is
    ''' locked whatever the argument, Clear and Evaluate are shown, and the manual current box is
    ''' editable only when manual input is checked.
    ''' </summary>
    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try
            Me.chkAuto.Enabled = enable

            ' From here on, enable may be False even if the caller passed True.
            If Me.m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then enable = False
            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
                txtMeasISecondary.Enabled = chkMeasIManualInput.Checked
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
                txtMeasISecondary.Enabled = False
            End If

            gboNominal.Enabled = enable

            txtTestV.Enabled = enable
            txtTestFrequency.Enabled = enable
            cmbTestRange.Enabled = enable

            txtMeasVSecondary.Enabled = enable
            txtMeasISecondaryAngle.Enabled = enable
            chkMeasIManualInput.Enabled = enable
            ' Clamp ratio inputs are enabled only when editing is allowed and the clamp is
            ' checked.
            If enable Then
                If chkMeasCCEnabled.Checked Then
                    txtMeasCCPrimary.Enabled = enable
                    txtMeasCCSecondary.Enabled = enable
                Else
                    txtMeasCCPrimary.Enabled = False
                    txtMeasCCSecondary.Enabled = False
                End If
            Else
                txtMeasCCPrimary.Enabled = enable
                txtMeasCCSecondary.Enabled = enable
            End If

            gboResults.Enabled = enable

            'gestione pulsanti
            If Not enable Then
                Me.btnStart.Enabled = False
                Me.btnStop.Enabled = False
                Me.btnAddTap.Enabled = False
                Me.BtnRemoveTap.Enabled = False
                Me.btnKeepValues.Enabled = False
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Always saves the controls and builds a test from the working copy, but sends it only when
    ''' the device is IDLE, registering DeviceValuesCallback for the measured values; if the device
    ''' is not idle, nothing is sent and the controls stay as they are.
    ''' </summary>
    Private Sub StartTest()
        Try

            If True Then
                'Registro i valori nel database
                Me.SaveControlValues()

                'invio TEST al database
                Dim dummy = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

                'controllo che il device sia IDLE
                If MDGlobal.g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                    'richiedo LEVEL
                    MDGlobal.g_fMain.TCPProtocol.StartTest(dummy, m_DummyData.OrdinalKey, Me.PlanTest.testtype, AddressOf Me.DeviceValuesCallback)
                    'disabilito i controlli del form
                    EnableProtocolControls(False)
                End If
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StopTest()
        ' Stop is sent only at RUNNING level; the inputs are then locked until the device state
        ' refreshes them.
        If MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            MDGlobal.g_fMain.TCPProtocol.StopTestPlan()
            EnableProtocolControls(False)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the working copy with the first test of this type from the device's database, while
    ''' keeping the current ordinal key so it still refers to the stored entry. On a HighLight
    ''' response with an executed test, the controls are filled and the result is either added as a
    ''' new entry (none stored yet) or saved; any other response only refreshes the controls.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, _
                                     ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, _
                                     ByVal KeepValueEnable As Boolean)
        Me.m_IsLoaded = False

        Dim ordinalkey As Integer

        ordinalkey = Me.m_DummyData.OrdinalKey
        Me.m_DummyData = Database.GetFirstTest(Me.PlanTest.testtype)
        Me.m_DummyData.OrdinalKey = ordinalkey

        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If Me.m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                FillControlValues()
                If Me.PlanTest.OrdinalKey.Length = 0 Then
                    ' The add handler is called directly; it ends by saving, so no separate Save
                    ' is needed on this branch.
                    BtnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
            Me.m_IsLoaded = True

            Exit Sub
        End If

        FillControlValues()

        Me.m_IsLoaded = True
    End Sub

    ''' <summary>
    ''' Replaces the working copy with a clone of the supplied data, shows it, and persists it only
    ''' when it is marked executed.
    ''' </summary>
    Public Sub UpdateData(ByVal Data As STSPrint.structures.struct_VT_BURDEN)
        Try
            Me.m_DummyData = Data.Clone

            FillControlValues()
            If Me.m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then Save()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region


#End Region

#Region "Test values"

    ''' <summary>
    ''' Runs for the frequency, the test voltage and the range; it is ignored while the control is
    ''' loading.
    ''' </summary>
    Private Sub rtxtTestNominals_Validate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestFrequency.Validated, txtTestV.Validated, cmbTestRange.SelectedIndexChanged
        If Not m_IsLoaded Then Exit Sub
        CheckLimits()
    End Sub

    Private Sub CheckLimits()
        Try
            ' Saves first so m_DummyData holds the range and frequency just chosen.
            Me.SaveControlValues()

            Dim dmax As Double = 0

            ' The two AC ranges get their limit from ranges.GetMaxOutput at the test frequency;
            ' for any other range dmax stays 0.
            Select Case m_DummyData.TestRange
                Case STSPrint.CommonEnums.RANGE_OUTPUTS.AC_140V_
                    dmax = ranges.GetMaxOutput(STSPrint.CommonEnums.RANGE_OUTPUTS.AC_140V_, Me.m_DummyData.TestFrequency, False)

                Case STSPrint.CommonEnums.RANGE_OUTPUTS.AC_70V_
                    dmax = ranges.GetMaxOutput(STSPrint.CommonEnums.RANGE_OUTPUTS.AC_70V_, Me.m_DummyData.TestFrequency, False)
            End Select

            txtTestV.PT_TxtMaxValue = dmax

            ' A test voltage above the limit is clamped to it and shown again. For example, with
            ' dmax = 120 and TestV = 130, TestV becomes 120.
            If m_DummyData.TestV > dmax Then
                m_DummyData.TestV = dmax

                SetTextBoxValue(txtTestV, m_DummyData.TestV, "V", True)
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region


    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        ' For instrument models 5 and 6, a warning is shown and the test is not started.
        If MDGlobal.g_fMain.instrumentModel = 5 Or MDGlobal.g_fMain.instrumentModel = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        StartTest()
    End Sub

    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

    Private Sub cmbMeasCCOutput_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMeasCCOutput.SelectedIndexChanged
        Try

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub gboTestValues_Enter(sender As System.Object, e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
End Class
