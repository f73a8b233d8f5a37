' Edits and runs a voltage-transformer ratio test whose secondary side is read as IEC 61850-9
' sampled values. The control keeps a working copy (m_DummyData) of the test chosen by
' PlanTestIndex. That copy comes from the shared database m_MyData, or from defaults plus the
' first VT header; UpdateUI shows it and SaveValues reads it back before it is written into
' m_MyData and persisted through Owner. Starting a test hands a temporary database to the TCP
' protocol, whose callback reloads the working copy and starts a packet capture through FrmMain.
' Two timers then end the capture after the acquisition time and poll until the captured CSV can
' be sent to the device.
Imports STSPrint.CommonEnums
Imports STSPrint.structures
Imports STSPrint.MDDatabase
Imports ProtocolEnums
Imports STSPrint

Imports NLog
Public Class ucVTRatioIEC9

    ''' <summary>
    ''' Logger for diagnostic messages
    ''' </summary>
    Private Shared log As Logger = LogManager.GetCurrentClassLogger()

#Region "Membri di classe"
    ''' <summary>
    ''' Database this control edits; it must be set before PlanTestIndex or Init, because PlanTest
    ''' and ResetDummyData read test plans and headers from it.
    ''' </summary>
    Friend Property PT_MyData() As structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As structDatabase)
            m_MyData = value
        End Set
    End Property
    ''' <summary>
    ''' False while controls are being refilled; cmbNomVPrimType_SelectedIndexChanged and
    ''' CheckLimits exit early in that state so events raised during loading don't write half-loaded
    ''' values back.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_MyData As structDatabase ' Database di comodo
    ''' <summary>
    ''' Working copy of the current test; edits stay here until SaveControlValues hands it to
    ''' m_MyData.SaveTest.
    ''' </summary>
    Private m_DummyData As struct_VT_IEC9 ' Tabella di comodo
    ''' <summary>
    ''' Passed through g_fMain in btnHelp_Click to get the image shown by FrmHelpImage.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME As String = "VT - Ratio IEC9.jpg"
    Public Event EventUserControlValidated(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Index into m_MyData.VT_TestPlan, read by PlanTest.
    ''' </summary>
    Private m_TestPlanIndex As Integer
#End Region ' Membri di classe

#Region "Gestione UserControl"

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            ' The order matters: PlanTest reads m_TestPlanIndex, so the index is stored before
            ' ResetDummyData, and m_IsLoaded stays False until the controls and buttons are
            ' refreshed.
            m_IsLoaded = False

            m_TestPlanIndex = Value

            ResetDummyData()

            FillControlValues()

            RefreshControlsByProtocol()

            m_IsLoaded = True

        End Set
    End Property

    ' Imposta il UserControl ai cambiamenti delle opzioni
    Private Sub ChangeUserControlMessages()

        ' Procedure names are pushed on gcNomProc here and popped at Gest_Exit, so every exit path
        ' must pass through the pop.
        gcNomProc.Add("ucVTRatioIEC9:ChangeUserControlMessages")
On Error GoTo Gest_Error


Gest_Exit:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub '				EXIT PROCEDURE

Gest_Error:
        ' A GestError result of 1 retries the failing statement, 2 continues after it, and any
        ' other value leaves through Gest_Exit.
        nGestError = GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        Else
            GoTo Gest_Exit
        End If
    End Sub
    ' Imposta il UserControl in base al tipo di form
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucVTRatioIEC9:SetUserControlLayout")
On Error GoTo Gest_Error

        ' Editing in PnlVTRatio is allowed only when the database header is not marked read-only.
        Call EnableControls(PnlVTRatio, Not m_MyData.FileHeader.ReadOnly_)


Gest_Exit:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub '				EXIT PROCEDURE

Gest_Error:
        nGestError = GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        Else
            GoTo Gest_Exit
        End If
    End Sub
    ' Inizializzazione controlli con caricamento dati
    Private Sub FillControlValues()
        gcNomProc.Add("ucVTRatioIEC9:FillControlValues")
