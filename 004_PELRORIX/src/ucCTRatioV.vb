' Lets the user edit and run a current-transformer ratio test in voltage mode, one tap at a time.
' m_DummyData holds the working record for the selected tap. Setting PlanTestIndex or changing the
' tap reloads that record, either from the stored test or from defaults, pushes it into the
' controls and then sets the buttons for the device state. Control edits flow back through
' SaveValues into m_DummyData, and into m_MyData when the device is not running. Owner persists
' the database. During a remote test, DeviceValuesCallback replaces the record with the device's
' results. Option Compare Text makes the file's string comparisons case-insensitive.
Option Compare Text
Imports STSPrint
Public Class ucCTRatioV


    ''' <summary>
    ''' False while controls are filled by code. The tap combo handler exits while it is false, so a
    ''' programmatic selection change cannot save half-filled controls or reload the record.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' One-based tap number, equal to the tap combo's SelectedIndex + 1, and used as the tap key in
    ''' the database calls.
    ''' </summary>
    Private m_LastSelectedTap As Integer = 1
    ''' <summary>
    ''' Tap numbers that already have a stored test, filled by FillTapsArray. CheckTapNrIsDefined
    ''' searches it to decide whether Add or Remove is offered.
    ''' </summary>
    Private m_TapsIdxs() As Integer
    Private m_MyData As MDDatabase.structDatabase
    ''' <summary>
    ''' Editable record for the current tap. UpdateUI copies it into the controls, and SaveValues
    ''' copies the controls back into it.
    ''' </summary>
    Private m_DummyData As structures.struct_CT_RATIOV

    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            PT_MyData = m_MyData
        End Get
        Set(ByVal Value As MDDatabase.structDatabase)
            m_MyData = Value
        End Set
    End Property


    Private m_TestPlanIndex As Integer

    ''' <summary>
    ''' The setter must store the index before the rest of the sequence runs, because PlanTest,
    ''' which ResetDummyData and FillTapsArray use, reads m_TestPlanIndex. The record is reset
    ''' before the controls are filled, and the buttons are refreshed last.
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            PlanTestIndex = m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)

            m_IsLoaded = False
            m_TestPlanIndex = Value
            ' Gives an empty array rather than Nothing before FillTapsArray fills it for the new
            ' plan test.
            ReDim m_TapsIdxs(-1)
            m_MyData.FillTapsArray(PlanTest, m_TapsIdxs, m_LastSelectedTap)
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property
    Private Sub ChangeUserControlMessages()
        ' Each method built this way pushes its name onto gcNomProc on entry and removes the last
        ' entry at EXIT_HANDLER, so the stack stays balanced on normal and error exits.
        gcNomProc.Add("ucCTRatioV:ChangeUserControlMessages")
        On Error GoTo ERR_HANDLER

        GoTo EXIT_HANDLER
ERR_HANDLER:
        ' Result 1 re-executes the failing statement, 2 continues with the next one, and 0 or any
        ' other value falls through to EXIT_HANDLER.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo EXIT_HANDLER
        End Select
EXIT_HANDLER:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucCTRatioV:SetUserControlLayout")
        On Error GoTo ERR_HANDLER

        ' The whole panel is disabled when the file header is read-only.
        EnableControls(PnlCTRatioV, Not m_MyData.FileHeader.ReadOnly_)
        GoTo EXIT_HANDLER
ERR_HANDLER:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo EXIT_HANDLER
        End Select
EXIT_HANDLER:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub FillControlValues()
        gcNomProc.Add("ucCTRatioV:FillControlValues")
        On Error GoTo ERR_HANDLER

        ' Tap buttons are set here only when the device is not running. During a run,
        ' RefreshControlsByProtocol disables them.
        UpdateUI(m_DummyData)
        If Not IsRunningLevel Then
            CheckTap()
        End If
        GoTo EXIT_HANDLER
ERR_HANDLER:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo EXIT_HANDLER
        End Select
EXIT_HANDLER:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Linear search of m_TapsIdxs. Nothing or an empty array gives False. Example: with {1, 3} and
    ''' TapIdx 2 the result is False, so CheckTap enables Add.
    ''' </summary>
    Private Function CheckTapNrIsDefined(ByVal TapIdx As Integer) As Boolean
        If m_TapsIdxs Is Nothing Then Return False

        Dim elemTap As Integer

        For elemTap = m_TapsIdxs.GetLowerBound(0) To m_TapsIdxs.GetUpperBound(0)
            If m_TapsIdxs(elemTap) = TapIdx Then Return True
        Next
        Return False

    End Function
    ''' <summary>
    ''' Called at the start of RefreshControlsByProtocol, so the state-specific hiding that follows
    ''' there overrides these settings.
    ''' </summary>
    Private Sub CheckLicense()
        gcNomProc.Add("ucCTRatioV:CheckLicense")
        On Error GoTo ERR_HANDLER

        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid
        GoTo EXIT_HANDLER
ERR_HANDLER:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo EXIT_HANDLER
        End Select
EXIT_HANDLER:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucCTRatioV:EventLoad_UserControl")
        On Error GoTo ERR_HANDLER

        ' Clearing m_IsLoaded keeps the tap combo handler idle while translation and layout change
        ' the controls.
        m_IsLoaded = False
        CheckLicense()
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        SetUserControlLayout()
        ChangeUserControlMessages()

        m_IsLoaded = True
        GoTo EXIT_HANDLER
ERR_HANDLER:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo EXIT_HANDLER
        End Select
EXIT_HANDLER:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub EventSelectedIndexChanged_cmbTaps(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTaps.SelectedIndexChanged

        If Not m_IsLoaded Then Exit Sub
        ' The current tap's control values are saved first, because ResetDummyData overwrites
        ' m_DummyData with the newly selected tap's record.
        SaveControlValues()

        ' Example: selecting the third combo entry gives index 2, which becomes tap 3.
        Dim ptSelTap As Integer = CType(sender, System.Windows.Forms.ComboBox).SelectedIndex + 1

        Me.m_LastSelectedTap = ptSelTap
        ResetDummyData()
        FillControlValues()
        RefreshControlsByProtocol()
    End Sub

    Private Sub rtxtTestNominals_Validate(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles txtTestV.Validated, _
                                            txtTestFrequency.Validated

        ' Saving first makes m_DummyData.TestFrequency and TestRange hold the edited values before
        ' the limit is looked up.
        SaveControlValues()
        If sender Is txtTestFrequency Then
            Dim max As Double = 0
            ' A frequency change recomputes the voltage limit of the selected AC range at that
            ' frequency. If TestV exceeds the limit, it is clamped and redisplayed. Example: a
            ' limit of 1800 with TestV 2000 sets TestV to 1800.
            Select Case m_DummyData.TestRange

                Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                    max = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)

                Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                    max = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestFrequency, False)

                Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                    max = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)
            End Select

            txtTestV.PT_TxtMaxValue = max
            If m_DummyData.TestV > max Then
                m_DummyData.TestV = max
                SetTextBoxValue(txtTestV, m_DummyData.TestV, "V", True)
            End If
        End If

    End Sub
    Private Sub txtNomIPrimary_Validated(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles txtNomIPrimary.Validated, txtNomISecondary.Validated
        Try
            m_DummyData.NomIPrimary = txtNomIPrimary.PT_TxtValue
            m_DummyData.NomISecondary = txtNomISecondary.PT_TxtValue
            If m_DummyData.NomISecondary <> 0 Then
                ' Example: 600 A primary and 5 A secondary give a nominal ratio of 120. A zero
                ' secondary stores 0, and CalcResults then skips its result calculation.
                m_DummyData.NomIRatio = m_DummyData.NomIPrimary / m_DummyData.NomISecondary
            Else
                m_DummyData.NomIRatio = 0
            End If
            SetTextBoxValue(txtNomIRatio, m_DummyData.NomIRatio, "", True)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Within this file, only this handler triggers CalcResults. Editing the secondary voltage or
    ''' angle does not recompute the results.
    ''' </summary>
    Private Sub txtMeasVPrimary_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMeasVPrimary.Validated
        Try
            m_DummyData.MeasVPrimary = txtMeasVPrimary.PT_TxtValue
            CalcResults()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private m_FormResult As FrmResult
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property

    ''' <summary>
    ''' Init must run before Save or SaveOnlyCurrentChange, because both call methods on Owner.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = CType(FormParent, FrmResult)
        ResetDummyData()
    End Sub
    ''' <summary>
    ''' Loads the selected tap's record into m_DummyData, cloning the returned object. When x
    ''' reports that no stored test exists, a default clone is used instead, filled with the
    ''' nominals from the CT header, and marked automatic.
    ''' </summary>
    Private Sub ResetDummyData()

        Try

            Dim x As Boolean
            Dim o As Object = m_MyData.GetTestMultiTap(PlanTest, m_LastSelectedTap, x)
            m_DummyData = CType(CType(o, STSPrint.structures.struct_CT_RATIOV).Clone, STSPrint.structures.struct_CT_RATIOV)
            If x = False Then
                m_DummyData = CType(defaults.def_CTRATIOV.Clone, STSPrint.structures.struct_CT_RATIOV)
                ' Only taps 1 to Taps.Length index the header. Example: with 3 taps, tap 2 reads
                ' Taps(1).PrimaryCurrent. An out-of-range tap keeps the default primary current
                ' and Tap value.
                If m_LastSelectedTap > 0 AndAlso m_LastSelectedTap <= m_MyData.CT_Header(0).Taps.Length Then
                    m_DummyData.NomIPrimary = m_MyData.CT_Header(0).Taps(m_LastSelectedTap - 1).PrimaryCurrent
                    m_DummyData.Tap = m_LastSelectedTap
                End If
                m_DummyData.NomISecondary = m_MyData.CT_Header(0).SecondaryCurrent
                ' With a zero secondary current, the default NomIRatio is kept, which avoids a
                ' division by zero.
                If m_DummyData.NomISecondary <> 0 Then
                    m_DummyData.NomIRatio = m_DummyData.NomIPrimary / m_DummyData.NomISecondary
                End If
                m_DummyData.AutomaticTest = True
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Exactly one of Add and Remove is enabled: Add when the tap has no stored test, and Remove
    ''' when it has one.
    ''' </summary>
    Public Sub CheckTap()
        If Not CheckTapNrIsDefined(m_LastSelectedTap) Then
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        Else
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Control values are copied into m_DummyData and m_MyData before Owner persists, so the latest
    ''' edits are included. SaveOnlyCurrentChange follows the same order.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)


    End Sub

    Private Sub UpdateUI(ByRef Item As structures.struct_CT_RATIOV)
        ' The tap combo is reloaded and reselected with m_IsLoaded cleared, so its
        ' SelectedIndexChanged handler does not save or reload during the refresh.
        m_IsLoaded = False
        Combos.LoadComboTaps(cmbTaps, m_MyData.CT_Header)
        ' The selection is set only when Item.Tap lies between 1 and the item count. Example: with
        ' 4 items, Tap 5 leaves the combo's selection unchanged.
        If Item.Tap > 0 And Item.Tap < cmbTaps.Items.Count + 1 Then
            cmbTaps.SelectedIndex = m_LastSelectedTap - 1
        End If

        m_IsLoaded = True

        MD_STSPRO.SetLblExecuted(Me.lblExecuted, Item.Evaluation.execution)
        MD_STSPRO.SetLblEvaluated(Me.lblEvaluated, Item.Evaluation.evaluated)

        chkAuto.Checked = Item.AutomaticTest
        SetTextBoxValue(txtNomIPrimary, Item.NomIPrimary, "A", True)
        SetTextBoxValue(txtNomISecondary, Item.NomISecondary, "A", True)
        SetTextBoxValue(txtNomIRatio, Item.NomIRatio, "", True)

        ' The range list is reloaded for this module before TestRange is selected in it.
        Combos.LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, m_MyData)

        Combos.SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, _
                                                                Item.TestRange, m_MyData)


        ' While the device is running, the TestV text is not overwritten, so callback refreshes do
        ' not replace a voltage the operator is adjusting for resending.
        If Not IsRunningLevel Then
            SetTextBoxValue(txtTestV, Item.TestV, "V", True)
        End If
        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)
        Combos.LoadComboExternalV(cmbExternalV)
        Combos.SetComboExternalV(cmbExternalV, Item.ExternalV)

        SetTextBoxValue(txtMeasVPrimary, Item.MeasVPrimary, "V", True)
        SetTextBoxValue(txtMeasVSecondary, Item.MeasVSecondary, "V", True)
        SetTextBoxValue(txtMeasVSecCurrent, Item.MeasVSecCurrent, "A", True)
        chkMeasVPrimManualInput.Checked = Item.MeasVPrimManualInput
        SetTextBoxValue(txtMeasVPrimaryAngle, Item.MeasVPrimaryAngle, "°", True)

        SetTextBoxValue(txtResActualISec, Item.ResActualISec, "A", True)
        SetTextBoxValue(txtResRatio, Item.ResRatio, "", True)
        ' Polarity is shown as descriptive text, and SaveValues converts it back with
        ' GetPolarityValue.
        txtResPolarity.Text = GetPolarityDesc(Item.ResPolarity)
        SetTextBoxValue(txtResErrorPer100, Item.ResErrorPer100, "%", False)

    End Sub

    ''' <summary>
    ''' Reads every control into Item. ExternalV is cast directly from the combo index, so the combo
    ''' order must match the EXTERNAL_V enum order. TestRange is mapped from the combo index through
    ''' GetOutputHIGHIAC.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_CT_RATIOV)

        With Item
            .Evaluation.execution = CType(GetLblExecuted(Me.lblExecuted), STSPrint.structures.EXECUTION_)
            .Evaluation.evaluated = CType(GetLblEvaluated(Me.lblEvaluated), STSPrint.structures.EVALUATED_)
            .AutomaticTest = chkAuto.Checked
            .NomIPrimary = txtNomIPrimary.PT_TxtValue
            .NomISecondary = txtNomISecondary.PT_TxtValue
            .NomIRatio = txtNomIRatio.PT_TxtValue

            .TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, _
                structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, m_MyData)
            .TestV = txtTestV.PT_TxtValue
            .TestFrequency = txtTestFrequency.PT_TxtValue
            .ExternalV = CType(cmbExternalV.SelectedIndex, CommonEnums.EXTERNAL_V)

            .MeasVPrimary = txtMeasVPrimary.PT_TxtValue
            .MeasVSecondary = txtMeasVSecondary.PT_TxtValue
            .MeasVSecCurrent = txtMeasVSecCurrent.PT_TxtValue
            .MeasVPrimManualInput = chkMeasVPrimManualInput.Checked
            .MeasVPrimaryAngle = txtMeasVPrimaryAngle.PT_TxtValue

            .ResActualISec = txtResActualISec.PT_TxtValue
            .ResRatio = txtResRatio.PT_TxtValue
            .ResPolarity = GetPolarityValue(txtResPolarity.Text)
            .ResErrorPer100 = txtResErrorPer100.PT_TxtValue

            ' Range, voltage and frequency are copied into every record not yet executed and into
            ' the defaults, so new taps inherit them. An exception ends this copying early and is
            ' ignored.
            Try
                For i As Integer = m_MyData.CT_RatioV.GetLowerBound(0) To m_MyData.CT_RatioV.GetUpperBound(0)
                    With m_MyData.CT_RatioV(i)
                        If .Evaluation.execution <> STSPrint.structures.EXECUTION_.EXECUTED_ Then
                            .TestRange = Item.TestRange
                            .TestV = Item.TestV
                            .TestFrequency = Item.TestFrequency
                        End If
                    End With
                Next
                defaults.def_CTRATIOV.TestRange = Item.TestRange
                defaults.def_CTRATIOV.TestV = Item.TestV
                defaults.def_CTRATIOV.TestFrequency = Item.TestFrequency
            Catch ExtErr As Exception
            End Try


        End With
    End Sub

    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo ERR_HANDLER

        SaveValues(m_DummyData)
        ' During a run, only m_DummyData is updated and the database is left unchanged.
        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If
        GoTo EXIT_HANDLER
ERR_HANDLER:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo EXIT_HANDLER
        End Select
EXIT_HANDLER:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        Dim ptSelTap As Integer = cmbTaps.SelectedIndex + 1

        ' The current record is stored under the selected tap. On success, the buttons are updated
        ' and the whole database is persisted.
        If m_MyData.AddTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData, m_TapsIdxs, ptSelTap, m_LastSelectedTap) Then
            CheckTap()
            Save()
        End If

    End Sub

    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        Dim ptSelTap As Integer = cmbTaps.SelectedIndex + 1

        ' After removal, the tap has no stored test, so ResetDummyData rebuilds the record from
        ' defaults before the controls are refilled and the database is saved.
        If m_MyData.RemoveTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_TapsIdxs, ptSelTap, m_LastSelectedTap) Then
            ResetDummyData()
            FillControlValues()
            Save()
        End If
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim frm As New FrmEvaluation
        ' The dialog edits the evaluation, which is written back only on OK. Saving happens only
        ' for a record with OrdinalKey above 0.
        frm.Evaluation = m_DummyData.Evaluation
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            m_DummyData.Evaluation = frm.Evaluation
            UpdateUI(m_DummyData)
            If m_DummyData.OrdinalKey > 0 Then Save()
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' After confirmation, only the result fields, validity and evaluation are reset to
        ' defaults. Nominals, test settings and measurements are kept.
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then
            m_DummyData.ResActualISec = defaults.def_CTRATIOV.ResActualISec
            m_DummyData.ResErrorPer100 = defaults.def_CTRATIOV.ResErrorPer100
            m_DummyData.ResPolarity = defaults.def_CTRATIOV.ResPolarity
            m_DummyData.ResRatio = defaults.def_CTRATIOV.ResRatio
            m_DummyData.ResultValidity = defaults.def_CTRATIOV.ResultValidity
            m_DummyData.Evaluation = defaults.def_CTRATIOV.Evaluation
            UpdateUI(m_DummyData)
            Save()
        End If
    End Sub

    Private Sub chkMeasVPrimManualInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMeasVPrimManualInput.Click
    End Sub

    Private Sub CalcResults()
        Try
            ' This leaves stored results untouched when any divisor used below is zero. A zero
            ' nominal ratio comes from a zero nominal secondary current.
            If m_DummyData.MeasVPrimary = 0 Or m_DummyData.NomIRatio = 0 Or m_DummyData.MeasVSecondary = 0 Then Exit Sub
            ' Ratio is secondary over primary voltage. Example: 240 V secondary over 2 V primary
            ' gives 120.
            m_DummyData.ResRatio = m_DummyData.MeasVSecondary / m_DummyData.MeasVPrimary
            SetTextBoxValue(txtResRatio, m_DummyData.ResRatio, "", True)

            ' Percent deviation from the nominal ratio. Example: measured 120 against nominal 125
            ' gives 100 * (120 - 125) / 125 = -4 %.
            m_DummyData.ResErrorPer100 = 100 * (m_DummyData.ResRatio - m_DummyData.NomIRatio) / m_DummyData.NomIRatio

            SetTextBoxValue(txtResErrorPer100, m_DummyData.ResErrorPer100, "%", False)
            ' Example: 2 V primary, 600 A nominal primary and 240 V secondary give 2 * 600 / 240 =
            ' 5 A.
            m_DummyData.ResActualISec = (m_DummyData.MeasVPrimary * m_DummyData.NomIPrimary / m_DummyData.MeasVSecondary)
            SetTextBoxValue(txtResActualISec, m_DummyData.ResActualISec, "A", True)
            ' A manually typed primary reading has no trustworthy angle. So ratio and polarity are
            ' marked NOT_VALID_ and polarity stays undetermined instead of being judged.
            If m_DummyData.MeasVPrimManualInput Then
                m_DummyData.ResultValidity.Ratio.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResultValidity.Polarity.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResPolarity = CommonEnums.POLARITY_.NOT_VALID_
            Else
                m_DummyData.ResultValidity.Ratio.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResultValidity.Polarity.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResPolarity = CommonEnums.POLARITY_.NOT_VALID_
                ' The comparison is strict, so an angle equal to the tolerance is KO. Example:
                ' with a tolerance of 30, an angle of -25 is OK and 30 is KO.
                If Math.Abs(m_DummyData.MeasVPrimaryAngle) < (m_MyData.CT_Header(0).Tolerances.TolPolarity) Then
                    m_DummyData.ResPolarity = CommonEnums.POLARITY_.OK_
                Else
                    m_DummyData.ResPolarity = CommonEnums.POLARITY_.KO_
                End If
            End If

            txtResPolarity.Text = GetPolarityDesc(m_DummyData.ResPolarity)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTRatioV:btnHelp_Click")
        On Error GoTo ERR_HANDLER
        Dim ImgFilenname As String = String.Empty
        Dim frmHelp As FrmHelpImage

        ' The help image name depends on the external voltage choice: index 0 selects the "300 V"
        ' image, and any other index selects the "3 V" image.
        If cmbExternalV.SelectedIndex = 0 Then
            ImgFilenname = "300 V"
        Else
            ImgFilenname = "3 V"
        End If
        frmHelp = New FrmHelpImage
        frmHelp.Filename = g_fMain(String.Format("CT - Ratio {0} (Voltage Mode).jpg", ImgFilenname))
        frmHelp.ShowDialog()
        GoTo EXIT_HANDLER
ERR_HANDLER:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : GoTo EXIT_HANDLER
        End Select
EXIT_HANDLER:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Public ReadOnly Property PlanTest() As STSPrint.structures.struct_Testplan
        Get
            ' Read from m_MyData on each access, so it always reflects the current PlanTestIndex.
            PlanTest = m_MyData.CT_TestPlan(PlanTestIndex)
        End Get
    End Property
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' Several methods use this to avoid writing to the database and overwriting TestV in
            ' the middle of a run.
            IsRunningLevel = g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property
#Region "REMOTE CONTROL"
    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try

            ' Acts only at the RUNNING level. The buttons then stay disabled until the next
            ' RefreshControlsByProtocol call.
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub txtTestI_EventKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestV.EventKeyDown
        Try
            ' Enter while running saves the controls into m_DummyData only, builds a one-test
            ' database from it and resends it to the device.
            If e.KeyCode = Keys.Enter Then
                If IsRunningLevel Then
                    SaveControlValues()
                    Dim ud As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
                    g_fMain.TCPProtocol.ResendTest(ud)
                End If
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Public Sub RefreshControlsByProtocol()
        Try

            CheckLicense()
            ' Without remote control, the form is in plain editing mode: run buttons are off and
            ' the body and tap buttons follow the record.
            If Not g_fMain.RemoteControl Then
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
                    ' When the device is not connected, only the tap buttons are updated, and the
                    ' other controls keep their previous state.
                    Case ProtocolEnums.DeviceState.NOT_CONNECTED
                        CheckTap()
                    ' During a test, tap changes, clearing and evaluation are blocked, and the
                    ' device level decides the run buttons.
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
                            Case ProtocolEnums.DeviceLevel.RUNNING
                                UcFlash1.IsFlashOn = True
                                btnStart.Enabled = False
                                ' Stop is enabled only after the device reports that run test was
                                ' pressed.
                                If g_fMain.TCPProtocol.Device.IsRunTestPressed Then btnStop.Enabled = True Else btnStop.Enabled = False

                                ' In manual mode (chkAuto unchecked), the operator may change
                                ' TestV and keep values during the run.
                                If Not chkAuto.Checked Then
                                    txtTestV.Enabled = True

                                End If
                                If Not chkAuto.Checked Then
                                    btnKeepValues.Enabled = True
                                End If
                            Case ProtocolEnums.DeviceLevel.RUNTEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TYPE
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
    Private Sub StartTest()
        Try

            ' Controls are saved first so the dummy test reflects them. The record is passed as
            ' Object and cast back into m_DummyData, so changes CreateDummyTest makes to that
            ' object are kept.
            SaveControlValues()
            Dim d As Object = m_DummyData
            Dim ud As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, d)
            m_DummyData = CType(d, STSPrint.structures.struct_CT_RATIOV)
            ' A test starts only from IDLE. Exceptions are reported, and buttons stay as they were
            ' on failure.
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                g_fMain.TCPProtocol.StartTest(ud, m_DummyData.OrdinalKey, _
                PlanTest.testtype, AddressOf DeviceValuesCallback)
                DisableAllButton()
                EnableBodyControl(False)
            End If
        Catch e As Exception
            g_fMain.ManageInternalError(e)
        End Try
    End Sub
    Private Sub StopTest()
        ' Stopping is requested only at the RUNNING level, and nothing happens at any other level.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub

    ''' <summary>
    ''' Replaces m_DummyData with the first test of this type in the device database, keeping the
    ''' local OrdinalKey. For a HighLight response, an executed result is shown and then stored:
    ''' through Add when the tap has no test yet, otherwise through Save.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, _
    ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        m_IsLoaded = False
        Dim key As Integer = m_DummyData.OrdinalKey
        m_DummyData = CType(Database.GetFirstTest(PlanTest.testtype), STSPrint.structures.struct_CT_RATIOV)
        m_DummyData.OrdinalKey = key
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                FillControlValues()
                If Not CheckTapNrIsDefined(m_LastSelectedTap) Then
                    ' Add reads the tap from the combo's SelectedIndex, so the sender and event
                    ' arguments are not needed.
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
    ''' An executed record locks the test settings whatever enable says, but keeps the tap combo
    ''' usable. Primary voltage is editable only then, and only with manual input checked. Clear and
    ''' Evaluate appear only for executed records. Exceptions are ignored.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            chkAuto.Enabled = enable
            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                enable = False
                cmbTaps.Enabled = True
                txtMeasVPrimary.Enabled = chkMeasVPrimManualInput.Checked
            Else
                cmbTaps.Enabled = enable
                txtMeasVPrimary.Enabled = False

            End If

            gboNominal.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtTestV.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtMeasVSecondary.Enabled = enable
            txtMeasVPrimaryAngle.Enabled = enable
            txtMeasVSecCurrent.Enabled = enable
            chkMeasVPrimManualInput.Enabled = enable
            gboResults.Enabled = enable
            cmbExternalV.Enabled = enable
            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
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
        ' For two instrument models, a warning message is shown and the test is not started.
        If g_fMain.instrumentModel = CommonEnums.STSMODEL.EKAM_ Or g_fMain.instrumentModel = CommonEnums.STSMODEL.TDX_ Then

            MessageBox.Show(CStr(MDMessages.Messages(535)), _
                      "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            StartTest()
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

    ''' <summary>
    ''' Turns off the run and tap buttons. They come back on through RefreshControlsByProtocol or
    ''' CheckTap.
    ''' </summary>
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
#End Region

    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
End Class
