' Option Compare Text makes string comparisons in this file case-insensitive. The control edits
' one current-mode CT ratio test for the tap chosen in cmbTaps, using m_DummyData as its working
' record. UpdateUI writes that record into the controls, and SaveValues reads the controls back
' into it. SaveControlValues then stores it in m_MyData unless a test is running, and Save and
' SaveOnlyCurrentChange pass m_MyData on to the Owner form. Changing the tap saves the shown tap
' first, then reloads through ResetDummyData and FillControlValues. Init must run first so that
' Owner is set before any save.
Option Compare Text

Imports STSPrint.CommonEnums
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.ranges

Partial Public Class ucCTRatioI
    Inherits UserControl

#Region "Private Properties"

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Repaints every control from m_DummyData and, outside a running test, refreshes the
    ''' add/remove tap buttons. In the shared error pattern, GestError returning 1 retries the
    ''' failing line, 2 skips it and 0 goes to ExitProc, which pops the name pushed onto gcNomProc
    ''' at entry so that list stays balanced.
    ''' </summary>
    Private Sub FillControlValues()
        Utilities.gcNomProc.Add("ucCTRatioI:FillControlValues")
        On Error GoTo ErrorHandler

        UpdateUI(m_DummyData)

        If IsRunningLevel = False Then
            CheckTap()
        End If

        GoTo ExitProc
