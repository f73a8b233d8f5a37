' Edits and runs one secondary-side CT burden test, one tap at a time, for a chosen entry of the
' CT test plan. Setting PlanTestIndex loads the tap numbers that already hold a stored test,
' copies the selected tap's stored entry (or defaults) into a working copy, and draws the controls
' from it. SaveControlValues writes the control values back into the shared database structure,
' and Save hands that structure to the owning result form. StartTest sends a one-test database to
' the device, whose measurements return through DeviceValuesCallback. m_IsLoaded is cleared while
' controls are filled from code so that tap-combo events neither save nor reload mid-update.
Option Compare Text
Option Explicit On
Imports System.Math
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.defaults
Imports STSPrint.CommonEnums

Public Class ucCTBurdenSS
    ''' <summary>
    ''' False while controls are being filled from code; the tap combo handler ignores changes while
    ''' it is False.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' 1-based tap number being edited; the tap combo shows it at index m_LastSelectedTap - 1.
    ''' </summary>
    Private m_LastSelectedTap As Integer = 1
    ''' <summary>
    ''' Tap numbers of the current plan entry that have a stored test, used to decide whether Add or
    ''' Remove applies.
    ''' </summary>
    Private m_TapsIdxs() As Integer
    Private m_MyData As structDatabase
    ''' <summary>
    ''' Working copy of the displayed tap's test; every control reads from and writes to this, and
    ''' it reaches m_MyData only through SaveControlValues.
    ''' </summary>
    Private m_DummyData As struct_CT_BURDEN
    Private m_TestPlanIndex As Integer
    Private m_ManualTest As struct_CT_BURDEN
    ''' <summary>
    ''' Result form that receives the database on Save and SaveOnlyCurrentChange.
    ''' </summary>
    Private m_FormResult As FrmResult

    Sub New()
        InitializeComponent()
        ' gcNomProc is the shared stack of procedure names that every error-handled method here
        ' pushes on entry and pops on exit, so it must exist before any of them runs.
        If gcNomProc Is Nothing Then gcNomProc = New Collection
    End Sub

    Friend Property PT_MyData() As structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal Value As structDatabase)
            m_MyData = Value
        End Set
    End Property

    Public Property PT_TapsIdxs() As Integer()
        Get
            Return m_TapsIdxs
        End Get
        Set(ByVal Value As Integer())
            m_TapsIdxs = Value
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            ' The load flag is dropped first so that setting the tap combo during the refill does
            ' not trigger a save of the previous entry's values.
            m_IsLoaded = False
            m_TestPlanIndex = Value
            ' The tap list starts empty and is rebuilt for the new plan entry before
            ' ResetDummyData, which reads PlanTest and m_LastSelectedTap to pick the stored test.
            m_TapsIdxs = New Integer() {}
            m_MyData.FillTapsArray(Me.PlanTest, m_TapsIdxs, m_LastSelectedTap)
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucCTBurdenSS:ChangeUserControlMessages", Nothing, Nothing, Nothing)
        On Error GoTo CatchException

        GoTo ExitProc
' GestError's return picks the recovery: 1 retries the failing statement with Resume, 2 continues
' after it with Resume Next, 0 falls through to ExitProc, which pops this method's name from
' gcNomProc.
CatchException:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucCTBurdenSS:SetUserControlLayout", Nothing, Nothing, Nothing)
        On Error GoTo CatchException
        ' A read-only file disables the whole panel, so no value can be edited.
        EnableControls(Me.PnlCTBurdernSS, Not m_MyData.FileHeader.ReadOnly_)
        GoTo ExitProc
CatchException:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub FillControlValues()
        gcNomProc.Add("ucCTBurdenSS:FillControlValues", Nothing, Nothing, Nothing)
        On Error GoTo CatchException
        ' UpdateUI clears and restores m_IsLoaded itself, so the combo events raised here are
        ' ignored.
        UpdateUI(m_DummyData)
        ' Outside a running test the Add/Remove buttons follow whether the tap is stored; while
        ' running they keep the state set by the protocol refresh.
        If Not IsRunningLevel Then Me.CheckTap() : GoTo ExitProc
        GoTo ExitProc
CatchException:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Linear search over the stored tap numbers; a Nothing array counts as no taps.
    ''' </summary>
    Private Function CheckTapNrIsDefined(ByVal TapIdx As Integer) As Boolean
        If m_TapsIdxs Is Nothing Then Return False
        For i As Integer = m_TapsIdxs.GetLowerBound(0) To m_TapsIdxs.GetUpperBound(0)
            If m_TapsIdxs(i) = TapIdx Then Return True
        Next
        Return False
    End Function

    Private Sub CheckLicense()

        gcNomProc.Add("ucCTBurdenSS:CheckLicense", Nothing, Nothing, Nothing)
        On Error GoTo CatchException

        ' Without a valid base license the run and result buttons are hidden, not just disabled.
        Me.BtnStart.Visible = g_fMain.isBaseLicenseValid
        Me.BtnStop.Visible = g_fMain.isBaseLicenseValid
        Me.btnKeepValues.Visible = g_fMain.isBaseLicenseValid
        Me.btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        Me.btnClear.Visible = g_fMain.isBaseLicenseValid

        GoTo ExitProc