On Error GoTo Gest_Error

        UpdateUI(m_DummyData)
        ' While the device is running, the tap buttons are left to RefreshControlsByProtocol,
        ' which disables both.
        If Not IsRunningLevel Then CheckTap()

Gest_Exit:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub '				EXIT PROCEDURE

Gest_Error:
        nGestError = GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        Else
            GoTo Gest_Exit
        End If
    End Sub

    Private Sub CheckLicense()
        gcNomProc.Add("ucVTRatioIEC9:CheckLicense")
On Error GoTo Gest_Error

        ' Without a valid base license the test buttons are hidden, not just disabled;
        ' RefreshControlsByProtocol calls this again on every refresh.
        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid

Gest_Exit:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub '				EXIT PROCEDURE

Gest_Error:
        nGestError = GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        Else
            GoTo Gest_Exit
        End If

    End Sub

    ' Gestione EVENTI del UserControl
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        gcNomProc.Add("ucVTRatioIEC9:EventLoad_UserControl")
On Error GoTo Gest_Error
        log.Debug("ucVTRatioIEC9 - Istanziato")
        m_IsLoaded = False

        ' Controllo Valore Licenza
        CheckLicense()

        ' Traduzione del Form corrente
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        ' Imposta il layout del UserControl
        SetUserControlLayout()

        ' Aggiorna messaggi del UserControl
        ChangeUserControlMessages()

        ' The capture window is one interval of tmrEndCapture, taken from the
        ' StreamAcquisitionTime setting; the timer stays stopped until StartIEC9Capture starts it.
        tmrEndCapture.Stop()
        tmrEndCapture.Interval = My.Settings.StreamAcquisitionTime

        m_IsLoaded = True
Gest_Exit:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub '				EXIT PROCEDURE

Gest_Error:

        nGestError = GestError(False)

        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        Else
            GoTo Gest_Exit
        End If

    End Sub
    ''' <summary>
    ''' Forwards the control's own Validated event to the host.
    ''' </summary>
    Private Sub EventValidated_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        RaiseEvent EventUserControlValidated(sender, e)
    End Sub
    Private Sub rtxtTestNominals_Validate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestV.Validated, txtTestFrequency.Validated
        ' A new test voltage or frequency can change the allowed maximum, so the limits are
        ' checked again.
        CheckLimits()
    End Sub
#End Region ' Gestione UserControl

#Region "Gestione schermata"
    Private Sub txtNomVPrimary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomVPrimary.Validated
        Try
            m_DummyData.NomVPrimary = txtNomVPrimary.PT_TxtValue
            ' Reuses the combo handler so that the primary type is saved together with the new
            ' primary voltage; that handler does nothing before loading finishes.
            cmbNomVPrimType_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub cmbNomVPrimType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNomVPrimType.SelectedIndexChanged
        Try
            ' LoadComboVPrimType and SetComboVPrimType in UpdateUI raise this event while
            ' m_IsLoaded is False.
            If Not m_IsLoaded Then Exit Sub
            m_DummyData.NomVPrimType = cmbNomVPrimType.SelectedIndex
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' For type LN_ the entered primary is divided by √3 (20000 V gives about 11547 V); LL_ uses it
    ''' unchanged, and any other type leaves 0. The ratio stays 0 unless NomVSec is non-zero, and an
    ''' exception is reported and also returns 0.
    ''' </summary>
    Private Function CalculateNominalRatio() As Double
        Dim Ratio As Double = 0

        Try
            ' Nominal primary voltage
            Dim NomVPrim As Double = 0

            ' Nominal secondary voltage
            Dim NomVSec As Double = 0

            Select Case m_DummyData.NomVPrimType
                Case NOMINAL_VOLTAGE.LN_
                    NomVPrim = m_DummyData.NomVPrimary / Math.Sqrt(3)
                Case NOMINAL_VOLTAGE.LL_
                    NomVPrim = m_DummyData.NomVPrimary
            End Select

            If NomVSec <> 0 Then Ratio = NomVPrim / NomVSec

        Catch ex As Exception

            g_fMain.ManageInternalError(ex)

        End Try
        Return Ratio
    End Function