ErrorHandler:
        Utilities.nGestError = Utilities.GestError(False)
        Select Case Utilities.nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Does a linear search of m_TapsIdxs and returns False when the array is Nothing or has no
    ''' match. For example, with {1, 3}, tap 3 gives True and tap 2 gives False.
    ''' </summary>
    Private Function CheckTapNrIsDefined(ByVal TapIdx As Integer) As Boolean

        CheckTapNrIsDefined = False

        If m_TapsIdxs Is Nothing Then
            Return False
        End If

        For ii As Integer = m_TapsIdxs.GetLowerBound(0) To m_TapsIdxs.GetUpperBound(0)
            If m_TapsIdxs(ii) = TapIdx Then
                Return True
            End If
        Next

    End Function
    ''' <summary>
    ''' Shows the five test buttons only when the base license is valid. UpdateUI later resets
    ''' btnClear and btnEvaluate from the execution state, so for those two this only holds until
    ''' the next repaint.
    ''' </summary>
    Private Sub CheckLicense()
        Utilities.gcNomProc.Add("ucCTRatioI:CheckLicense")
        On Error GoTo ErrorHandler

        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid

        GoTo ExitProc
ErrorHandler:
        Utilities.nGestError = Utilities.GestError(False)
        Select Case Utilities.nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' m_IsLoaded stays False while the control is translated and its messages are set, so handlers
    ''' guarded by that flag ignore control changes made during setup.
    ''' </summary>
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.gcNomProc.Add("ucCTRatioI:EventLoad_UserControl")
        On Error GoTo ErrorHandler

        m_IsLoaded = False

        'Check if there is any license, otherwise hide the test buttons
        CheckLicense()

        g_fMain.Translations.TranslateControls(Me.Name, Me)
        ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo ExitProc
ErrorHandler:
        Utilities.nGestError = Utilities.GestError(False)
        Select Case Utilities.nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Order matters here. SaveControlValues stores the values of the tap that was shown, while
    ''' m_DummyData still belongs to it, before m_LastSelectedTap moves on. The combo index is
    ''' zero-based and taps are one-based, so index 0 means tap 1.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbTaps(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaps.SelectedIndexChanged
        If m_IsLoaded = False Then
            Exit Sub
        End If

        SaveControlValues()
        Dim Tap As Integer = CType(sender, ComboBox).SelectedIndex + 1
        m_LastSelectedTap = Tap
        ResetDummyData()
        FillControlValues()
        RefreshControlsByProtocol()
    End Sub
    ''' <summary>
    ''' After saving, TestI is clamped to the largest output GetMaxOutput allows for the current
    ''' range and frequency, and the box's maximum is set to match. A frequency change re-clamps
    ''' only on AC_800A_, while a current change covers AC_800A_ and the external ranges. Any other
    ''' range leaves TestI as typed. Example: a max of 600 with TestI 750 sets TestI to 600 and
    ''' shows 600 A.
    ''' </summary>
    Private Sub rTxtTestValues_Validate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestFrequency.Validated, _
                                                                                                     txtTestI.Validated

        Dim _MaxOutput As Double

        SaveControlValues()

        If sender Is txtTestFrequency Then

            _MaxOutput = 0

            Select Case m_DummyData.TestRange

                Case RANGE_OUTPUTS.AC_800A_

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_800A_, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

            End Select

        End If

        If sender Is txtTestI Then

            _MaxOutput = 0

            Select Case m_DummyData.TestRange

                Case RANGE_OUTPUTS.AC_800A_

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_800A_, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

                Case RANGE_OUTPUTS.EXT_2000A_

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_2000A_, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

                Case RANGE_OUTPUTS.EXT_3000A_

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_3000A_, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

                Case RANGE_OUTPUTS.EXT_5000A_

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

                Case RANGE_OUTPUTS.EXT_5000A_2

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_2, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

                Case RANGE_OUTPUTS.EXT_5000A_4

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_4, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

                Case RANGE_OUTPUTS.EXT_7000A_

                    _MaxOutput = GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_7000A_, m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > _MaxOutput Then
                        m_DummyData.TestI = _MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = _MaxOutput
                    Utilities.SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The previous clamp output is kept so it can be restored. The secondary unit is A for
    ''' ACDC_10A_ and V otherwise. If CheckBurdenMeasure rejects the new input, setting
    ''' SelectedIndex back raises this event again, and that pass re-applies the old output and its
    ''' unit.
    ''' </summary>
    Private Sub cmbMeasCurrentClampInput_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMeasCurrentClampInput.SelectedIndexChanged
        Try
            If m_IsLoaded = False Then
                Exit Sub
            End If

            Dim _oldValue As Integer
            _oldValue = m_DummyData.MeasCurrentClamp.Output

            m_DummyData.MeasCurrentClamp.Output = cmbMeasCurrentClampInput.SelectedIndex
            If m_DummyData.MeasCurrentClamp.Output = CLAMP_OUTPUT.ACDC_10A_ Then
                txtMeasCurrentClampSecondary.PT_TxtUnitsText = "A"
            Else
                txtMeasCurrentClampSecondary.PT_TxtUnitsText = "V"
            End If

            If CheckBurdenMeasure() = False Then
                cmbMeasCurrentClampInput.SelectedIndex = _oldValue
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The burden flag and the clamp-enabled state are copied into m_DummyData before
    ''' CheckBurdenMeasure runs, so the check sees what is on screen. Unchecking the box on failure
    ''' re-raises this handler with Checked False.
    ''' </summary>
    Private Sub chkResMeasureBurden_CheckedChanged(sender As Object, e As EventArgs) Handles chkResMeasureBurden.CheckedChanged
        Try
            If m_IsLoaded = False Then
                Exit Sub
            End If

            chkResMeasVManualInput.Enabled = chkResMeasureBurden.Checked
            m_DummyData.ResMeasureBurden = chkResMeasureBurden.Checked

            m_DummyData.MeasCurrentClamp.Enabled = chkMeasCurrentClampEnabled.Checked

            If CheckBurdenMeasure() = False Then
                chkResMeasureBurden.Checked = False
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Converts the combo position into a range through GetOutputHIGHIAC, since the list depends on
    ''' m_MyData, then updates whether the BUX voltage selector is shown.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbOutput(sender As Object, e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged
        Utilities.gcNomProc.Add("ucRationIEC9:EventSelectedIndexChanged_cmbOutput")
        On Error GoTo ErrorHandler

        If m_IsLoaded = False Then
            GoTo ExitProc
        End If

        m_DummyData.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, m_MyData)

        SetBUXSelectorVisibility()

        GoTo ExitProc