CatchException:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub EventLoad_UserControl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucCTBurdenSS:EventLoad_UserControl", Nothing, Nothing, Nothing)
        On Error GoTo CatchException
        '
        m_IsLoaded = False
        CheckLicense()
        g_fMain.Translations.TranslateControls(Name, Me)
        SetUserControlLayout()
        ChangeUserControlMessages()
        m_IsLoaded = True

        '
        GoTo ExitProc
CatchException:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventSelectedIndexChanged_cmbTaps(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaps.SelectedIndexChanged
        ' Ignores the index changes that UpdateUI and the plan-index setter make from code.
        If Not m_IsLoaded Then Exit Sub
        ' The leaving tap's edits are saved before m_LastSelectedTap moves on; reversing these
        ' steps would store them under the new tap.
        SaveControlValues()
        ' Combo indexes are 0-based and taps 1-based, so index 2 selects tap 3.
        Dim tap As Integer = DirectCast(sender, ComboBox).SelectedIndex + 1
        m_LastSelectedTap = tap
        ResetDummyData()
        FillControlValues()
        Me.RefreshControlsByProtocol()
    End Sub

    Private Sub rTxtTestValues_Validate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestFrequency.Validated, txtTestI.Validated
        ' Saves first, so a clamped current set below stays only in the working copy until the
        ' next save.
        SaveControlValues()
        Dim MaxCurrent As Double = 0.0R

        ' Only a frequency change affects the limit; a current edit is saved as typed.
        If sender Is txtTestFrequency Then

            Me.m_DummyData.TestFrequency = txtTestFrequency.PT_TxtValue

            ' The highest current of the AC_6A_ output depends on frequency; if the new limit is
            ' below the current setting, TestI is lowered to that limit and redisplayed.
            MaxCurrent = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_6A_, m_DummyData.TestFrequency, False)
            txtTestI.PT_TxtMaxValue = MaxCurrent
            If m_DummyData.TestI > MaxCurrent Then
                m_DummyData.TestI = MaxCurrent
                txtTestI.PT_TxtValue = MaxCurrent
                SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
            End If

        End If

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTBurdenSS:btnHelp_Click", Nothing, Nothing, Nothing)
        On Error GoTo CatchException

        Dim fHelpImage As FrmHelpImage
        Dim sNumber As String = String.Empty

        ' An external-input setting other than the two listed leaves sNumber empty, and the image
        ' name then has no number before "V".
        Select Case CType(cmbExternalV.SelectedIndex, EXTERNAL_V)
            Case EXTERNAL_V.V_300V_
                sNumber = "300"
            Case EXTERNAL_V.V_3V_
                sNumber = "3"
        End Select

        fHelpImage = New FrmHelpImage()
        fHelpImage.Filename = g_fMain(String.Format("CT - Burden Secondary Side {0}V input.jpg", sNumber))
        fHelpImage.ShowDialog()

        Exit Sub
