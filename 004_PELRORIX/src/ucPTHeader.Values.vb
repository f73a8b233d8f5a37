' Moves the values of the m_PT_Header record to and from this user control's fields, in both
' directions. SaveControlValues first re-runs VerifyConsistance and stops without copying anything
' if it fails; otherwise it reads each control into m_PT_Header. FillControlValues does the
' reverse: it fills each combo's list before selecting the stored value, and it clears m_IsLoaded
' until it ends. Both methods scale dissipation values with the same TDfactor rule, so a value
' saved and then refilled shows the same number. Both push their name onto gcNomProc on entry,
' remove the last entry on exit, and let GestError choose between retrying, skipping or leaving.
Imports Ext_Controls
Imports STSPrint
Partial Class ucPTHeader
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Copies the control values into m_PT_Header; the only state it changes besides the record is
    ''' IsValid.
    ''' </summary>
    Private Sub SaveControlValues()
        ' Pairs with the removal of the last gcNomProc entry at Uscita, so every path out of the
        ' method must pass through Uscita.
        gcNomProc.Add("ucPTHeader:SaveControlValues")
        On Error GoTo Errore
        'To avoid error evaluation for nominal power in case of impossibility to derive nominal current from data read during AC Core Loss Test
        'Verfiy Consitance is performed again (already done during pre-validation of user's inputs):
        'it is useful in case of error during data load or when nominal current can't be derived.
        IsValid = VerifyConsistance()
        ' On failure, m_PT_Header keeps all its old values, because nothing below runs.
        If Not (IsValid) Then
            GoTo Uscita
        End If

        ' Dissipation values are stored divided by TDfactor. Example with PERCENTAGE: a typed 0.5
        ' is stored as 0.005, and FillControlValues shows 0.005 * 100 = 0.5 again. Any other
        ' SW_PFValue stores the typed value unchanged.
        Dim TDfactor As Double
        'Conversion Between F and Pf
        If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            TDfactor = 100
        Else
            TDfactor = 1
        End If

        m_PT_Header.Substation = txtSubstation.Text
        m_PT_Header.Feeder = txtFeeder.Text
        m_PT_Header.Location = txtLocation.Text
        m_PT_Header.Manufacturer = txtManufacturer.Text
        m_PT_Header.Model = txtModel.Text
        m_PT_Header.SerialNumber = txtSerialNumber.Text
        m_PT_Header.Operator_ = txtOperator.Text

        ' PTPhase is written first because the PTType conversion on the next line takes it as an
        ' input.
        m_PT_Header.PtConfiguration.PTPhase = GetOutputTrasfoNumPhases(cmbPTPhases.SelectedIndex)
        m_PT_Header.PtConfiguration.PTType = GetOutputTrasfoType(cmbPTWindings.SelectedIndex, m_PT_Header.PtConfiguration.PTPhase)
        m_PT_Header.PtConfiguration.PTOnePhase = GetOutputComboPhases(cmbPTOnePhase)
        m_PT_Header.PtConfiguration.NominalPower = txtNominalPower.PT_TxtValue
        m_PT_Header.PtConfiguration.PrimaryVoltage = txtPrimaryVoltage.PT_TxtValue
        m_PT_Header.PtConfiguration.SecondaryVoltage = txtSecondaryVoltage.PT_TxtValue
        m_PT_Header.PtConfiguration.TertiaryVoltage = txtTertiaryVoltage.PT_TxtValue
        ' Primary must be set before the Secondary, Tertiary and both group numbers, since each of
        ' those conversions is given the already stored Primary value.
        m_PT_Header.PtConfiguration.VectorGroup.Primary = GetOutputGroupPrimary(cmbGroupPrimary.SelectedIndex)
        m_PT_Header.PtConfiguration.VectorGroup.Secondary = GetOutputGroupSecondary(cmbGroupSecondary.SelectedIndex, m_PT_Header.PtConfiguration.VectorGroup.Primary)
        m_PT_Header.PtConfiguration.VectorGroup.Tertiary = GetOutputGroupTertiary(cmbGroupTertiary.SelectedIndex, m_PT_Header.PtConfiguration.VectorGroup.Primary)
        ' The group number is derived from the selected index together with the Primary and
        ' Secondary groups just stored, so reordering these lines would feed stale values in.
        m_PT_Header.PtConfiguration.VectorGroup.NumberSecondary = GetOutputGroupNumber(cmbGroupNumberSecondary.SelectedIndex,
                                                                                  m_PT_Header.PtConfiguration.VectorGroup.Primary,
                                                                                  m_PT_Header.PtConfiguration.VectorGroup.Secondary)
        m_PT_Header.PtConfiguration.VectorGroup.NumberTertiary = GetOutputGroupNumber(cmbGroupNumberTertiary.SelectedIndex,
                                                                                 m_PT_Header.PtConfiguration.VectorGroup.Primary,
                                                                                 m_PT_Header.PtConfiguration.VectorGroup.Tertiary)

        ' Capacitances are stored exactly as read from PT_TxtValue; only dissipation values get
        ' the TDfactor division.
        m_PT_Header.CnHvGnd = txtCnHvGnd.PT_TxtValue
        m_PT_Header.CnHvLv = txtCnHvLv.PT_TxtValue
        m_PT_Header.CnHvT = txtCnHvT.PT_TxtValue
        m_PT_Header.CnLvGnd = txtCnLvGnd.PT_TxtValue
        m_PT_Header.CnLvT = txtCnLvT.PT_TxtValue
        m_PT_Header.CnTGnd = txtCnTGnd.PT_TxtValue

        ' Same division as the bushing and oil dissipation values, so all dissipation fields in
        ' the record share one scale.
        m_PT_Header.TDnHvGnd = txtTDnHvGnd.PT_TxtValue / TDfactor
        m_PT_Header.TDnHvLv = txtTDnHvLv.PT_TxtValue / TDfactor
        m_PT_Header.TDnHvT = txtTDnHvT.PT_TxtValue / TDfactor
        m_PT_Header.TDnLvGnd = txtTDnLvGnd.PT_TxtValue / TDfactor
        m_PT_Header.TDnLvT = txtTDnLvT.PT_TxtValue / TDfactor
        m_PT_Header.TDnTGnd = txtTDnTGnd.PT_TxtValue / TDfactor

        m_PT_Header.Zpu3ph = txtZpu3ph.PT_TxtValue
        m_PT_Header.WLoss3ph = txtWLoss3ph.PT_TxtValue
        m_PT_Header.Zpu1ph = txtZpu1ph.PT_TxtValue
        m_PT_Header.WLoss1ph = txtWLoss1ph.PT_TxtValue

        ' Index n in each array is bushing n. The order must match BushSN, BushC1n, BushTd1n,
        ' BushC2n and BushTd2n, and the lblBush_n labels set in FillControlValues.
        Dim ar_txtBushSN() As TextBox = {txtBushSN_0, txtBushSN_1, txtBushSN_2, txtBushSN_3, txtBushSN_4, txtBushSN_5, _
        txtBushSN_6, txtBushSN_7, txtBushSN_8, txtBushSN_9, txtBushSN_10, txtBushSN_11}

        Dim ar_txtBushC1n() As Ext_Textbox = {txtBushC1n_0, txtBushC1n_1, txtBushC1n_2, txtBushC1n_3, txtBushC1n_4, txtBushC1n_5, _
        txtBushC1n_6, txtBushC1n_7, txtBushC1n_8, txtBushC1n_9, txtBushC1n_10, txtBushC1n_11}

        Dim ar_txtBushTd1n() As Ext_Textbox = {txtBushTd1n_0, txtBushTd1n_1, txtBushTd1n_2, txtBushTd1n_3, txtBushTd1n_4, txtBushTd1n_5, _
        txtBushTd1n_6, txtBushTd1n_7, txtBushTd1n_8, txtBushTd1n_9, txtBushTd1n_10, txtBushTd1n_11}

        Dim ar_txtBushC2n() As Ext_Textbox = {txtBushC2n_0, txtBushC2n_1, txtBushC2n_2, txtBushC2n_3, txtBushC2n_4, txtBushC2n_5, _
        txtBushC2n_6, txtBushC2n_7, txtBushC2n_8, txtBushC2n_9, txtBushC2n_10, txtBushC2n_11}

        Dim ar_txtBushTd2n() As Ext_Textbox = {txtBushTd2n_0, txtBushTd2n_1, txtBushTd2n_2, txtBushTd2n_3, txtBushTd2n_4, txtBushTd2n_5, _
        txtBushTd2n_6, txtBushTd2n_7, txtBushTd2n_8, txtBushTd2n_9, txtBushTd2n_10, txtBushTd2n_11}

        ' The fixed bound of 11 requires every bushing array in m_PT_Header to hold at least 12
        ' elements.
        For ix As Integer = 0 To 11
            m_PT_Header.BushSN(ix) = ar_txtBushSN(ix).Text
            m_PT_Header.BushC1n(ix) = ar_txtBushC1n(ix).PT_TxtValue
            m_PT_Header.BushTd1n(ix) = ar_txtBushTd1n(ix).PT_TxtValue / TDfactor
            m_PT_Header.BushC2n(ix) = ar_txtBushC2n(ix).PT_TxtValue
            m_PT_Header.BushTd2n(ix) = ar_txtBushTd2n(ix).PT_TxtValue / TDfactor
        Next

        m_PT_Header.OLTCpresent = chkOLTCPresent.Checked

        ' Only two sides are possible here: anything other than the HV radio being checked is
        ' saved as LV_.
        If rdOptOLTCHV.Checked Then
            m_PT_Header.OLTCside = structures.PT_WINDING_SIDE.HV_
        Else
            m_PT_Header.OLTCside = structures.PT_WINDING_SIDE.LV_
        End If
        m_PT_Header.OLTCSerialNUmber = txtOLTCSN.Text
        m_PT_Header.OLTCManufacturer = txtOLTCManufacturer.Text
        m_PT_Header.OLTCModel = txtOLTCModel.Text
        m_PT_Header.OLTCSwitchTime = txtOLTCSwitchTime.PT_TxtValue
        ' Taps are not read from griOLTCTaps. They are taken from the first entry of
        ' PT_MyData.PT_Header. When that array or its OLTCtaps is Nothing, m_PT_Header.OLTCtaps
        ' keeps whatever it held before.
        If Not PT_MyData.PT_Header Is Nothing Then
            If Not PT_MyData.PT_Header(0).OLTCtaps Is Nothing Then
                m_PT_Header.OLTCtaps = PT_MyData.PT_Header(0).OLTCtaps.Clone
            End If
        End If

        ' The DETC block mirrors the OLTC block: the side falls back to LV_, and taps come from
        ' PT_MyData under the same Nothing checks.
        m_PT_Header.DETCpresent = chkDETCPresent.Checked
        If rdOptDETCHV.Checked Then
            m_PT_Header.DETCside = structures.PT_WINDING_SIDE.HV_
        Else
            m_PT_Header.DETCside = structures.PT_WINDING_SIDE.LV_
        End If
        m_PT_Header.DETCSerialNUmber = txtDETCSN.Text
        m_PT_Header.DETCManufacturer = txtDETCManufacturer.Text
        m_PT_Header.DETCModel = txtDETCModel.Text
        m_PT_Header.DETCSwitchTime = txtDETCSwitchTime.PT_TxtValue
        If Not PT_MyData.PT_Header Is Nothing Then
            If Not PT_MyData.PT_Header(0).DETCtaps Is Nothing Then
                m_PT_Header.DETCtaps = PT_MyData.PT_Header(0).DETCtaps.Clone
            End If
        End If

        m_PT_Header.OilType = txtOilType.Text
        ' OilBDV is saved as raw text, unlike OilCn and OilTdn, which go through PT_TxtValue.
        m_PT_Header.OilBDV = txtOilBDV.Text
        m_PT_Header.OilCn = txtOilCn.PT_TxtValue
        m_PT_Header.OilTdn = txtOilTdn.PT_TxtValue / TDfactor

        ' Tolerances are stored as entered; TolDF is not divided by TDfactor, unlike the
        ' dissipation values above.
        m_PT_Header.Tolerances.ChkAll = chkTolAllTolerances.Checked
        m_PT_Header.Tolerances.ChkRatio = chkTolRatio.Checked
        m_PT_Header.Tolerances.TolRatio = txtTolRatio.PT_TxtValue
        m_PT_Header.Tolerances.ChkResistance = chkTolResistance.Checked
        m_PT_Header.Tolerances.TolResistance = txtTolResistance.PT_TxtValue
        m_PT_Header.Tolerances.ChkCapacitance = chkTolCapacitance.Checked
        m_PT_Header.Tolerances.TolCapacitance = txtTolCapacitance.PT_TxtValue
        m_PT_Header.Tolerances.ChkDF = chkTolDF.Checked
        m_PT_Header.Tolerances.TolDF = txtTolDF.PT_TxtValue