ErrorHandler:
        Utilities.nGestError = Utilities.GestError(False)
        Select Case Utilities.nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Toggles the feedback between V_10V_ and V_3V_, and any other value becomes V_10V_.
    ''' SaveValues does not read TestFeedback from the controls, so the toggle survives. UpdateUI
    ''' then repaints, which also updates the selector image.
    ''' </summary>
    Private Sub lblBUXVoltageSelector_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblBUXVoltageSelector.Click
        If m_IsLoaded = False Then
            Exit Sub
        End If

        If m_DummyData.TestFeedback = BUX_FEEDBACK.V_10V_ Then
            m_DummyData.TestFeedback = BUX_FEEDBACK.V_3V_
        Else
            m_DummyData.TestFeedback = BUX_FEEDBACK.V_10V_
        End If
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)
    End Sub


#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Form that receives the save calls. Init assigns it from an Object, so whatever is passed
    ''' there must convert to FrmResult.
    ''' </summary>
    Public Property Owner() As FrmResult
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
        Get
            Return m_FormResult
        End Get
    End Property

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Sets Owner, then loads the working record for m_LastSelectedTap. Save and
    ''' SaveOnlyCurrentChange call through Owner, so this must run before them.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = FormParent
        ResetDummyData()
    End Sub
    ''' <summary>
    ''' Takes Data.Clone as the working record and repaints. An already executed test is saved
    ''' through Owner straight away, which reads the controls just filled.
    ''' </summary>
    Public Sub UpdateData(ByVal Data As STSPrint.structures.struct_CT_RATIOI)
        Try
            m_DummyData = Data.Clone

            FillControlValues()

            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Asks m_MyData for the stored test of this plan entry and tap. When Defined comes back False,
    ''' it starts from the defaults and sets the nominal primary and Tap only if the tap lies in
    ''' 1..Taps.Length. The secondary is taken from the header, and the ratio is primary over
    ''' secondary unless the secondary is zero, in which case the default ratio stays. Example: 1200
    ''' A over 5 A gives 240.
    ''' </summary>
    Private Sub ResetDummyData()
        Dim Defined As Boolean
        Dim m_DummyDataSaved As struct_CT_RATIOI

        Try
            m_DummyDataSaved = m_MyData.GetTestMultiTap(PlanTest, m_LastSelectedTap, Defined)
            m_DummyData = m_DummyDataSaved.Clone

            If Not Defined Then
                m_DummyData = defaults.def_CTRATIOI.Clone


                If m_LastSelectedTap > 0 AndAlso m_LastSelectedTap <= m_MyData.CT_Header(0).Taps.Length Then
                    m_DummyData.NomIPrimary = m_MyData.CT_Header(0).Taps(m_LastSelectedTap - 1).PrimaryCurrent
                    m_DummyData.Tap = m_LastSelectedTap
                End If
                m_DummyData.NomISecondary = m_MyData.CT_Header(0).SecondaryCurrent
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
    ''' Enables exactly one of the two buttons: add when the selected tap has no defined test,
    ''' remove when it has one.
    ''' </summary>
    Public Sub CheckTap()
        If CheckTapNrIsDefined(m_LastSelectedTap) = False Then
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        Else
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Controls are read into m_MyData first so that Owner saves the current screen values.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    ''' <summary>
    ''' The selector is shown only for the six external ranges (EXT_2000A_ through EXT_7000A_). Its
    ''' image follows the feedback whichever range is set.
    ''' </summary>
    Private Sub SetBUXSelectorVisibility()
        If m_DummyData.TestRange = RANGE_OUTPUTS.EXT_2000A_ Or m_DummyData.TestRange = RANGE_OUTPUTS.EXT_3000A_ Or m_DummyData.TestRange = RANGE_OUTPUTS.EXT_5000A_ Or _
            m_DummyData.TestRange = RANGE_OUTPUTS.EXT_5000A_2 Or m_DummyData.TestRange = RANGE_OUTPUTS.EXT_5000A_4 Or m_DummyData.TestRange = RANGE_OUTPUTS.EXT_7000A_ Then
            lblBUXVoltageSelector.Visible = True
        Else
            lblBUXVoltageSelector.Visible = False
        End If

        If m_DummyData.TestFeedback = BUX_FEEDBACK.V_10V_ Then
            ' Image 0 shows V_10V_ feedback, image 1 V_3V_.
            lblBUXVoltageSelector.ImageIndex = 0
        Else
            lblBUXVoltageSelector.ImageIndex = 1
        End If

    End Sub
    ''' <summary>
    ''' m_IsLoaded is held False for the whole repaint, so change handlers raised by the assignments
    ''' below exit early. It is set True again at the end.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As struct_CT_RATIOI)
        m_IsLoaded = False

        LoadComboTaps(cmbTaps, m_MyData.CT_Header)

        ' The range check uses Item.Tap, but the selection is taken from m_LastSelectedTap, which
        ' is one-based, hence the minus one.
        If (Item.Tap > 0 And Item.Tap < cmbTaps.Items.Count + 1) Then
            cmbTaps.SelectedIndex = m_LastSelectedTap - 1
        End If

        If Item.Evaluation.execution = EXECUTION_.EXECUTED_ Then
            btnClear.Visible = True
            btnEvaluate.Visible = True
        Else
            btnClear.Visible = False
            btnEvaluate.Visible = False
        End If

        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        chkAuto.Checked = Item.AutomaticTest
        SetTextBoxValue(txtNomIPrimary, Item.NomIPrimary, "A", True)
        SetTextBoxValue(txtNomISecondary, Item.NomISecondary, "A", True)
        SetTextBoxValue(txtNomIRatio, Item.NomIRatio, "", True)
        ' The range list depends on m_MyData, so it is rebuilt before Item.TestRange is selected
        ' in it.
        LoadComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, m_MyData)
        SetComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, Item.TestRange, m_MyData)
        ' During a running test the test-current box is left alone, so the value in use is not
        ' overwritten.
        If (IsRunningLevel = False) Then
            SetTextBoxValue(txtTestI, Item.TestI, "A", True)
        End If

        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)
        SetTextBoxValue(txtMeasIPrimary, Item.MeasIPrimary, "A", True)
        SetTextBoxValue(txtMeasISecondary, Item.MeasISecondary, "A", True)
        SetTextBoxValue(txtMeasISecondaryAngle, Item.MeasISecondaryAngle, "°", True)
        chkMeasIManualInput.Checked = Item.MeasIManualInput

        chkMeasCurrentClampEnabled.Checked = Item.MeasCurrentClamp.Enabled
        ' While running, the clamp inputs are always disabled. Otherwise they follow the
        ' clamp-enabled flag.
        If IsRunningLevel = True Then
            txtMeasCurrentClampPrimary.Enabled = False
            txtMeasCurrentClampSecondary.Enabled = False
            cmbMeasCurrentClampInput.Enabled = False
        Else
            txtMeasCurrentClampPrimary.Enabled = Item.MeasCurrentClamp.Enabled
            txtMeasCurrentClampSecondary.Enabled = Item.MeasCurrentClamp.Enabled
            cmbMeasCurrentClampInput.Enabled = Item.MeasCurrentClamp.Enabled
        End If
        LoadComboClampOutput(cmbMeasCurrentClampInput)
        SetComboClampOutput(cmbMeasCurrentClampInput, Item.MeasCurrentClamp.Output)
        SetTextBoxValue(txtMeasCurrentClampPrimary, Item.MeasCurrentClamp.Primary, "A", True)
        SetTextBoxValue(txtMeasCurrentClampSecondary, Item.MeasCurrentClamp.Secondary, "A", True)
        ' The unit follows m_DummyData's clamp output rather than Item's, using the same rule as
        ' the clamp combo handler.
        If m_DummyData.MeasCurrentClamp.Output = CLAMP_OUTPUT.ACDC_10A_ Then
            txtMeasCurrentClampSecondary.PT_TxtUnitsText = "A"
        Else
            txtMeasCurrentClampSecondary.PT_TxtUnitsText = "V"
        End If

        SetTextBoxValue(txtResCorrectedISec, Item.ResCorrectedISec, "A", True)
        txtResPolarity.Text = GetPolarityDesc(Item.ResPolarity)
        SetTextBoxValue(txtResRatio, Item.ResRatio, "", True)
        SetTextBoxValue(txtResErrorPer100, Item.ResErrorPer100, "%", False)
        SetTextBoxValue(txtResCurrentErrorPer100, Item.ResCurrentErrorPer100, "%", False)
        chkResMeasureBurden.Checked = Item.ResMeasureBurden
        SetTextBoxValue(txtResMeasVSecondary, Item.ResMeasVSecondary, "V", True)
        SetTextBoxValue(txtResMeasVSecondaryAngle, Item.ResMeasVSecondaryAngle, "°", True)
        SetTextBoxValue(txtResBurden, Item.ResBurden, "VA", True)
        SetTextBoxValue(txtResPowerFactor, Item.ResPowerFactor, "", True)
        chkResMeasVManualInput.Checked = Item.ResMeasVManualInput

        SetBUXSelectorVisibility()

        m_IsLoaded = True
    End Sub
    ''' <summary>
    ''' Mirror of UpdateUI that fills Item from the controls. TestFeedback is not among the fields,
    ''' so only the selector click changes it.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As struct_CT_RATIOI)
        Item.Evaluation.execution = GetLblExecuted(lblExecuted)
        Item.Evaluation.evaluated = GetLblEvaluated(lblEvaluated)
        Item.AutomaticTest = chkAuto.Checked
        Item.NomIPrimary = txtNomIPrimary.PT_TxtValue
        Item.NomISecondary = txtNomISecondary.PT_TxtValue
        Item.NomIRatio = txtNomIRatio.PT_TxtValue
        Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, m_MyData)
        Item.TestI = txtTestI.PT_TxtValue
        Item.TestFrequency = txtTestFrequency.PT_TxtValue
        Item.MeasIPrimary = txtMeasIPrimary.PT_TxtValue
        Item.MeasISecondary = txtMeasISecondary.PT_TxtValue
        Item.MeasISecondaryAngle = txtMeasISecondaryAngle.PT_TxtValue
        Item.MeasIManualInput = chkMeasIManualInput.Checked
        Item.MeasCurrentClamp.Enabled = chkMeasCurrentClampEnabled.Checked
        Item.MeasCurrentClamp.Output = GetOutputCTClamp(cmbMeasCurrentClampInput.SelectedIndex)
        Item.MeasCurrentClamp.Primary = txtMeasCurrentClampPrimary.PT_TxtValue
        Item.MeasCurrentClamp.Secondary = txtMeasCurrentClampSecondary.PT_TxtValue
        Item.ResCorrectedISec = txtResCorrectedISec.PT_TxtValue
        Item.ResPolarity = GetPolarityValue(txtResPolarity.Text)
        Item.ResRatio = txtResRatio.PT_TxtValue
        Item.ResErrorPer100 = txtResErrorPer100.PT_TxtValue
        Item.ResCurrentErrorPer100 = txtResCurrentErrorPer100.PT_TxtValue
        Item.ResMeasureBurden = chkResMeasureBurden.Checked
        Item.ResMeasVSecondary = txtResMeasVSecondary.PT_TxtValue
        Item.ResMeasVSecondaryAngle = txtResMeasVSecondaryAngle.PT_TxtValue
        Item.ResBurden = txtResBurden.PT_TxtValue
        Item.ResPowerFactor = txtResPowerFactor.PT_TxtValue
        Item.ResMeasVManualInput = chkResMeasVManualInput.Checked

        ' Range, current and frequency are copied to every CT_RatioI entry not yet executed and to
        ' def_CTRATIOI, so other taps and new tests start with the same settings. Any exception
        ' here, for example when CT_RatioI is Nothing, is ignored and the values above stay in
        ' Item.
        Try
            For ii = m_MyData.CT_RatioI.GetLowerBound(0) To m_MyData.CT_RatioI.GetUpperBound(0)
                If m_MyData.CT_RatioI(ii).Evaluation.execution <> EXECUTION_.EXECUTED_ Then
                    m_MyData.CT_RatioI(ii).TestRange = Item.TestRange
                    m_MyData.CT_RatioI(ii).TestI = Item.TestI
                    m_MyData.CT_RatioI(ii).TestFrequency = Item.TestFrequency
                End If
            Next

            defaults.def_CTRATIOI.TestRange = Item.TestRange
            defaults.def_CTRATIOI.TestI = Item.TestI
            defaults.def_CTRATIOI.TestFrequency = Item.TestFrequency

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Always refreshes m_DummyData from the controls, but writes it into m_MyData only when no
    ''' test is running.
    ''' </summary>
    Private Sub SaveControlValues()
        Utilities.gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo ErrorHandler

        SaveValues(m_DummyData)

        If IsRunningLevel = False Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If

        GoTo ExitProc