CatchException:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
    End Sub

    Public Property Owner() As FrmResult
        Get
            Owner = Me.m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            Me.m_FormResult = Value
        End Set
    End Property

    Public Sub SetTest(ByVal OK As Integer)
        ' A negative result code means nothing is reloaded.
        If OK < 0 Then Exit Sub
        '
        For i As Integer = m_MyData.CT_BurdenSS.GetLowerBound(0) To m_MyData.CT_BurdenSS.GetUpperBound(0)
            If m_MyData.CT_TestPlan(m_TestPlanIndex).ContainsOrdinalKey(m_MyData.CT_BurdenSS(i).OrdinalKey) Then
                m_LastSelectedTap = m_MyData.CT_BurdenSS(i).Tap
            End If
        Next
        '
        FillControlValues()
        '
    End Sub

    Public Sub Init(ByVal FormParent As Object)
        ' The parent is stored as the save target and the working copy is built for the current
        ' plan index and tap.
        Me.Owner = FormParent
        '
        Me.ResetDummyData()
        '
    End Sub

    ''' <summary>
    ''' Reset data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetDummyData()
        Dim bExists As Boolean
        ' The stored entry is cloned so edits to the working copy stay out of m_MyData until
        ' SaveControlValues.
        Me.m_DummyData = CType(Me.m_MyData.GetTestMultiTap(Me.PlanTest, m_LastSelectedTap, bExists), struct_CT_BURDEN).Clone()

        ' With no stored test for this tap, the defaults are used, with nominal secondary current
        ' and burden taken from the first CT header entry and automatic mode on.
        If Not bExists Then
            Me.m_DummyData = defaults.def_CTBSS.Clone
            Me.m_DummyData.NomISecondary = m_MyData.CT_Header(0).SecondaryCurrent
            Me.m_DummyData.NomVARating = m_MyData.CT_Header(0).Burden
            Me.m_DummyData.AutomaticTest = True
        End If

    End Sub

    ''' <summary>
    ''' Exactly one of Add and Remove is enabled: Add when the selected tap has no stored test,
    ''' Remove when it has.
    ''' </summary>
    Public Sub CheckTap()
        If Me.CheckTapNrIsDefined(m_LastSelectedTap) Then
            BtnAddTap.Enabled = False
            BtnRemoveTap.Enabled = True
        Else
            BtnAddTap.Enabled = True
            BtnRemoveTap.Enabled = False
        End If
    End Sub

    Public Sub Save()
        ' Control values are pulled into m_MyData first so the owner saves what is on screen.
        SaveControlValues()
        Me.Owner.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Me.Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    Private Sub UpdateUI(ByRef Item As struct_CT_BURDEN)
        Try
            m_IsLoaded = False

            ' Tap
            LoadComboTaps(Me.cmbTaps, Me.m_MyData.CT_Header)
            ' The tap is selected only when the item's tap lies between 1 and the number of combo
            ' entries; the index used is m_LastSelectedTap - 1.
            If Item.Tap > 0 And Item.Tap < (Me.cmbTaps.Items.Count + 1) Then Me.cmbTaps.SelectedIndex = m_LastSelectedTap - 1

            ' Execute
            SetLblExecuted(lblExecuted, Item.Evaluation.execution)

            ' Evaluate
            SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

            chkAuto.Checked = Item.AutomaticTest

            SetTextBoxValue(txtNomIPrimary, Item.NomIPrimary, "A", True)
            SetTextBoxValue(txtNomISecondary, Item.NomISecondary, "A", True)
            SetTextBoxValue(txtNomVARating, Item.NomVARating, "VA", True)

            LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE, m_MyData)

            SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE, Item.TestRange, m_MyData)

            ' While the test runs, or while the user is typing in the current box, the shown test
            ' current is not overwritten.
            If IsRunningLevel = False And txtTestI.Focused = False Then
                SetTextBoxValue(txtTestI, Item.TestI, "A", True)
            End If

            SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)

            LoadComboExternalV(cmbExternalV)
            SetComboExternalV(cmbExternalV, Item.ExternalV)

            'Measures

            SetTextBoxValue(txtMeasISecondary, Item.MeasISecondary, "A", True)
            SetTextBoxValue(txtMeasVSecondary, Item.MeasVSecondary, "V", True)
            SetTextBoxValue(txtMeasVSecondaryAngle, Item.MeasVSecondaryAngle, "°", True)
            chkMeasVPrimManualInput.Checked = Item.MeasVManualInput

            'Results
            SetTextBoxValue(txtResBurden, Item.ResBurden, "VA", True)
            SetTextBoxValue(txtResPowerFactor, Item.ResPowerFactor, "", True)

            m_IsLoaded = True

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control into Item; the test range, current and frequency then also go to each
    ''' stored burden entry not yet executed and to the defaults, so other taps and new taps share
    ''' the same test settings.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As struct_CT_BURDEN)

        Dim i As Integer
        Item.Evaluation.execution = CType(GetLblExecuted(lblExecuted), EXECUTION_)
        Item.Evaluation.evaluated = CType(GetLblEvaluated(lblEvaluated), EVALUATED_)
        Item.AutomaticTest = chkAuto.Checked
        '
        Item.NomIPrimary = txtNomIPrimary.PT_TxtValue
        Item.NomISecondary = txtNomISecondary.PT_TxtValue
        Item.NomVARating = txtNomVARating.PT_TxtValue
        '
        Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE, m_MyData)
        Item.TestI = txtTestI.PT_TxtValue
        Item.TestFrequency = txtTestFrequency.PT_TxtValue
        '
        Item.ExternalV = GetOutputCTType(cmbExternalV.SelectedIndex)
        '
        Item.MeasISecondary = txtMeasISecondary.PT_TxtValue
        Item.MeasVSecondary = txtMeasVSecondary.PT_TxtValue
        Item.MeasVSecondaryAngle = txtMeasVSecondaryAngle.PT_TxtValue
        Item.MeasVManualInput = chkMeasVPrimManualInput.Checked
        '
        Item.ResBurden = txtResBurden.PT_TxtValue
        Item.ResPowerFactor = txtResPowerFactor.PT_TxtValue
        '
        Try
            For i = m_MyData.CT_BurdenSS.GetLowerBound(0) To m_MyData.CT_BurdenSS.GetUpperBound(0)
                With m_MyData.CT_BurdenSS(i)
                    ' Executed entries keep the settings they were measured with.
                    If .Evaluation.execution <> EXECUTION_.EXECUTED_ Then
                        .TestRange = Item.TestRange
                        .TestI = Item.TestI
                        .TestFrequency = Item.TestFrequency
                    End If
                End With
            Next
            '
            def_CTBSS.TestRange = Item.TestRange
            def_CTBSS.TestI = Item.TestI
            def_CTBSS.TestFrequency = Item.TestFrequency
            '
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SaveControlValues()
        ' Uses the same push/pop of gcNomProc as the other error-handled methods.
        gcNomProc.Add("ucCBHeader:SaveControlValues", Nothing, Nothing, Nothing)
        On Error GoTo CatchException
        SaveValues(m_DummyData)

        ' While the device is running only the working copy is updated; the stored test in
        ' m_MyData stays unchanged.
        If Not IsRunningLevel Then
            m_MyData.SaveTest(Me.PlanTest.testtype, m_DummyData)
        End If
        GoTo ExitProc