#End Region

#Region "Gestione dati"
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucVTRatioIEC9:btnHelp_Click")
On Error GoTo Gest_Error
        Dim f As New FrmHelpImage

        ' The help image path is obtained by indexing g_fMain with the image file name.
        f.Filename = g_fMain(HELP_IMAGE_FILENAME)
        f.ShowDialog()
        f.Dispose()
        ' On success this handler pops the name stack itself; on error the pop at the end runs
        ' only when GestError returns neither 1 nor 2.
        gcNomProc.Remove(gcNomProc.Count)
Exit Sub '				EXIT PROCEDURE

Gest_Error:
        nGestError = GestError(False)
        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        End If
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private m_FormResult As FrmResult
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property
    ''' <summary>
    ''' FormParent is converted to FrmResult at run time; Save and SaveOnlyCurrentChange need Owner
    ''' set here first.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Me.Owner = FormParent
        ResetDummyData()
    End Sub

    ''' <summary>
    ''' A plan entry holds at most one test. If it has an ordinal key, the first stored test is
    ''' cloned. Otherwise the defaults are cloned and seeded with the primary voltage, its type and
    ''' the IEC 61850-9 stream settings from the first VT header.
    ''' </summary>
    Private Sub ResetDummyData()
        If PlanTest.OrdinalKey.Length > 0 Then
            m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), struct_VT_IEC9).Clone
        Else
            m_DummyData = def_VTRATIOIEC9.Clone
            ' VT_Header(0) must exist; the first header is the only one used for nominals here and
            ' for the polarity tolerance in CalcResults.
            m_DummyData.NomVPrimary = m_MyData.VT_Header(0).PrimaryVoltage
            m_DummyData.NomVPrimType = m_MyData.VT_Header(0).VPrimType
            m_DummyData.NominalIEC61850_9 = m_MyData.VT_Header(0).NominalIEC61850_9.Clone
        End If
    End Sub

    ''' <summary>
    ''' Keeps the one-test-per-entry rule in the UI: Add is enabled only when no test is stored, and
    ''' Remove only when one is.
    ''' </summary>
    Public Sub CheckTap()

        If PlanTest.OrdinalKey.Length > 0 Then
            btnAddTap.Enabled = False
            BtnRemoveTap.Enabled = True
        Else
            btnAddTap.Enabled = True
            BtnRemoveTap.Enabled = False
        End If
    End Sub

    Public Sub Save()

        ' SaveControlValues writes into m_MyData only when the device is not running; Owner then
        ' persists the whole database.
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub
    Public Sub SaveOnlyCurrentChange()

        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