' This is the common exit for success, for the failed consistency check and for errors that
' GestError does not resume.
Uscita:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

Errore:
        ' GestError's result picks the recovery: 1 re-runs the failing statement, 2 continues
        ' after it, and 0 or any other value leaves through Uscita.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
        GoTo Uscita
    End Sub

    ''' <summary>
    ''' Copies m_PT_Header into the controls, loading each combo's items before selecting a value.
    ''' </summary>
    Private Sub FillControlValues()
        gcNomProc.Add("ucPTHeader:FillControlValues")
        On Error GoTo Errore

        ' The previous m_IsLoaded is kept so that Uscita can restore it on every exit, including
        ' after an error that leaves through Uscita; during the fill it stays False.
        Dim oldLoaded As Boolean = m_IsLoaded
        m_IsLoaded = False

        ' Layout and messages are set before any value, so the values are written into controls
        ' that are already arranged.
        SetUserControlLayout()
        ChangeUserControlMessages()

        ' Inverse of the save scaling: stored dissipation values are multiplied by TDfactor for
        ' display, and GetTDUOM supplies the matching unit.
        Dim TDfactor As Double
        'Conversion between F and PF
        If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            TDfactor = 100
        Else
            TDfactor = 1
        End If

        txtSubstation.Text = m_PT_Header.Substation
        txtFeeder.Text = m_PT_Header.Feeder
        txtLocation.Text = m_PT_Header.Location
        txtManufacturer.Text = m_PT_Header.Manufacturer
        txtModel.Text = m_PT_Header.Model
        txtSerialNumber.Text = m_PT_Header.SerialNumber
        txtOperator.Text = m_PT_Header.Operator_

        ' Each Load call fills the list and the following Set call selects the stored value, so
        ' the Set must come after its Load.
        LoadComboTrasfoNumPhases(cmbPTPhases)
        SetComboTrasfoNumPhases(cmbPTPhases, m_PT_Header.PtConfiguration.PTPhase)
        LoadComboTrasfoType(cmbPTWindings)
        SetComboTrasfoType(cmbPTWindings, m_PT_Header.PtConfiguration.PTType)
        LoadComboPhases(cmbPTOnePhase)
        SetComboPhases(cmbPTOnePhase, m_PT_Header.PtConfiguration.PTOnePhase)

        SetTextBoxValue(txtNominalPower, m_PT_Header.PtConfiguration.NominalPower, "VA", True)
        SetTextBoxValue(txtPrimaryVoltage, m_PT_Header.PtConfiguration.PrimaryVoltage, "V", True)
        SetTextBoxValue(txtSecondaryVoltage, m_PT_Header.PtConfiguration.SecondaryVoltage, "V", True)
        SetTextBoxValue(txtTertiaryVoltage, m_PT_Header.PtConfiguration.TertiaryVoltage, "V", True)

        LoadComboGroupPrimary(cmbGroupPrimary)
        SetComboGroupPrimary(cmbGroupPrimary, m_PT_Header.PtConfiguration.VectorGroup.Primary)
        ' The Secondary list depends on the stored Primary and PTType, and the Tertiary and number
        ' lists depend on Primary and their own group. Filling them from the record, not from the
        ' combos, keeps the lists consistent with the values being selected.
        LoadComboGroupSecondary(cmbGroupSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.PTType)
        SetComboGroupSecondary(cmbGroupSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Secondary)
        LoadComboGroupTertiary(cmbGroupTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary)
        SetComboGroupTertiary(cmbGroupTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Tertiary)
        LoadComboGroupNumber(cmbGroupNumberSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Secondary)
        SetComboGroupNumber(cmbGroupNumberSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Secondary, m_PT_Header.PtConfiguration.VectorGroup.NumberSecondary)
        LoadComboGroupNumber(cmbGroupNumberTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Tertiary)
        SetComboGroupNumber(cmbGroupNumberTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Tertiary, m_PT_Header.PtConfiguration.VectorGroup.NumberTertiary)

        ' Capacitances are shown in F without scaling; the final True argument matches most fields
        ' here, while Zpu and switch times pass False.
        SetTextBoxValue(txtCnHvGnd, m_PT_Header.CnHvGnd, "F", True)
        SetTextBoxValue(txtCnHvLv, m_PT_Header.CnHvLv, "F", True)
        SetTextBoxValue(txtCnHvT, m_PT_Header.CnHvT, "F", True)
        SetTextBoxValue(txtCnLvGnd, m_PT_Header.CnLvGnd, "F", True)
        SetTextBoxValue(txtCnLvT, m_PT_Header.CnLvT, "F", True)
        SetTextBoxValue(txtCnTGnd, m_PT_Header.CnTGnd, "F", True)

        ' Example: a stored 0.005 with PERCENTAGE is shown as 0.5, with the unit given by
        ' GetTDUOM.
        SetTextBoxValue(txtTDnHvGnd, m_PT_Header.TDnHvGnd * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        SetTextBoxValue(txtTDnHvLv, m_PT_Header.TDnHvLv * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        SetTextBoxValue(txtTDnHvT, m_PT_Header.TDnHvT * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        SetTextBoxValue(txtTDnLvGnd, m_PT_Header.TDnLvGnd * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        SetTextBoxValue(txtTDnLvT, m_PT_Header.TDnLvT * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        SetTextBoxValue(txtTDnTGnd, m_PT_Header.TDnTGnd * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)

        SetTextBoxValue(txtZpu3ph, m_PT_Header.Zpu3ph, "%", False)
        SetTextBoxValue(txtWLoss3ph, m_PT_Header.WLoss3ph, "W", True)
        SetTextBoxValue(txtZpu1ph, m_PT_Header.Zpu1ph, "%", False)
        SetTextBoxValue(txtWLoss1ph, m_PT_Header.WLoss1ph, "W", True)

        ' Labels follow the bushing index layout used by the arrays: indices 0–2 use PhaseNotation
        ' as returned, and 3 is "N". Indices 4–7 use lower-case notation with "1" and 8–11 use
        ' "2", with 7 and 11 set to "n1" and "n2". For example, if PhaseNotation(0) were "A",
        ' lblBush_4 would read "a1".
        lblBush_0.Text = PhaseNotation(0)
        lblBush_1.Text = PhaseNotation(1)
        lblBush_2.Text = PhaseNotation(2)
        lblBush_3.Text = "N"
        lblBush_4.Text = LCase(PhaseNotation(0)) & "1"
        lblBush_5.Text = LCase(PhaseNotation(1)) & "1"
        lblBush_6.Text = LCase(PhaseNotation(2)) & "1"
        lblBush_7.Text = "n1"
        lblBush_8.Text = LCase(PhaseNotation(0)) & "2"
        lblBush_9.Text = LCase(PhaseNotation(1)) & "2"
        lblBush_10.Text = LCase(PhaseNotation(2)) & "2"
        lblBush_11.Text = "n2"

        Dim ar_txtBushSN() As TextBox = {txtBushSN_0, txtBushSN_1, txtBushSN_2, txtBushSN_3, txtBushSN_4, txtBushSN_5, _
        txtBushSN_6, txtBushSN_7, txtBushSN_8, txtBushSN_9, txtBushSN_10, txtBushSN_11}

        Dim ar_txtBushC1n() As Ext_Textbox = {txtBushC1n_0, txtBushC1n_1, txtBushC1n_2, txtBushC1n_3, txtBushC1n_4, txtBushC1n_5, _
        txtBushC1n_6, txtBushC1n_7, txtBushC1n_8, txtBushC1n_9, txtBushC1n_10, txtBushC1n_11}

        Dim ar_txtBushTd1n() As Ext_Textbox = {txtBushTd1n_0, txtBushTd1n_1, txtBushTd1n_2, txtBushTd1n_3, txtBushTd1n_4, txtBushTd1n_5, _
        txtBushTd1n_6, txtBushTd1n_7, txtBushTd1n_8, txtBushTd1n_9, txtBushTd1n_10, txtBushTd1n_11}

        Dim ar_txtBushC2n() As Ext_Textbox = {txtBushC2n_0, txtBushC2n_1, txtBushC2n_2, txtBushC2n_3, txtBushC2n_4, txtBushC2n_5, _
        txtBushC2n_6, txtBushC2n_7, txtBushC2n_8, txtBushC2n_9, txtBushC2n_10, txtBushC2n_11}

        Dim ar_txtBushTd2n() As Ext_Textbox = {txtBushTd2n_0, txtBushTd2n_1, txtBushTd2n_2, txtBushTd2n_3, txtBushTd2n_4, txtBushTd2n_5, _
        txtBushTd2n_6, txtBushTd2n_7, txtBushTd2n_8, txtBushTd2n_9, txtBushTd2n_10, txtBushTd2n_11}

        ' Same fixed 0–11 range as in SaveControlValues, with dissipation multiplied by TDfactor
        ' for display.
        For ix As Integer = 0 To 11
            ar_txtBushSN(ix).Text = m_PT_Header.BushSN(ix)
            SetTextBoxValue(ar_txtBushC1n(ix), m_PT_Header.BushC1n(ix), "F", True)
            SetTextBoxValue(ar_txtBushTd1n(ix), m_PT_Header.BushTd1n(ix) * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
            SetTextBoxValue(ar_txtBushC2n(ix), m_PT_Header.BushC2n(ix), "F", True)
            SetTextBoxValue(ar_txtBushTd2n(ix), m_PT_Header.BushTd2n(ix) * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        Next

        chkOLTCPresent.Checked = m_PT_Header.OLTCpresent
        ' Any stored side other than HV_ checks the LV option.
        If m_PT_Header.OLTCside = structures.PT_WINDING_SIDE.HV_ Then
            rdOptOLTCHV.Checked = True
        Else
            rdOptOLTCLV.Checked = True
        End If
        txtOLTCSN.Text = m_PT_Header.OLTCSerialNUmber
        txtOLTCManufacturer.Text = m_PT_Header.OLTCManufacturer
        txtOLTCModel.Text = m_PT_Header.OLTCModel
        SetTextBoxValue(txtOLTCSwitchTime, m_PT_Header.OLTCSwitchTime, "s", False)
        ' The OLTC panel is enabled only when the stored present flag is set, matching the
        ' checkbox set above.
        pnlOLTC.Enabled = m_PT_Header.OLTCpresent
        ' The tap grid is filled from the record; SaveControlValues does not read this grid back.
        LoadTaps(griOLTCTaps, m_PT_Header.OLTCtaps)

        chkDETCPresent.Checked = m_PT_Header.DETCpresent
        ' As with OLTC, any stored side other than HV_ selects the LV option.
        If m_PT_Header.DETCside = structures.PT_WINDING_SIDE.HV_ Then
            rdOptDETCHV.Checked = True
        Else
            rdOptDETCLV.Checked = True
        End If
        txtDETCSN.Text = m_PT_Header.DETCSerialNUmber
        txtDETCManufacturer.Text = m_PT_Header.DETCManufacturer
        txtDETCModel.Text = m_PT_Header.DETCModel
        SetTextBoxValue(txtDETCSwitchTime, m_PT_Header.DETCSwitchTime, "s", False)
        pnlDETC.Enabled = m_PT_Header.DETCpresent
        LoadTaps(griDETCTaps, m_PT_Header.DETCtaps)

        txtOilType.Text = m_PT_Header.OilType
        txtOilBDV.Text = m_PT_Header.OilBDV
        SetTextBoxValue(txtOilCn, m_PT_Header.OilCn, "F", True)
        ' Oil dissipation follows the same display scaling as the other dissipation values.
        SetTextBoxValue(txtOilTdn, m_PT_Header.OilTdn * TDfactor, GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)

        chkTolAllTolerances.Checked = m_PT_Header.Tolerances.ChkAll
        chkTolRatio.Checked = m_PT_Header.Tolerances.ChkRatio
        SetTextBoxValue(txtTolRatio, m_PT_Header.Tolerances.TolRatio, "%", True)
        chkTolResistance.Checked = m_PT_Header.Tolerances.ChkResistance
        SetTextBoxValue(txtTolResistance, m_PT_Header.Tolerances.TolResistance, "%", True)
        chkTolCapacitance.Checked = m_PT_Header.Tolerances.ChkCapacitance
        SetTextBoxValue(txtTolCapacitance, m_PT_Header.Tolerances.TolCapacitance, "%", True)
        chkTolDF.Checked = m_PT_Header.Tolerances.ChkDF
        ' The DF tolerance unit comes from GetTDToleranceUOM, while the value itself is shown as
        ' stored without TDfactor, matching how it is saved.
        SetTextBoxValue(txtTolDF, m_PT_Header.Tolerances.TolDF, GetTDToleranceUOM(m_MyData.SwInfo.SW_PFValue), True)

Uscita:
        ' Restoring here rather than before Uscita also puts m_IsLoaded back when an error jumps
        ' to Uscita.
        m_IsLoaded = oldLoaded

        gcNomProc.Remove(gcNomProc.Count)

        Exit Sub

Errore:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
        GoTo Uscita
    End Sub

End Class