CatchException:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddTap.Click
        ' The tap to add is the one shown in the combo, 1-based.
        Dim tap As Integer = Me.cmbTaps.SelectedIndex + 1

        ' Buttons are updated and the database saved only when the tap was actually added.
        If Me.m_MyData.AddTestMultiTap(Me.m_MyData.CT_TestPlan(Me.PlanTestIndex), m_DummyData, m_TapsIdxs, tap, m_LastSelectedTap) Then
            CheckTap()
            Save()
        End If
    End Sub

    Private Sub BtnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveTap.Click
        Dim tap As Integer = Me.cmbTaps.SelectedIndex + 1

        ' After removal the working copy is rebuilt, falling back to defaults when the tap no
        ' longer has a stored test.
        If Me.m_MyData.RemoveTestMultiTap(Me.m_MyData.CT_TestPlan(Me.PlanTestIndex), m_TapsIdxs, tap, m_LastSelectedTap) = True Then
            ResetDummyData()
            FillControlValues()
            Save()
        End If
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim Ev As New FrmEvaluation()
        ' The dialog edits a copy of the evaluation, and the working copy changes only on OK.
        Ev.Evaluation = m_DummyData.Evaluation
        '
        If Ev.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_DummyData.Evaluation = Ev.Evaluation
            UpdateUI(m_DummyData)
            ' The save is skipped when OrdinalKey is not positive.
            If m_DummyData.OrdinalKey > 0 Then
                Save()
            End If
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' After confirmation only the results, their validity and the evaluation go back to
        ' defaults; nominal and test values stay.
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            '
            m_DummyData.ResBurden = def_CTBSS.ResBurden
            m_DummyData.ResPowerFactor = def_CTBSS.ResPowerFactor
            m_DummyData.ResultValidity = def_CTBSS.ResultValidity
            m_DummyData.Evaluation = def_CTBSS.Evaluation
            UpdateUI(m_DummyData)
            Save()
        End If
    End Sub

    Private Sub chkMeasVPrimManualInput_CheckedChanged(sender As Object, e As EventArgs) Handles chkMeasVPrimManualInput.CheckedChanged

    End Sub

    Private Sub txtMeasVSecondary_Validated(sender As Object, e As EventArgs) Handles txtMeasVSecondary.Validated
        Try
            ' A typed secondary voltage is taken straight into the working copy and the results
            ' are recomputed from it.
            m_DummyData.MeasVSecondary = txtMeasVSecondary.PT_TxtValue
            CalcResults()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Burden is scaled from the measured impedance to nominal current: 5 A nominal, 2 V measured
    ''' at 1 A gives 25 × 2 = 50 VA. Power factor is the cosine of the voltage angle in degrees, so
    ''' 60° gives 0.5.
    ''' </summary>
    Private Sub CalcResults()

        Try

            m_DummyData.ResBurden = (m_DummyData.NomISecondary ^ 2) * (m_DummyData.MeasVSecondary / m_DummyData.MeasISecondary)
            SetTextBoxValue(txtResBurden, m_DummyData.ResBurden, "VA", True)

            ' A manual reading has no measured angle, so the power factor is forced to 0 and both
            ' results are marked NOT_VALID_.
            If m_DummyData.MeasVManualInput Then
                m_DummyData.ResultValidity.Burden.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResultValidity.PowerFactor.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResPowerFactor = 0.0
            Else
                m_DummyData.ResultValidity.Burden.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResultValidity.PowerFactor.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResPowerFactor = Math.Cos(m_DummyData.MeasVSecondaryAngle * Math.PI / 180)
            End If

            SetTextBoxValue(txtResPowerFactor, m_DummyData.ResPowerFactor, "", True)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

#Region "Properties"

    Public ReadOnly Property PlanTest() As struct_Testplan
        Get
            ' Indexes the plan with m_TestPlanIndex, so PlanTestIndex must be set before this is
            ' read.
            Return m_MyData.CT_TestPlan(m_TestPlanIndex)
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True only at the RUNNING level; several methods use it to skip saving or UI updates
            ' during a test.
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property
#End Region

#Region "Events"

    Private Sub txtTestI_EventKeyDown(sender As Object, e As KeyEventArgs, Increment As Double) Handles txtTestI.EventKeyDown
        Try
            ' Enter during a running test saves the edits into the working copy, builds a one-test
            ' database from it and resends it, so the device takes the new test current without a
            ' restart.
            If e.KeyCode = Keys.Enter Then
                If IsRunningLevel Then
                    SaveControlValues()
                    Dim newDb As structDatabase = m_MyData.CreateDummyTest(Me.PlanTest.testtype, m_DummyData)

                    g_fMain.TCPProtocol.ResendTest(newDb)
                End If
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try
            ' Only during a running test; controls are then locked.
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                EnableProtocolControls(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The controls are redrawn from the working copy; the framework's own refreshes only repaint.
    ''' </summary>
    Public Shadows Sub Refresh()
        ' UpdateUI runs before the base repaint so it draws current values.
        Me.UpdateUI(m_DummyData)
        MyBase.Refresh()
    End Sub

    Public Sub RefreshControlsByProtocol()
        Try
            '*** license
            CheckLicense()
            ' Without remote control the device cannot be run, so start, stop and keep are
            ' disabled and the test values stay editable.
            If Not g_fMain.RemoteControl Then

                Me.UcFlash1.IsFlashOn = False
                Me.BtnStart.Enabled = False
                Me.BtnStop.Enabled = False
                btnKeepValues.Enabled = False

                EnableProtocolControls(True)
                Me.CheckTap()

            Else

                ' States not listed, and the RUNTEST levels with an empty branch, leave the
                ' controls as they are.
                Select Case g_fMain.TCPProtocol.Device.State

                    Case ProtocolEnums.DeviceState.IDLE
                        Me.UcFlash1.IsFlashOn = False
                        EnableProtocolControls(True)
                        Me.BtnStart.Enabled = True
                        Me.BtnStop.Enabled = False
                        btnKeepValues.Enabled = False
                        Me.CheckTap()

                    Case ProtocolEnums.DeviceState.NOT_CONNECTED

                        ' Only the Add/Remove buttons are updated when no device is connected.
                        Me.CheckTap()

                    Case ProtocolEnums.DeviceState.RUNTEST
                        Me.UcFlash1.IsFlashOn = False
                        EnableProtocolControls(False)
                        Select Case g_fMain.TCPProtocol.Device.Level

                            Case ProtocolEnums.DeviceLevel.START

                            Case ProtocolEnums.DeviceLevel.RUNNING
                                Me.BtnStop.Enabled = True
                                Me.UcFlash1.IsFlashOn = True
                                ' In manual mode the user may keep values or change the test
                                ' current while running; the Enter handler resends the current.
                                If Not chkAuto.Checked Then
                                    btnKeepValues.Enabled = True
                                    Me.txtTestI.Enabled = True
                                End If

                            Case ProtocolEnums.DeviceLevel.RUNTEST

                            Case ProtocolEnums.DeviceLevel.TEST

                            Case ProtocolEnums.DeviceLevel.TYPE

                        End Select

                    Case ProtocolEnums.DeviceState.STOPTEST

                End Select
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub EnableProtocolControls(ByVal enable As Boolean)
        Try

            ' The auto checkbox follows the caller's value, because it is set before an executed
            ' test forces enable to False.
            Me.chkAuto.Enabled = enable
            ' An executed test locks all test-value controls whatever enable says, but keeps the
            ' tap combo usable and lets the secondary voltage be typed only in manual input mode.
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                enable = False
                Me.cmbTaps.Enabled = True
                Me.txtMeasVSecondary.Enabled = chkMeasVPrimManualInput.Checked
            Else
                Me.txtMeasVSecondary.Enabled = False
                Me.cmbTaps.Enabled = enable
            End If

            'test values
            Me.gboNominal.Enabled = enable
            Me.txtTestI.Enabled = enable
            Me.txtTestFrequency.Enabled = enable
            Me.cmbTestRange.Enabled = enable

            Me.gboExternalV.Enabled = enable
            Me.txtMeasVSecondaryAngle.Enabled = enable
            Me.chkMeasVPrimManualInput.Enabled = enable

            'result
            Me.gboResults.Enabled = enable

            ' When locked, the run and tap buttons are disabled and Clear/Evaluate hidden; the
            ' block after this one then shows Clear/Evaluate again for an executed test.
            If Not enable Then

                Me.BtnStart.Enabled = False
                Me.BtnStop.Enabled = False
                Me.BtnAddTap.Enabled = False
                Me.BtnRemoveTap.Enabled = False
                btnKeepValues.Enabled = False
                Me.btnClear.Visible = False
                Me.btnEvaluate.Visible = False

            End If

            ' Clear and Evaluate are visible exactly when the displayed test has been executed, in
            ' every path through this method.
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                Me.btnClear.Visible = True
                Me.btnEvaluate.Visible = True
            Else
                Me.btnClear.Visible = False
                Me.btnEvaluate.Visible = False
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