#Region "Gestione dati"
    ''' <summary>
    ''' Reads Item without changing it; the combos are reloaded before each selection so the lists
    ''' match m_MyData.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As struct_VT_IEC9)
        Call SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        Call SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        SetTextBoxValue(txtNomVPrimary, Item.NomVPrimary, "V", True)
        LoadComboVPrimType(cmbNomVPrimType)
        SetComboVPrimType(cmbNomVPrimType, Item.NomVPrimType)

        ' Lista delle portate in uscita
        LoadComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.VT_RATIO, m_MyData)
        ' seleziona la portata in uscita
        SetComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.VT_RATIO, Item.TestRange, m_MyData)

        ' The test voltage is not overwritten while a test runs or while the user is typing in it,
        ' so a value being prepared for a resend with Enter survives a refresh.
        If Not IsRunningLevel And Not txtTestV.Focused Then SetTextBoxValue(txtTestV, Item.TestV, "V", True)
        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)

        SetTextBoxValue(txtMeasVPrimary, Item.MeasVPrimary, "V", True)
        SetTextBoxValue(txtMeasVSecondary, Item.MeasVSecondary, "V", True)
        SetTextBoxValue(txtMeasVSecondaryAngle, Item.MeasVSecondaryAngle, "°", True)

        SetTextBoxValue(txtResCorrectedVSec, Item.ResCorrectedVSec, "V", True)
        SetTextBoxValue(txtResRatio, Item.ResRatio, "", True)
        ' Polarità
        txtResPolarity.Text = GetPolarityDesc(Item.ResPolarity)
        ' Errore percentuale del rapporto
        SetTextBoxValue(txtResErrorPer100, Item.ResErrorPer100, "%", False)

        txtMacSender.Text = Item.NominalIEC61850_9.MACAddressDestination
        txtMacReceiver.Text = Item.NominalIEC61850_9.MACAddressDestination
        txtSVID.Text = Item.NominalIEC61850_9.svID
        txtChannel.Text = Item.NominalIEC61850_9.Stream

    End Sub

    ''' <summary>
    ''' Mirror of UpdateUI for the editable and result fields; NominalIEC61850_9 is not read back,
    ''' so stream settings change only through ResetDummyData or the device callback.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As struct_VT_IEC9)
        Item.Evaluation.execution = GetLblExecuted(lblExecuted)
        Item.Evaluation.evaluated = GetLblEvaluated(lblEvaluated)

        Item.NomVPrimary = txtNomVPrimary.PT_TxtValue
        Item.NomVPrimType = cmbNomVPrimType.SelectedIndex
        ' The selected combo index is turned back into a range value, the reverse of
        ' SetComboOutputsHIGHIAC.
        Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.VT_RATIO, m_MyData) ' Range in uscita
        Item.TestV = txtTestV.PT_TxtValue
        Item.TestFrequency = txtTestFrequency.PT_TxtValue

        Item.MeasVPrimary = txtMeasVPrimary.PT_TxtValue
        Item.MeasVSecondary = txtMeasVSecondary.PT_TxtValue
        Item.MeasVSecondaryAngle = txtMeasVSecondaryAngle.PT_TxtValue

        Item.ResCorrectedVSec = txtResCorrectedVSec.PT_TxtValue
        Item.ResRatio = txtResRatio.PT_TxtValue
        ' Polarità
        Item.ResPolarity = GetPolarityValue(txtResPolarity.Text)
        Item.ResErrorPer100 = txtResErrorPer100.PT_TxtValue

    End Sub
    ' Salvataggio tabella
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")
On Error GoTo Gest_Error

        SaveValues(m_DummyData)

        ' During a run only the working copy is updated; StartTest and the Enter handler then
        ' build a temporary database from it instead.
        If Not IsRunningLevel Then m_MyData.SaveTest(PlanTest.testtype, m_DummyData)

Gest_Exit:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub '				EXIT PROCEDURE

Gest_Error:

        nGestError = GestError(False)

        If nGestError = 1 Then
            Resume
        ElseIf nGestError = 2 Then
            Resume Next
        Else
            GoTo Gest_Exit
        End If
    End Sub

#End Region

