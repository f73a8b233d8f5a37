' Lets a user control edit one ratio test: the selected ratio type and the primary, secondary and
' tertiary taps form a key, and a working copy (m_DummyData) of the matching test is rebuilt from
' the stored data (m_MyData) and shown whenever that key changes. A key change runs in a fixed
' order: control values are saved, the new key is read, UpdateUI redraws the combos and clamps the
' taps, ResetDummyData finds or builds the working copy, and FillControlValues shows it. UpdateUI
' clears m_IsLoaded while it fills combos, so the change handlers return at once during that time.
' Taps are kept one-based while combo indices are zero-based, so each transfer adds or subtracts
' one and checks the result against the combo's item count. Option Compare Text makes string
' comparisons in this file ignore case.
Option Compare Text

Imports DPFormLibraryNS
Imports STSPrint

Partial Public Class ucPTRatioTap
    Inherits System.Windows.Forms.UserControl

#Region "Events"

    ''' <summary>
    ''' Reads all three tap combos into the working copy before any reload, so the stored values can
    ''' be reselected after the lists are rebuilt. For example, ActualTap at index 2 is stored as 3,
    ''' and index 2 is selected again if the new list has at least 3 items.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbSTCSAutoTap(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSTCSAutoTap.SelectedIndexChanged, cmbSTCSAutoPhase.SelectedIndexChanged

        ' m_IsLoaded is False while UpdateUI fills these combos, so selections made by code do not
        ' write half-built values back.
        If Not m_IsLoaded Then Exit Sub

        m_DummyData.TapChanger.AutoTap = Combos.GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)

        ' An unselected combo has index -1, which gives 0 here; the range checks below then reject
        ' it.
        m_DummyData.TapChanger.ActualTap = cmbSTCSActualTap.SelectedIndex + 1
        m_DummyData.TapChanger.StartTap = cmbSTCSStartTap.SelectedIndex + 1
        m_DummyData.TapChanger.StopTap = cmbSTCSStopTap.SelectedIndex + 1

        ' The tap lists depend on AutoTap, so they are reloaded only for OLTC_ or DETC_
        ' with STCS on. A stored tap is reselected only if it still falls within the new list.
        ' Otherwise the reloaded combo keeps its own selection.
        If m_DummyData.TapChanger.STCS And (m_DummyData.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.OLTC_ Or m_DummyData.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.DETC_) Then
            Combos.LoadComboSTCSTaps(cmbSTCSActualTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)

            ' For example, a StartTap of 6 against a reloaded list of 5 items fails this test.
            If m_DummyData.TapChanger.ActualTap > 0 And m_DummyData.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count Then
                cmbSTCSActualTap.SelectedIndex = m_DummyData.TapChanger.ActualTap - 1
            End If

            Combos.LoadComboSTCSTaps(cmbSTCSStartTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)

            If m_DummyData.TapChanger.StartTap > 0 And m_DummyData.TapChanger.StartTap <= cmbSTCSStartTap.Items.Count Then
                cmbSTCSStartTap.SelectedIndex = m_DummyData.TapChanger.StartTap - 1
            End If

            Combos.LoadComboSTCSTaps(cmbSTCSStopTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)

            If m_DummyData.TapChanger.StopTap > 0 And m_DummyData.TapChanger.StopTap <= cmbSTCSStopTap.Items.Count Then
                cmbSTCSStopTap.SelectedIndex = m_DummyData.TapChanger.StopTap - 1
            End If
        End If

        ' Runs whether or not the lists were reloaded, so the new AutoTap always reaches
        ' SaveValues and the STCS option visibility.
        SaveValues(m_DummyData)
        SetSTCSOptionsVisibility(m_DummyData)

    End Sub

    ''' <summary>
    ''' Pushes its name onto the gcNomProc trace, and every exit path goes through EX, which pops
    ''' it.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbDataKey(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRatioType.SelectedIndexChanged, cmbTapPrimary.SelectedIndexChanged, cmbTapSecondary.SelectedIndexChanged, cmbTapTertiary.SelectedIndexChanged

        gcNomProc.Add("ucPTRatioI:EventSelectedIndexChanged_cmbDataKey")

        ' On an error, GestError's result picks the path: 1 retries the failing statement, 2 goes
        ' on with the next one, and 0 or any other value leaves through EX.
        On Error GoTo EH

        If Not m_IsLoaded Then GoTo EX

        ' Runs before the key fields are overwritten, so it still works against the previous
        ' selection.
        SaveControlValues()

        ' Without a header the ratio-type combo index is read as HV_LV_. Otherwise it is read
        ' using the PT type of the first header.
        Dim CommonType As CommonEnums.PT_RATIOTYPE = CommonEnums.PT_RATIOTYPE.HV_LV_

        If Not IsNothing(m_MyData.PT_Header) Then
            CommonType = m_MyData.PT_Header(0).PtConfiguration.PTType
        End If

        m_LastSelectedRatioType = Combos.GetOutputTrasfoRatioType(cmbRatioType.SelectedIndex, CType(CommonType, structures.PT_TYPES))
        ' One-based tap numbers. An unselected combo gives 0.
        m_HVLastSelectedTap = cmbTapPrimary.SelectedIndex + 1
        m_LVLastSelectedTap = cmbTapSecondary.SelectedIndex + 1
        m_TLastSelectedTap = cmbTapTertiary.SelectedIndex + 1

        ' Redraws using the old working copy. This reloads the key combos and resets each hidden
        ' tap to 1 before ResetDummyData uses these fields to look up the test.
        UpdateUI(m_DummyData)

        ' Replaces m_DummyData with the test that matches the new key, or with a default one.
        ResetDummyData()

        FillControlValues()

        UpdateControlsVisibility()

        GoTo EX
EH:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo EX
        End Select
EX:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Any of the three nominal voltages recomputes the turn ratio. Errors go to
    ''' ManageInternalError instead of escaping the event.
    ''' </summary>
    Private Sub txtVPrimaryNom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVPrimaryNom.Validated, txtVSecondaryNom.Validated, txtVTertiaryNom.Validated

        Try
            UpdateTurnRatio()

        Catch ex As Exception

            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    Private Sub griMeasures_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles griMeasures.SelectionChanged
        CheckEvaluateClear()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' The results form that Save and SaveOnlyCurrentChange hand m_MyData to. Init sets it.
    ''' </summary>
    Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Must run before Save or SaveOnlyCurrentChange, because they call through Owner. The CType
    ''' throws if FormParent is not a FrmResult.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)

        Owner = CType(FormParent, FrmResult)
        ' A new plan row has no stored test yet; Start, SyncSTCS, SyncTap and the callback walk the array.
        If m_MyData.PT_RatioTap Is Nothing Then m_MyData.PT_RatioTap = New struct_PT_RATIO() {}

        ' Builds the first working copy from the current key fields.
        ResetDummyData()

    End Sub

    ''' <summary>
    ''' Looks up the stored test for the key through GetTestBySides. If the call sets
    ''' DifferentRatio, that clone is kept and the method stops. Otherwise the method starts again
    ''' from a clone of the defaults. If the ratio type did not change, it carries over the tap
    ''' changer, test range, test voltage and frequency, and clears the measures. It then applies
    ''' the tap voltages and the nominal ratio.
    ''' </summary>
    Private Sub ResetDummyData()

        Try

            Dim DifferentRatio As Boolean = False
            Dim Temp_Selected_RatioType As Object

            ' Copies are taken before m_DummyData is overwritten, so the previous settings stay
            ' available to carry over.
            Dim Temp_structTapChanger As structures.PT_TAP_CHANGER = CType(m_DummyData.TapChanger.Clone, structures.PT_TAP_CHANGER)

            Dim Temp_Tested_PT_Ratio As structures.struct_PT_RATIO = CType(m_DummyData.Clone, structures.struct_PT_RATIO)

            Temp_Selected_RatioType = m_DummyData.RatioType

            m_DummyData = CType(CType(m_MyData.GetTestBySides(PlanTest, m_LastSelectedRatioType, m_HVLastSelectedTap, m_LVLastSelectedTap, m_TLastSelectedTap, DifferentRatio), structures.struct_PT_RATIO).Clone, structures.struct_PT_RATIO)

            If DifferentRatio Then Exit Sub

            m_DummyData = CType(defaults.def_PTRATIO.Clone, structures.struct_PT_RATIO)

            ' For example, moving from one HV tap to another under HV_LV_ keeps the test voltage,
            ' frequency and tap changer but drops the readings. Switching to HV_T_ keeps only the
            ' defaults.
            If Temp_Selected_RatioType = m_LastSelectedRatioType Then

                m_DummyData.TapChanger = CType(Temp_structTapChanger.Clone, structures.PT_TAP_CHANGER)
                m_DummyData.TestRange = Temp_Tested_PT_Ratio.TestRange
                m_DummyData.TestV = Temp_Tested_PT_Ratio.TestV
                m_DummyData.TestFrequency = Temp_Tested_PT_Ratio.TestFrequency

                Dim nIndex As Object
                Dim nPhase As Object

                ' Each measure is replaced by an empty one with only its Phase copied, so the
                ' phase layout of the defaults is kept and the values are lost.
                For nIndex = 0 To m_DummyData.Measures.GetUpperBound(0)

                    nPhase = m_DummyData.Measures(nIndex).Phase

                    m_DummyData.Measures(nIndex) = New structures.struct_PTRATIO_Measures With {.Phase = nPhase}

                Next

            End If

            ' Starts from the header's voltages, then lets a tap table replace one side. For
            ' example, a DETC on HV with tap 3 selected takes PrimaryVoltage from DETCtaps(2). A
            ' tap beyond the table's length leaves the header voltage in place.
            m_DummyData.ptConfiguration = m_MyData.PT_Header(0).PtConfiguration

            If (m_MyData.PT_Header(0).DETCpresent AndAlso Not IsNothing(m_MyData.PT_Header(0).DETCtaps)) Then

                Select Case m_MyData.PT_Header(0).DETCside

                    Case structures.PT_WINDING_SIDE.HV_

                        If (m_HVLastSelectedTap > m_MyData.PT_Header(0).DETCtaps.Length) Then Exit Select

                        m_DummyData.ptConfiguration.PrimaryVoltage = m_MyData.PT_Header(0).DETCtaps(m_HVLastSelectedTap - 1).Voltage

                    Case structures.PT_WINDING_SIDE.LV_

                        If (m_LVLastSelectedTap > m_MyData.PT_Header(0).DETCtaps.Length) Then Exit Select

                        m_DummyData.ptConfiguration.SecondaryVoltage = m_MyData.PT_Header(0).DETCtaps(m_LVLastSelectedTap - 1).Voltage

                End Select
            End If

            ' Runs after the DETC block, so when both changers are on the same side, the OLTC tap
            ' voltage is the one kept.
            If (m_MyData.PT_Header(0).OLTCpresent AndAlso Not IsNothing(m_MyData.PT_Header(0).OLTCtaps)) Then

                Select Case m_MyData.PT_Header(0).OLTCside

                    Case structures.PT_WINDING_SIDE.HV_

                        If (m_HVLastSelectedTap > m_MyData.PT_Header(0).OLTCtaps.Length) Then Exit Select

                        m_DummyData.ptConfiguration.PrimaryVoltage = m_MyData.PT_Header(0).OLTCtaps(m_HVLastSelectedTap - 1).Voltage

                    Case structures.PT_WINDING_SIDE.LV_

                        If (m_LVLastSelectedTap > m_MyData.PT_Header(0).OLTCtaps.Length) Then Exit Select

                        m_DummyData.ptConfiguration.SecondaryVoltage = m_MyData.PT_Header(0).OLTCtaps(m_LVLastSelectedTap - 1).Voltage

                End Select
            End If


            ' For example, 400 V primary and 100 V secondary under HV_LV_ give a NomRatio of 4.
            ' Any other ratio type leaves the default NomRatio.
            Select Case m_DummyData.RatioType

                Case CommonEnums.PT_RATIOTYPE.HV_LV_

                    m_DummyData.NomRatio = m_DummyData.ptConfiguration.PrimaryVoltage / m_DummyData.ptConfiguration.SecondaryVoltage

                Case CommonEnums.PT_RATIOTYPE.HV_T_
                    m_DummyData.NomRatio = m_DummyData.ptConfiguration.PrimaryVoltage / m_DummyData.ptConfiguration.TertiaryVoltage

            End Select

            ResetVoltageForMeasure(False)

        Catch ex As Exception

            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' GetTestIndex returns -1 when no stored test exists for the current key. Add is enabled only
    ''' in that case, and Remove only otherwise.
    ''' </summary>
    Public Sub CheckTap()

        Try

            If GetTestIndex() <> -1 Then

                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = True

            Else

                btnAddTap.Enabled = True
                btnRemoveTap.Enabled = False

            End If

        Catch ex As Exception

            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the control values into m_MyData first, so the owner receives the edits.
    ''' </summary>
    Public Sub Save()

        SaveControlValues()
        Owner.Save(m_MyData)

    End Sub

    ''' <summary>
    ''' Same order as Save, but the owner's SaveOnlyCurrentChange is called.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()

        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)

    End Sub

    ''' <summary>
    ''' Clears m_IsLoaded first and sets it again last, so the combo loads in between do not fire
    ''' the edit handlers. Without a header, the ratio-type list is built as for a three-winding
    ''' transformer.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As structures.struct_PT_RATIO)

        m_IsLoaded = False

        'RATIO TYPE
        If Not IsNothing(m_MyData.PT_Header) Then
            Combos.LoadComboTrasfoRatioType(cmbRatioType, m_MyData.PT_Header(0).PtConfiguration.PTType)
            Combos.SetComboTrasfoRatioType(cmbRatioType, m_MyData.PT_Header(0).PtConfiguration.PTType, m_LastSelectedRatioType)
        Else
            Combos.LoadComboTrasfoRatioType(cmbRatioType, structures.PT_TYPES.THREEWINDING_)
            Combos.SetComboTrasfoRatioType(cmbRatioType, structures.PT_TYPES.THREEWINDING_, m_LastSelectedRatioType)
        End If

        ' RATIO KEY 
        Combos.LoadComboTaps(cmbTapPrimary, structures.PT_WINDING_SIDE.HV_, m_MyData.PT_Header)
        ' Same as 1..Count. For example, a stored tap of 4 with only 3 items falls back to the
        ' first item.
        If (m_HVLastSelectedTap > 0) And (m_HVLastSelectedTap < cmbTapPrimary.Items.Count + 1) Then
            cmbTapPrimary.SelectedIndex = (m_HVLastSelectedTap - 1)
        Else
            cmbTapPrimary.SelectedIndex = 0
        End If

        Combos.LoadComboTaps(cmbTapSecondary, structures.PT_WINDING_SIDE.LV_, m_MyData.PT_Header)
        If (m_LVLastSelectedTap > 0) And (m_LVLastSelectedTap < cmbTapSecondary.Items.Count + 1) Then
            cmbTapSecondary.SelectedIndex = (m_LVLastSelectedTap - 1)
        Else
            cmbTapSecondary.SelectedIndex = 0
        End If

        ' Loaded without a side or header. UpdateControlsVisibility always hides it.
        Combos.LoadComboTaps(cmbTapTertiary)
        If (m_TLastSelectedTap > 0) And (m_TLastSelectedTap < cmbTapTertiary.Items.Count + 1) Then
            cmbTapTertiary.SelectedIndex = (m_TLastSelectedTap - 1)
        Else
            cmbTapTertiary.SelectedIndex = 0
        End If

        UpdateControlsVisibility()

        ' Must follow UpdateControlsVisibility. A tap whose combo is hidden is reset to 1, so the
        ' lookup does not use a tap from another configuration. Because the tertiary combo is
        ' always hidden, m_TLastSelectedTap ends as 1.
        If Not (cmbTapPrimary.Visible) Then m_HVLastSelectedTap = 1

        If Not (cmbTapSecondary.Visible) Then m_LVLastSelectedTap = 1

        If Not (cmbTapTertiary.Visible) Then m_TLastSelectedTap = 1

        ' The separator is made taller for ratio types other than HV_LV_.
        If (Item.RatioType = CommonEnums.PT_RATIOTYPE.HV_LV_) Then

            lblLineSep1.Size = New Size(4, 105)

        Else

            lblLineSep1.Size = New Size(4, 133)

        End If

        'VOLTAGE PRIMARY, SECONDARY, TERTIARY
        Utilities.SetTextBoxValue(txtVPrimaryNom, Item.ptConfiguration.PrimaryVoltage, "V", True)
        Utilities.SetTextBoxValue(txtVSecondaryNom, Item.ptConfiguration.SecondaryVoltage, "V", True)
        Utilities.SetTextBoxValue(txtVTertiaryNom, Item.ptConfiguration.TertiaryVoltage, "V", True)


        ' FILL CONTROLS
        If Item.ptConfiguration.PTPhase = structures.PT_PHASES.ONE_ Then

            ' Single phase: the vector group panel is replaced by a phase selector.
            PnlVectorGroup.Visible = False
            cmbPTOnePhase.Visible = True

            ' SET PHASE
            Combos.LoadComboPhases(cmbPTOnePhase)
            Combos.SetComboPhases(cmbPTOnePhase, Item.ptConfiguration.PTOnePhase)

            Combos.LoadComboTrasfoNumPhases(cmbPTPhases)
            Combos.SetComboTrasfoNumPhases(cmbPTPhases, Item.ptConfiguration.PTPhase)

        Else

            ' Three phase: the secondary and tertiary group lists depend on the primary group, and
            ' each group-number list depends on its pair of groups.
            PnlVectorGroup.Visible = True

            ' SET GROUP
            Combos.LoadComboGroupPrimary(cmbPrim)
            Combos.SetComboGroupPrimary(cmbPrim, Item.ptConfiguration.VectorGroup.Primary)

            Combos.LoadComboGroupSecondary(cmbSec, Item.ptConfiguration.VectorGroup.Primary, Item.ptConfiguration.PTType)
            Combos.SetComboGroupSecondary(cmbSec, Item.ptConfiguration.VectorGroup.Primary, Item.ptConfiguration.VectorGroup.Secondary)

            Combos.LoadComboGroupTertiary(cmbTer, Item.ptConfiguration.VectorGroup.Primary)
            Combos.SetComboGroupTertiary(cmbTer, Item.ptConfiguration.VectorGroup.Primary, Item.ptConfiguration.VectorGroup.Tertiary)


            Combos.LoadComboGroupNumber(cmbGroupSec, Item.ptConfiguration.VectorGroup.Primary, Item.ptConfiguration.VectorGroup.Secondary)
            Combos.SetComboGroupNumber(cmbGroupSec, Item.ptConfiguration.VectorGroup.Primary, Item.ptConfiguration.VectorGroup.Secondary, Item.ptConfiguration.VectorGroup.NumberSecondary)


            Combos.LoadComboGroupNumber(cmbGroupTer, Item.ptConfiguration.VectorGroup.Primary, Item.ptConfiguration.VectorGroup.Tertiary)
            Combos.SetComboGroupNumber(cmbGroupTer, Item.ptConfiguration.VectorGroup.Primary, Item.ptConfiguration.VectorGroup.Tertiary, Item.ptConfiguration.VectorGroup.NumberTertiary)

            ' SET PHASE
            Combos.LoadComboTrasfoNumPhases(cmbPTPhases)

            Combos.SetComboTrasfoNumPhases(cmbPTPhases, Item.ptConfiguration.PTPhase)

            cmbPTOnePhase.Visible = False

        End If

        ' Runs after the nominal voltages are written to their text boxes.
        UpdateTurnRatio()

        'NOMINAL RATIO
        Utilities.SetTextBoxValue(txtNomRatio, Item.NomRatio, "", True)

        'TEST RANGE
        Combos.SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_RATIO, Item.TestRange, m_MyData)

        'VOLTAGE TEST
        Utilities.SetTextBoxValue(txtTestV, Item.TestV, "V", True)

        'FREQUENCY TEST
        Utilities.SetTextBoxValue(txtTestFreq, Item.TestFrequency, "Hz", True)

        'CONTROL TAP CHANGER AND PULSE

        PnlTapChanger.Visible = Item.TapChanger.STCS

        chkSTCS.Checked = Item.TapChanger.STCS

        'AUTO TAP
        Combos.LoadComboTrasfoAutoTap(m_DummyData, m_MyData.PT_Header(0), cmbSTCSAutoTap, m_LastSelectedRatioType)

        ' The auto-tap list is built from the working copy and the current ratio type, then set
        ' from Item.
        Combos.SetComboTrasfoAutoTap(cmbSTCSAutoTap, Item.TapChanger.AutoTap)

        Utilities.SetTextBoxValue(txtSTCSPulse, Item.TapChanger.Pulse, "s", True)


        Dim ptConfig As structures.PT_CONFIGURATION
        ' The auto-phase list comes from the working copy's configuration, not from Item's.
        ptConfig = m_DummyData.ptConfiguration


        Combos.LoadComboTrasfoAutoPhase(ptConfig, cmbSTCSAutoPhase)
        Combos.SetComboTrasfoAutoPhase(cmbSTCSAutoPhase, Item.TapChanger.AutoPhase)

        SetSTCSOptionsVisibility(Item)

        ' ricarico le combo solo se il programma non è in stato di run test
        If g_fMain.TCPProtocol.Device.State <> ProtocolEnums.DeviceState.RUNTEST Then

            Combos.LoadComboSTCSTaps(cmbSTCSActualTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
            Combos.LoadComboSTCSTaps(cmbSTCSStartTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
            Combos.LoadComboSTCSTaps(cmbSTCSStopTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)

        End If

        ' During a test run the lists were not reloaded, so each stored tap is checked against the
        ' list already in the combo.
        If Item.TapChanger.ActualTap > 0 And Item.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count Then
            cmbSTCSActualTap.SelectedIndex = Item.TapChanger.ActualTap - 1
        End If

        If Item.TapChanger.StartTap > 0 And Item.TapChanger.StartTap <= cmbSTCSStartTap.Items.Count Then
            cmbSTCSStartTap.SelectedIndex = Item.TapChanger.StartTap - 1
        End If

        If Item.TapChanger.StopTap > 0 And Item.TapChanger.StopTap <= cmbSTCSStopTap.Items.Count Then
            cmbSTCSStopTap.SelectedIndex = Item.TapChanger.StopTap - 1
        End If

        ' visualizzazione misure

        LoadGridPTRatioMeasures(Item.Measures)
        ' Runs after the measures grid is filled.
        SetUserControlLayout()


        m_IsLoaded = True

    End Sub

    ''' <summary>
    ''' A winding's tap combo is shown only when a DETC or OLTC sits on that side and the ratio type
    ''' uses that winding. The tap labels depend only on the ratio type. For example, with an OLTC
    ''' on LV and ratio type HV_T_, no tap combo is shown but the primary and tertiary labels are.
    ''' </summary>
    Private Sub UpdateControlsVisibility()

        Try

            Dim nBoolHV As Boolean = False
            Dim nBoolLV As Boolean = False

            'disabilita le tabelle di rapporti di trasformazione dei trasformatori che non dispongono di cambio di rapporto 

            If (m_MyData.PT_Header(0).DETCpresent) Then

                If (m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.HV_) Then

                    nBoolHV = True

                ElseIf (m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.LV_) Then

                    nBoolLV = True

                End If

            End If

            If (m_MyData.PT_Header(0).OLTCpresent) Then

                If (m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.HV_) Then

                    nBoolHV = True

                ElseIf (m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.LV_) Then

                    nBoolLV = True

                End If

            End If


            lblTapPrimary.Visible = ((m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_) Or (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_))
            lblTapSecondary.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_)
            lblTapTertiary.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_)

            cmbTapPrimary.Visible = nBoolHV And ((m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_) Or (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_))
            cmbTapSecondary.Visible = nBoolLV And (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_)
            ' The tertiary tap combo is never shown, whatever changer or ratio type is set.
            cmbTapTertiary.Visible = False

            ' Voltage boxes and vector group combos follow the windings of the ratio type: the
            ' primary is shown for both types, the secondary for HV_LV_, and the tertiary for
            ' HV_T_.
            txtVPrimaryNom.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_) Or (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_)
            txtVSecondaryNom.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_)
            txtVTertiaryNom.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_)

            cmbPrim.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_) Or (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_)
            cmbSec.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_)
            cmbGroupSec.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_LV_)
            cmbTer.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_)
            cmbGroupTer.Visible = (m_LastSelectedRatioType = CommonEnums.PT_RATIOTYPE.HV_T_)

        Catch ex As Exception

            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

#End Region

End Class