#Region "Protocol"

    Private Sub StartTest()
        Try
            ' The current edits are saved first so the device database built next contains them.
            SaveControlValues()
            Dim newDb As structDatabase = m_MyData.CreateDummyTest(Me.PlanTest.testtype, m_DummyData)

            ' A test is sent only from the IDLE state, and the controls are locked only when it
            ' was sent.
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                g_fMain.TCPProtocol.StartTest(newDb, m_DummyData.OrdinalKey, Me.PlanTest.testtype, AddressOf Me.DeviceValuesCallback)
                Me.EnableProtocolControls(False)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StopTest()
        '
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            EnableProtocolControls(False)
        End If
    End Sub

    Private Sub DeviceValuesCallback(ByVal Database As structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        ' Filling controls from the returned data must not fire the tap-change save.
        m_IsLoaded = False
        ' The working copy's ordinal key is read before the copy is replaced, then written onto
        ' the entry taken from the device database.
        Dim ordinalKey As Integer = m_DummyData.OrdinalKey
        '
        m_DummyData = CType(Database.GetTest(Me.PlanTest.testtype, ordinalKey), struct_CT_BURDEN)
        m_DummyData.OrdinalKey = ordinalKey
        ' On a HighLight response an executed test is displayed and stored: a tap with no stored
        ' test yet is added (which saves), otherwise the database is saved.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            '
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then

                Me.FillControlValues()
                If Not CheckTapNrIsDefined(m_LastSelectedTap) Then
                    BtnAddTap_Click(Nothing, Nothing)
                Else
                    Me.Save()
                End If
            End If
            ' Every path restores m_IsLoaded before leaving.
            m_IsLoaded = True
            Exit Sub
        End If
        '
        Me.FillControlValues()
        m_IsLoaded = True
        '
    End Sub

    Public Sub UpdateData(ByVal Data As struct_CT_BURDEN)
        Try
            ' The incoming data is cloned into the working copy; it is saved only if already
            ' executed.
            m_DummyData = CType(Data.Clone, struct_CT_BURDEN)
            FillControlValues()
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then Save()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        ' For these two model values a message is shown and no test is started.
        If g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        StartTest()

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        StopTest()
    End Sub

#End Region

    Private Sub gboTestValues_Enter(sender As Object, e As EventArgs) Handles gboTestValues.Enter

    End Sub
End Class