#End Region ' Gestione schermata

    ''' <summary>
    ''' Looked up on every access, so it always follows the current PlanTestIndex and m_MyData.
    ''' </summary>
    Public ReadOnly Property PlanTest() As struct_Testplan
        Get
            Return m_MyData.VT_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING
        End Get
    End Property

    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' Se la prova c'è, fa l'uscita anticipata

        If PlanTest.OrdinalKey.Length > 0 Then Exit Sub

        '-> Aggiunta Tabella
        m_MyData.AddTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex), m_DummyData)

        CheckTap()

        Save()
    End Sub

    Private Sub BtnRemoveTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveTap.Click
        Try
            m_MyData.RemoveTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex))
            ' The working copy is rebuilt through ResetDummyData, which takes its default branch
            ' once the plan entry has no ordinal key.
            ResetDummyData()
            FillControlValues()
            Save()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim f As New FrmEvaluation

        ' The dialog edits a copy of the evaluation; it is kept only on OK and is saved only when
        ' the working copy has a positive ordinal key.
        f.Evaluation = m_DummyData.Evaluation
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_DummyData.Evaluation = f.Evaluation
            UpdateUI(m_DummyData)
            If m_DummyData.OrdinalKey > 0 Then Save()
        End If
        f.Dispose()
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click

        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), _
                           g_fMain.Translations.GetString("messageBoxWarningCaption", ""), _
                           MessageBoxButtons.OKCancel, _
                           MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then

            ' After confirmation only result fields, their validity and the evaluation are reset
            ' to defaults; nominals, test settings and measured values are kept.
            m_DummyData.ResCorrectedVSec = def_VTRATIOIEC9.ResCorrectedVSec
            m_DummyData.ResErrorPer100 = def_VTRATIOIEC9.ResErrorPer100
            m_DummyData.ResPolarity = def_VTRATIOIEC9.ResPolarity
            m_DummyData.ResRatio = def_VTRATIOIEC9.ResRatio
            m_DummyData.ResultValidity = def_VTRATIOIEC9.ResultValidity
            m_DummyData.Evaluation = def_VTRATIOIEC9.Evaluation

            UpdateUI(m_DummyData)
            Save()
        End If
    End Sub

#Region "Gestione risultati"
    Private Sub chkManualReading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtMeasVSecondary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMeasVSecondary.Validated
        Try
            m_DummyData.MeasVSecondary = txtMeasVSecondary.PT_TxtValue

            ' Results are recomputed only when the secondary measurement is validated, not when
            ' the primary measurement or angle changes.
            CalcResults()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ' Calcolo del rapporto
    Private Sub CalcResults()
        ' NomVPrim is derived as in CalculateNominalRatio. The results are left unchanged unless
        ' both measurements are non-zero, which avoids division by zero. Example: 11547 V primary
        ' and 100 V secondary give a ratio of 115.47.
        Try
            ' Nominal primary voltage
            Dim NomVPrim As Double = 0

            ' Nominal secondary voltage
            Dim NomVSec As Double = 0

            Select Case m_DummyData.NomVPrimType
                Case NOMINAL_VOLTAGE.LN_
                    NomVPrim = m_DummyData.NomVPrimary / Math.Sqrt(3)
                Case NOMINAL_VOLTAGE.LL_
                    NomVPrim = m_DummyData.NomVPrimary
            End Select

            If m_DummyData.MeasVSecondary = 0 Or m_DummyData.MeasVPrimary = 0 Then Return

            'Calcola il rapporto
            m_DummyData.ResRatio = m_DummyData.MeasVPrimary / m_DummyData.MeasVSecondary
            SetTextBoxValue(txtResRatio, m_DummyData.ResRatio, "", True)

            m_DummyData.ResCorrectedVSec = NomVSec * NomVPrim / m_DummyData.MeasVPrimary
            SetTextBoxValue(txtResCorrectedVSec, m_DummyData.ResCorrectedVSec, "V", True)

            ' Ratio and polarity are marked valid once both measurements exist, before polarity
            ' itself is judged.
            m_DummyData.ResultValidity.Ratio.Validity = VALIDITY_.VALID_
            m_DummyData.ResultValidity.Polarity.Validity = VALIDITY_.VALID_

            m_DummyData.ResPolarity = POLARITY_.NOT_VALID_

            Dim IPhase As Double

            ' Legge la tolleranza di polarità
            IPhase = m_MyData.VT_Header(0).Tolerances.TolPolarity

            ' Calcolo della polarità
            If Math.Abs(m_DummyData.MeasVSecondaryAngle) < IPhase Then
                m_DummyData.ResPolarity = POLARITY_.OK_
            Else
                m_DummyData.ResPolarity = POLARITY_.KO_
            End If
            ' Polarità
            txtResPolarity.Text = GetPolarityDesc(m_DummyData.ResPolarity)


        Catch ex As Exception

            g_fMain.ManageInternalError(ex)

        End Try
    End Sub

#End Region


    Private Sub CheckLimits()
        Try
            ' SaveControlValues runs first so TestRange and TestFrequency reflect the controls.
            ' Any range other than the 500 V and 1 kV ones uses the 2 kV limit. If the maximum is
            ' 480 V, a test voltage of 600 V is clamped to 480 V and redisplayed.
            If Not m_IsLoaded Then Exit Sub

            Call SaveControlValues()
            Dim MaxOutput As Double = 0

            Select Case m_DummyData.TestRange
                Case RANGE_OUTPUTS.AC_500V_
                    MaxOutput = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)
                Case RANGE_OUTPUTS.AC_1kV_
                    MaxOutput = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestFrequency, False)
                Case Else
                    MaxOutput = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)
            End Select

            txtTestV.PT_TxtMaxValue = MaxOutput

            If m_DummyData.TestV > MaxOutput Then
                m_DummyData.TestV = MaxOutput
                SetTextBoxValue(txtTestV, m_DummyData.TestV, "V", True)
            End If


        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ' Gestione eventi KeyDown
#Region "Gestione eventi KeyDown"
    Private Sub txtTestI_EventKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestV.EventKeyDown
        Try
            ' Enter resends the test only while the device is running, which lets the test voltage
            ' be changed during a run.
            If (e.KeyCode = Keys.Enter) AndAlso IsRunningLevel Then
                SaveControlValues()

                ' The working copy is passed boxed and read back, so any change CreateDummyTest
                ' makes to it reaches m_DummyData.
                Dim dummy As Object = m_DummyData
                Dim _dummyDB As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, dummy)
                m_DummyData = dummy

                g_fMain.TCPProtocol.ResendTest(_dummyDB)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
#End Region

#Region "Gestione pulsanti"

    ''' <summary>
    ''' Without remote control Start and Stop are disabled. With it, the device state sets the
    ''' buttons. In RUNTEST the tap, Clear and Evaluate buttons are shut off, and the level decides
    ''' the rest: only RUNNING flashes and enables Stop, and only after run-test has been pressed,
    ''' while TYPE also locks the body.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            ' Controlla se il PC è collegato allo strumento
            If Not g_fMain.RemoteControl Then
                ' PC non collegato
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                ' EnableBodyControl may still lock the body if the test is already executed.
                EnableBodyControl(True)
                CheckTap()
                Exit Sub
            End If

            Select Case g_fMain.TCPProtocol.Device.State
                Case DeviceState.IDLE
                    UcFlash1.IsFlashOn = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    EnableBodyControl(True)
                    CheckTap()
                Case DeviceState.NOT_CONNECTED
                    CheckTap()
                Case DeviceState.RUNTEST
                    btnAddTap.Enabled = False
                    BtnRemoveTap.Enabled = False
                    ' Nasconde il tasto Clear Result
                    btnClear.Visible = False
                    btnEvaluate.Visible = False
                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case DeviceLevel.START
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                        Case DeviceLevel.RUNNING
                            UcFlash1.IsFlashOn = True
                            btnStart.Enabled = False
                            If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                btnStop.Enabled = True
                            Else
                                btnStop.Enabled = False
                            End If
                        Case DeviceLevel.RUNTEST
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                        Case DeviceLevel.TEST
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                        Case DeviceLevel.TYPE
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            EnableBodyControl(False)
                    End Select
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StartTest()
        Try
            ' Clearing IsCapturing lets the first device callback of this run start a new capture.
            IsCapturing = False
            SaveControlValues()

            Dim dummy As Object = m_DummyData
            Dim _dummyDB As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, dummy)
            m_DummyData = dummy

            ' Esecuzione prova sullo strumento remoto
            If g_fMain.TCPProtocol.Device.State <> DeviceState.IDLE Then Exit Sub

            g_fMain.TCPProtocol.StartTest(_dummyDB, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)

            DisableAllButton()
            EnableBodyControl(False)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub


    Private Sub StopTest()
        ' Stopping has effect only at RUNNING level; it ends the test plan, both capture timers
        ' and the capture itself.
        If g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
            tmrEndCapture.Stop()
            tmrPollingIEC9.Stop()
            FrmMain.eth_stopcapture()

        End If
    End Sub

    ' Richiamata correttamente
    Private Sub DeviceValuesCallback( _
        ByVal Database As structDatabase, _
        ByVal responceGetMeasure As ResponseValueGetMeasure, _
        ByVal KeepValueEnable As Boolean)

        ' Start Capture
        StartIEC9Capture()

        m_IsLoaded = False

        ' La prova viene fatta solo su una ripetizione di taratura
        Dim P_OrdinalKEy As Integer = m_DummyData.OrdinalKey

        ' Copia database
        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = P_OrdinalKEy

        If responceGetMeasure = ResponseValueGetMeasure.HighLight Then
            'Se i valori sono da spuntare, al primo giro salva addTap
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                FillControlValues()
                If PlanTest.OrdinalKey.Length = 0 Then
                    BtnAddTap_Click(Nothing, Nothing)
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
    ''' An executed test forces every input off, whatever is requested. When the test is not
    ''' executed, the secondary measurement box is always disabled. Clear and Evaluate are shown
    ''' only for executed tests.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                enable = False
            Else
                txtMeasVSecondary.Enabled = False
            End If

            gboNominals.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtTestV.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable

            txtMeasVPrimary.Enabled = enable
            txtMeasVSecondaryAngle.Enabled = enable

            gboResults.Enabled = enable

            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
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
        ' These two instrument models are refused with a message and no test is started.
        If g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Me.StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Me.StopTest()
    End Sub

    ''' <summary>
    ''' While running, asks the device to keep the current values and blocks the buttons until the
    ''' next refresh.
    ''' </summary>
    Private Sub btnKeepValues_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the state-driven re-enabling to RefreshControlsByProtocol.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnAddTap.Enabled = False
            BtnRemoveTap.Enabled = False
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub


    ' DLL - START Capture
    Private dllIdOperation As Integer = 0
    ''' <summary>
    ''' Path without extension; ".csv" is appended for the captured packets and ".log" for the
    ''' capture log.
    ''' </summary>
    Private dllCapturedFileName As String
    ''' <summary>
    ''' Set when a capture starts and cleared only by StartTest, so repeated device callbacks don't
    ''' restart the capture.
    ''' </summary>
    Private IsCapturing As Boolean = False
    Private IsProcessing As Boolean = False

    Private Sub StartIEC9Capture()
        Try
            ' A second start within the same run is ignored.
            If IsCapturing Then Return

            IsCapturing = True

            tmrPollingIEC9.Stop()
            tmrEndCapture.Stop()

            ' If cartella C:\xtest\PADS\IEC9 non esiste --> crearla
            If Not IO.Directory.Exists(Constants.IEC9_FOLDER) Then IO.Directory.CreateDirectory(Constants.IEC9_FOLDER)

            ' path + nome file
            Dim FilenameConfig As String = IO.Path.Combine(Constants.IEC9_FOLDER, "Streams.csv")

            ' Colons and dots in the time are replaced so the name is a valid file name, for
            ' example "Packets 10_15_32".
            dllCapturedFileName = IO.Path.Combine(Constants.IEC9_FOLDER, "Packets " & DateTime.Now.ToLongTimeString().Replace(":", "_").Replace(".", "_"))

            log.Debug("dllCapturedFileName = {0}", dllCapturedFileName)
            log.Debug("Pronto a chiamare eth_start_capture")

            ' --------> CHIAMATA DLL PROTECTION
            dllIdOperation = FrmMain.eth_start_capture( _
             m_DummyData.NominalIEC61850_9.AdapterID, _
             FilenameConfig, _
             m_DummyData.NominalIEC61850_9.Number, _
             dllCapturedFileName + ".csv", _
             dllCapturedFileName + ".log")
            log.Debug("Effettuata chiamata a eth_start_capture - AdapterID = {0}; filename = {1}; Number = {2}; Out = {3}; Log = {4}; dllIdOperation = {5}", m_DummyData.NominalIEC61850_9.AdapterID, FilenameConfig, m_DummyData.NominalIEC61850_9.Number, dllCapturedFileName + ".csv", dllCapturedFileName + ".log", dllIdOperation)


            ' Polling checks progress while the end timer limits the capture to the acquisition
            ' time.
            tmrPollingIEC9.Start()
            tmrEndCapture.Start()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub tmrPollingIEC9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPollingIEC9.Tick
        Try

            ' The timer is stopped on each tick so a slow completion call cannot overlap the next
            ' tick; only some results restart it.
            tmrPollingIEC9.Stop()

            ' ---------> CHIAMATA DLL PROTECTION
            Dim returnValue_operationCompletion As Integer = FrmMain.eth_operation_completion(Me.dllIdOperation)
            log.Debug("Effettuata chiamata a eth_operation_completion - dllIdOperation = {0}, res = {1}", Me.dllIdOperation, returnValue_operationCompletion)

            Select Case returnValue_operationCompletion
                ' Codes 0, 5 and 6 keep polling; 7 reads and sends the file and then stops
                ' polling; 8 reports an error and stops the capture; any other code stops polling
                ' without a message.
                Case 0, 5
                    log.Debug("CAPTUREINPROGRESS - Restart timer tmrPollingIEC9")

                    tmrPollingIEC9.Start()

                Case 6
                    log.Debug("CAPTURECOMPLETED - Restart timer tmrPollingIEC9")

                    tmrPollingIEC9.Start()

                Case 7
                    log.Debug("File pronto")

                    Dim fileContent As String

                    ' dllCapturedFileName is already rooted in IEC9_FOLDER, so Path.Combine
                    ' returns it unchanged with ".csv" appended.
                    Dim filedata As String = IO.Path.Combine(Constants.IEC9_FOLDER, dllCapturedFileName + ".csv")

                    Using reader As IO.StreamReader = New IO.StreamReader(filedata)
                        fileContent = reader.ReadToEnd()
                    End Using

                    ' An empty packet file is only logged and is not sent to the device.
                    If Not String.IsNullOrEmpty(fileContent) Then
                        log.Debug("File letto, pronto a chiamare SendIEC9 per inviare il file")
                        g_fMain.TCPProtocol.SendIEC9(MODULE_ID.VT_RATIO_POLARITY_IEC9, fileContent)
                    Else
                        log.Debug("File pacchetti NULL o vuoto")
                    End If

                Case 8
                    MessageBox.Show("Error packets reading", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    ' ----------> STOP TIMER ATTESA PACCHETTI TEMPO DI ACQUSIZIONE
                    tmrEndCapture.Stop()
                    'errore nella lettura

                    ' ---------> CHIAMATA DLL PROTECTION
                    FrmMain.eth_stopcapture()

                Case Else
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try


    End Sub


    'DLL - STOP Capture dopo Tempo di Acquisizione
    Private Sub tmrEndCapture_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrEndCapture.Tick
        ' Fires once per capture; stopping the capture yields the operation id that polling then
        ' waits on until the file is ready.
        tmrEndCapture.Stop()

        log.Debug("Tempo d'acquisizione pacchetti terminato. Stop a timer tmrEndCapture")


        log.Debug("Pronto a chiamare eth_stopcapture")
        ' ----------------> CHIAMATA DLL PROTECTION
        Me.dllIdOperation = FrmMain.eth_stopcapture()

        log.Debug("Effettuata chiamata a eth_stopcapture - dllIdOperation = {0}", Me.dllIdOperation)

        tmrPollingIEC9.Start()
        log.Debug("Riavviato timer tmrPollingIEC9")

    End Sub


#End Region  ' Gestione pulsanti
    Private Sub gboTestValues_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
End Class