ErrorHandler:
        Utilities.nGestError = Utilities.GestError(False)
        Select Case Utilities.nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProc:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' The tap number comes from the combo position plus one. Only when AddTestMultiTap succeeds
    ''' are the tap buttons refreshed and the data saved through Owner.
    ''' </summary>
    Private Sub btnAddTap_Click(sender As Object, e As EventArgs) Handles btnAddTap.Click
        Dim Tap As Integer = cmbTaps.SelectedIndex + 1

        If m_MyData.AddTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData, m_TapsIdxs, Tap, m_LastSelectedTap) Then
            CheckTap()
            Save()
        End If
    End Sub

    ''' <summary>
    ''' On a successful removal, the tap's data is reloaded, which falls back to defaults when no
    ''' test is defined, then repainted and saved.
    ''' </summary>
    Private Sub btnRemoveTap_Click(sender As Object, e As EventArgs) Handles btnRemoveTap.Click
        Try
            Dim Tap As Integer = cmbTaps.SelectedIndex + 1

            If m_MyData.RemoveTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_TapsIdxs, Tap, m_LastSelectedTap) Then
                ResetDummyData()
                FillControlValues()
                Save()
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The dialog starts from the current evaluation. Only OK writes its result back and repaints,
    ''' and the record is saved only when its OrdinalKey is above zero.
    ''' </summary>
    Private Sub btnEvaluate_Click(sender As Object, e As EventArgs) Handles btnEvaluate.Click
        Dim eFrmEval As New FrmEvaluation
        eFrmEval.Evaluation = m_DummyData.Evaluation
        If (eFrmEval.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            m_DummyData.Evaluation = eFrmEval.Evaluation
            UpdateUI(m_DummyData)
            If (m_DummyData.OrdinalKey > 0) Then
                Save()
            End If
        End If
    End Sub

#End Region

End Class
