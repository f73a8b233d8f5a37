' Edits the automatic tan-delta test settings held in m_MyData through a working record,
' m_DummyData, that the controls display and edit. ResetDummyData finds the stored record for the
' current test plan and test type, or builds one from defaults when none is found. UpdateUI copies
' m_DummyData into the combos, text boxes and test grid. SaveValues reads the controls back into
' m_DummyData, and SaveControlValues then writes it into m_MyData. The add and remove tap buttons
' change the test plan for the current equipment type, then refresh the controls and save through
' the Owner.
Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

    REM ==========================================================================
    Private Sub ResetDummyData()
        ' Despite its name, tmpForDefault ends True when an existing record was found, and False
        ' when the defaults block below must build one.
        Dim tmpForDefault As Boolean
        Dim tmpOldData As STSPrint.structures.struct_TANDELTAAUTO
        Dim tmpResultType As MD_STSPRO.RESULT_TYPE

        ' Keeps the previous working record so that its voltage and frequency sweep tables can be
        ' moved onto a freshly built default record further down.
        tmpOldData = CType(m_DummyData.Clone, STSPrint.structures.struct_TANDELTAAUTO)

        If m_MyData.REACTOR_TAN_DELTAAUTO IsNot Nothing Then
            ' PlanTest reports a TANGENT_DELTAAUTO testtype for the reactor and generic result types, so
            ' this branch is used only there. If several entries match the last selected test
            ' type, the last one wins. If none match, tmpForDefault stays False and defaults are
            ' used.
            If PlanTest.testtype = STSPrint.structures.MODULE_ID.TANGENT_DELTAAUTO And m_MyData.REACTOR_TAN_DELTAAUTO.Length > 0 Then
                tmpForDefault = False
                For I As Integer = m_MyData.REACTOR_TAN_DELTAAUTO.GetLowerBound(0) To m_MyData.REACTOR_TAN_DELTAAUTO.GetUpperBound(0)
                    If m_LastSelectedTestType = m_MyData.REACTOR_TAN_DELTAAUTO(I).TDTestType Then
                        m_DummyData = m_MyData.REACTOR_TAN_DELTAAUTO(I)
                        tmpForDefault = True
                    End If
                Next
            End If
        ElseIf m_MyData.TAN_DELTAAUTO IsNot Nothing Then
            ' For generic tan-delta data only the first stored record is used. Otherwise the
            ' record comes from GetTestTangentDelta, which also receives tmpForDefault, and
            ' whatever tmpForDefault holds afterwards decides whether defaults are applied.
            If PlanTest.testtype = STSPrint.structures.MODULE_ID.TANGENT_DELTAAUTO And m_MyData.TAN_DELTAAUTO.Length > 0 Then
                m_DummyData = m_MyData.TAN_DELTAAUTO(0)
                tmpForDefault = True
            Else
                m_DummyData = CType(m_MyData.GetTestTangentDelta(PlanTest, m_LastSelectedTestType, tmpForDefault), STSPrint.structures.struct_TANDELTAAUTO).Clone()
            End If
        Else
            ' Neither reactor nor generic data exists, so the test-plan lookup through
            ' GetTestTangentDelta is the only source, and tmpForDefault again decides whether the
            ' defaults block below runs.
            m_DummyData = CType(m_MyData.GetTestTangentDelta(PlanTest, m_LastSelectedTestType, tmpForDefault), STSPrint.structures.struct_TANDELTAAUTO).Clone()
        End If

        ' Runs only when no stored record was found. It builds m_DummyData from def_TANDELTAAUTO
        ' and then fills in the test type, the capacitance, the nominal values and the sweep
        ' tables.
        If Not tmpForDefault Then
            m_DummyData = CType(defaults.def_TANDELTAAUTO.Clone, STSPrint.structures.struct_TANDELTAAUTO)

            ' ----------------------------------
            ' Tipo di test
            m_DummyData.TDTestType = m_LastSelectedTestType

            ' ----------------------------------
            ' Modalità di test
            tmpResultType = MD_STSPRO.GetResultType(m_MyData)
            ' m_IsLoaded stays False while the capacitance combo is refilled and forced to its
            ' first entry, and it is set back to True straight afterwards.
            m_IsLoaded = False
            Select Case tmpResultType
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    Combos.LoadComboTDCapacitanceVT(cmbTDCapacitance)
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    Combos.LoadComboTDCapacitanceCT(cmbTDCapacitance)
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    Combos.LoadComboTDCapacitanceCB(cmbTDCapacitance, m_LastSelectedTestType)
                Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                    Combos.LoadComboTDCapacitancePT(cmbTDCapacitance, m_LastSelectedTestType, m_PTConf)
                Case MD_STSPRO.RESULT_TYPE.REACTOR
                    Combos.LoadComboTDCapacitanceReactor(cmbTDCapacitance, m_LastSelectedTestType)
                Case Else
                    Combos.LoadComboTDCapacitanceCustom(cmbTDCapacitance)
            End Select
            ' The first combo entry is selected, and index 0 is also converted with
            ' GetOutputTDCapacitance, so the stored TDCapacitance matches what the combo shows.
            cmbTDCapacitance.SelectedIndex = 0
            m_DummyData.TDCapacitance = Combos.GetOutputTDCapacitance(0)
            m_IsLoaded = True

            ' ----------------------------------
            ' Preleva i parametri nominali
            Select Case tmpResultType
                ' VT nominals always come from the C1/Td1 pair of the first header. Only the
                ' record fields are set here; the text boxes are not written.
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    m_DummyData.Cnominal = m_MyData.VT_Header(0).Cn1
                    m_DummyData.DFNominal = m_MyData.VT_Header(0).Td1
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    ' For CT, C1 takes Cn1/Td1 and C2 takes Cn2/Td2. Any other capacitance keeps
                    ' the default nominals and leaves the text boxes untouched. Power transformer,
                    ' reactor and other types get no nominals in this Select at all.
                    If m_DummyData.TDCapacitance = STSPrint.structures.TDCAPACITANCE.CT_C1_ Then
                        m_DummyData.Cnominal = m_MyData.CT_Header(0).Cn1
                        m_DummyData.DFNominal = m_MyData.CT_Header(0).Td1
                        Utilities.SetTextBoxValue(txtCnominal, m_DummyData.Cnominal, "F", True)
                        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
                            ' Dissipation factors are stored as fractions and shown multiplied by
                            ' 100 in percentage mode. For example, a stored 0.005 appears as 0.5.
                            Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal * 100, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
                        Else
                            Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
                        End If
                    ElseIf m_DummyData.TDCapacitance = STSPrint.structures.TDCAPACITANCE.CT_C2_ Then
                        m_DummyData.Cnominal = m_MyData.CT_Header(0).Cn2
                        m_DummyData.DFNominal = m_MyData.CT_Header(0).Td2
                        Utilities.SetTextBoxValue(txtCnominal, m_DummyData.Cnominal, "F", True)
                        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
                            Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal * 100, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
                        Else
                            Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
                        End If
                    End If
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    If m_DummyData.TDCapacitance = STSPrint.structures.TDCAPACITANCE.CB_A_ Then
                        m_DummyData.Cnominal = m_MyData.CB_Header(0).CnA
                        m_DummyData.DFNominal = m_MyData.CB_Header(0).TdnA
                    ElseIf m_DummyData.TDCapacitance = STSPrint.structures.TDCAPACITANCE.CB_B_ Then
                        m_DummyData.Cnominal = m_MyData.CB_Header(0).CnB
                        m_DummyData.DFNominal = m_MyData.CB_Header(0).TdnB
                    End If
                    ' For a circuit breaker the text boxes are written even when the capacitance
                    ' is neither A nor B, and in that case they show the default nominals.
                    Utilities.SetTextBoxValue(txtCnominal, m_DummyData.Cnominal, "F", True)
                    If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
                        Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal * 100, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
                    Else
                        Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
                    End If
            End Select

            ' ----------------------------------
            '  Prelievo dei valori dello sweep
            If tmpOldData.VSweepVoltage IsNot Nothing Then m_DummyData.VSweepVoltage = CType(tmpOldData.VSweepVoltage.Clone, STSPrint.structures.struct_TDVoltages())
            ' A sweep table is carried over only when the old record had one. When it is Nothing,
            ' the default record's own table stays.
            If tmpOldData.FSweepFrequency IsNot Nothing Then m_DummyData.FSweepFrequency = CType(tmpOldData.FSweepFrequency.Clone, STSPrint.structures.struct_TDFrequencies())

            SetTestSweepDefault()
            CalculateCompensationFactor()
        End If
        ' Runs on both paths, so the sweep layout is rebuilt whether the record was found or newly
        ' built.
        SetTestSweepLayoutAndData()
    End Sub
    REM ==========================================================================
    Sub CheckTap()
        ' Without an OrdinalKey both tap buttons are disabled. With one, only one button is
        ' enabled: Add when the selected test type is not yet defined, Remove when it is.
        If PlanTest.OrdinalKey IsNot Nothing Then
            If Not CheckTDTestTypeIsDefined(m_LastSelectedTestType) Then
                btnAddTap.Enabled = True
                btnRemoveTap.Enabled = False
            Else
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = True
            End If
        Else
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
        End If
    End Sub
    REM ==========================================================================
    Public Sub Save()
        ' Control values are written into m_MyData first, so the Owner receives the current edits.
        ' Nothing is passed on when Owner is Nothing.
        SaveControlValues()
        If Owner IsNot Nothing Then Owner.Save(m_MyData)
    End Sub
    REM ==========================================================================
    Public Sub SaveOnlyCurrentChange()
        ' Same order as Save, but the Owner is called through SaveOnlyCurrentChange instead.
        SaveControlValues()
        If Owner IsNot Nothing Then Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub
    REM ==========================================================================
    Private Sub UpdateUI(ByRef Item As STSPrint.structures.struct_TANDELTAAUTO)
        ' The combos are rebuilt for the equipment type, then the last selected test type and the
        ' record's capacitance are selected in them. The reactor capacitance list is keyed on
        ' m_DummyData.TDTestType, while the other types use m_LastSelectedTestType.
        m_IsLoaded = False
        Select Case MD_STSPRO.GetResultType(m_MyData)
            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                Combos.LoadComboTDTestTypesVT(cmbTDTestType)
                Combos.SetComboTDTestTypesVT(cmbTDTestType, m_LastSelectedTestType)
                Combos.LoadComboTDCapacitanceVT(cmbTDCapacitance)
            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                Combos.LoadComboTDTestTypesCT(cmbTDTestType)
                Combos.SetComboTDTestTypesCT(cmbTDTestType, m_LastSelectedTestType)
                Combos.LoadComboTDCapacitanceCT(cmbTDCapacitance)
            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                Combos.LoadComboTDTestTypesCB(cmbTDTestType)
                Combos.SetComboTDTestTypesCB(cmbTDTestType, m_LastSelectedTestType)
                Combos.LoadComboTDCapacitanceCB(cmbTDCapacitance, m_LastSelectedTestType)
            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                Combos.LoadComboTDTestTypesPT(cmbTDTestType, m_LastSelectedTestType, m_PTConf)
                Combos.SetComboTDTestTypesPT(cmbTDTestType, m_LastSelectedTestType)
                Combos.LoadComboTDCapacitancePT(cmbTDCapacitance, m_LastSelectedTestType, m_PTConf)
            Case MD_STSPRO.RESULT_TYPE.REACTOR
                Combos.LoadComboTDTestTypesReactor(cmbTDTestType)
                Combos.SetComboTDTestTypesReactor(cmbTDTestType, m_LastSelectedTestType)
                Combos.LoadComboTDCapacitanceReactor(cmbTDCapacitance, m_DummyData.TDTestType)
            Case Else
                Combos.LoadComboTDTestTypesCustom(cmbTDTestType)
                Combos.SetComboTDTestTypesCustom(cmbTDTestType, m_LastSelectedTestType)
                Combos.LoadComboTDCapacitanceCustom(cmbTDCapacitance)
        End Select
        Combos.SetComboTDCapacitance(cmbTDCapacitance, m_DummyData.TDCapacitance)

        ' The nominal text boxes can only be edited while SetNominals is set. The same pattern
        ' links the compensation flag to txtK.
        chkSetNominals.Checked = m_DummyData.SetNominals
        txtCnominal.Enabled = m_DummyData.SetNominals
        txtDFNominal.Enabled = m_DummyData.SetNominals
        Utilities.SetTextBoxValue(txtCnominal, m_DummyData.Cnominal, "F", True)
        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal * 100, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        Else
            Utilities.SetTextBoxValue(txtDFNominal, m_DummyData.DFNominal, MD_STSPRO.GetTDUOM(m_MyData.SwInfo.SW_PFValue), True)
        End If

        chkCompensation.Checked = m_DummyData.Compensation
        txtK.Enabled = m_DummyData.Compensation
        Utilities.SetTextBoxValue(txtK, m_DummyData.k, " ", True)

        Utilities.SetTextBoxValue(txtAmbientT, m_DummyData.AmbientCondition.AmbientT, "°C", True)
        Utilities.SetTextBoxValue(txtOilT, m_DummyData.AmbientCondition.OilT, "°C", True)
        Utilities.SetTextBoxValue(txtHumidity, m_DummyData.AmbientCondition.Humidity, "%", True)
        Combos.LoadComboBushingType(cmbBushingType)
        Combos.SetComboBushingType(cmbBushingType, m_DummyData.AmbientCondition.BushingType)

        ' --------------------------------------
        ' Carica la griglia dei Test
        LoadTDTests()

        ' When the record has tests, the first grid row is selected and its details are loaded.
        ' m_LastTDTestAutoNumber becomes 0 on success and -1 on failure, and it is left unchanged
        ' when there are no tests.
        If m_DummyData.Tests IsNot Nothing AndAlso m_DummyData.Tests.Length > 0 Then
            griTests.Rows(0).Selected = True
            If LoadTDTestDetails(m_DummyData.Tests(0)) Then
                m_LastTDTestAutoNumber = 0
            Else
                m_LastTDTestAutoNumber = -1
            End If

        End If

        ChangeUserControlMessages()

        m_IsLoaded = True
    End Sub
    REM ==========================================================================
    Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_TANDELTAAUTO)
        ' SaveValues is the reverse of UpdateUI. It copies the control values into the given
        ' record.
        Item.SetNominals = chkSetNominals.Checked
        Item.Cnominal = txtCnominal.PT_TxtValue
        Item.DFNominal = txtDFNominal.PT_TxtValue
        ' Undoes the display scaling done in UpdateUI. For example, 0.5 typed in percentage mode
        ' is stored as 0.005.
        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            Item.DFNominal *= 0.01
        End If

        Item.Compensation = chkCompensation.Checked
        Item.k = txtK.PT_TxtValue

        Item.AmbientCondition.AmbientT = txtAmbientT.PT_TxtValue
        Item.AmbientCondition.OilT = txtOilT.PT_TxtValue
        Item.AmbientCondition.Humidity = txtHumidity.PT_TxtValue
        ' The combo index is cast straight to BUSHING_TYPE, so this depends on the combo order
        ' matching the enumeration order. With no selection, the previous value is kept.
        If cmbBushingType.SelectedIndex <> -1 Then
            Item.AmbientCondition.BushingType = CType(cmbBushingType.SelectedIndex, STSPrint.structures.BUSHING_TYPE)
        End If

        ' Only the field group for the checked sweep option is written, and the others keep their
        ' values. A voltage sweep stores its fixed frequency, a frequency sweep stores its fixed
        ' voltage, and the single test stores both.
        If rdNone.Checked Then
            Item.SingleMode = Combos.GetOutputTDMode(cmbSweepMode.SelectedIndex)
            Item.SingleVoltage = txtVoltage.PT_TxtValue
            Item.SingleFrequency = txtFrequency.PT_TxtValue
        ElseIf rdVoltage.Checked Then
            Item.VSweepMode = Combos.GetOutputTDMode(cmbSweepMode.SelectedIndex)
            Item.VSweepFrequency = txtFrequency.PT_TxtValue
        ElseIf rdFrequency.Checked Then
            Item.FSweepMode = Combos.GetOutputTDMode(cmbSweepMode.SelectedIndex)
            Item.FSweepVoltage = txtVoltage.PT_TxtValue
        End If
    End Sub
    REM ==========================================================================
    Private Sub SaveControlValues()
        ' gcNomProc records the procedure name on entry, and P_EXIT removes its last entry again.
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo P_ERR

        SaveValues(m_DummyData)

        ' While a test is running, only m_DummyData is updated and m_MyData is left unchanged. A
        ' plan whose type is TANGENT_DELTAAUTO goes to the generic store; every other plan is
        ' saved under its own test type.
        If Not IsRunningTest Then
            If PlanTest.testtype = STSPrint.structures.MODULE_ID.TANGENT_DELTAAUTO Then
                m_MyData.SaveTanDeltaGeneric(m_DummyData)
            Else
                m_MyData.SaveTanDelta(PlanTest.testtype, m_DummyData)
            End If
        End If

P_EXIT:
        gcNomProc.Remove(gcNomProc.Count)
        REM ----------------------------------------------------------------------
        Exit Sub
P_ERR:
        ' GestError's result picks the recovery: 1 retries the failing line, 2 continues after it,
        ' and 0 leaves through P_EXIT.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : Resume P_EXIT
        End Select
    End Sub
    REM ==========================================================================

    Private Sub btnAddTap_Click(sender As Object, e As EventArgs) Handles btnAddTap.Click
        Dim bRet As Boolean

        ' The test plan entry at PlanTestIndex for the current equipment type receives the working
        ' record. Buttons are refreshed and the data saved only when AddTanDelta reports success.
        ' Any other equipment type does nothing here.
        Select Case MD_STSPRO.GetResultType(m_MyData)
            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                bRet = m_MyData.AddTanDelta(m_MyData.VT_TestPlan(PlanTestIndex), m_DummyData, m_TestTypeIdxs, m_LastSelectedTestType)
                If bRet Then
                    CheckTap()
                    Save()
                End If

            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                bRet = m_MyData.AddTanDelta(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData, m_TestTypeIdxs, m_LastSelectedTestType)

                If bRet Then
                    CheckTap()
                    Save()
                End If

            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                bRet = m_MyData.AddTanDelta(m_MyData.CB_TestPlan(PlanTestIndex), m_DummyData, m_TestTypeIdxs, m_LastSelectedTestType)
                If bRet Then
                    CheckTap()
                    Save()
                End If

            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                bRet = m_MyData.AddTanDelta(m_MyData.PT_TestPlan(PlanTestIndex), m_DummyData, m_TestTypeIdxs, m_LastSelectedTestType)
                If bRet Then
                    CheckTap()
                    Save()
                End If

        End Select
    End Sub

    Private Sub btnRemoveTap_Click(sender As Object, e As EventArgs) Handles btnRemoveTap.Click
        ' ===============================================================================================
        ' Richiesta per eliminazione di un Tipo di Misura - Auto TanDelta
        Dim d_error As MD_STSPRO.RESULT_TYPE
        Dim savedata As Boolean

        Try
            ' -1 means no position is remembered. The current test-type index is stored before
            ' removal so that the combo can be put back on it once the record has been reset and
            ' the controls refilled.
            If windingSideIndex = -1 Then
                windingSideIndex = cmbTDTestType.SelectedIndex
            End If
            d_error = MD_STSPRO.GetResultType(m_MyData)
            Select Case d_error
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    ' After a successful removal the working record is rebuilt, which may fall
                    ' back to defaults. The controls are then refilled and the result saved.
                    savedata = m_MyData.RemoveTanDelta(m_MyData.VT_TestPlan(PlanTestIndex), m_TestTypeIdxs, m_DummyData.TDTestType, m_LastSelectedTestType)
                    If savedata Then
                        ResetDummyData()
                        FillControlValues()
                        Save()
                    End If

                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    savedata = m_MyData.RemoveTanDelta(m_MyData.CT_TestPlan(PlanTestIndex), m_TestTypeIdxs, m_DummyData.TDTestType, m_LastSelectedTestType)
                    If savedata Then
                        ResetDummyData()
                        FillControlValues()
                        Save()
                    End If

                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    savedata = m_MyData.RemoveTanDelta(m_MyData.CB_TestPlan(PlanTestIndex), m_TestTypeIdxs, m_DummyData.TDTestType, m_LastSelectedTestType)
                    If savedata Then
                        ResetDummyData()
                        FillControlValues()
                        Save()
                    End If

                Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                    savedata = m_MyData.RemoveTanDelta(m_MyData.PT_TestPlan(PlanTestIndex), m_TestTypeIdxs, m_DummyData.TDTestType, m_LastSelectedTestType)
                    If savedata Then
                        ResetDummyData()
                        FillControlValues()
                        Save()
                    End If
            End Select
            ' Restores the remembered combo position and clears the marker, so the next removal
            ' captures a fresh index.
            If windingSideIndex <> -1 Then
                cmbTDTestType.SelectedIndex = windingSideIndex
                windingSideIndex = -1
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub
    Private Sub btnEvaluate_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click

    End Sub

    REM ==========================================================================

    ReadOnly Property PlanTest As STSPrint.structures.struct_Testplan
        Get
            Try
                ' VT, CT, CB and PT return their plan entry at m_TestPlanIndex. Tan-delta and
                ' reactor data have no such array, so a new plan marked TANGENT_DELTAAUTO is
                ' built; that is the value ResetDummyData and SaveControlValues test to choose the
                ' generic path.
                Select Case MD_STSPRO.GetResultType(m_MyData)
                    Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER : Return m_MyData.VT_TestPlan(m_TestPlanIndex)
                    Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER : Return m_MyData.CT_TestPlan(m_TestPlanIndex)
                    Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER : Return m_MyData.CB_TestPlan(m_TestPlanIndex)
                    Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER : Return m_MyData.PT_TestPlan(m_TestPlanIndex)
                    Case MD_STSPRO.RESULT_TYPE.TANDELTA : Return New STSPrint.structures.struct_Testplan With {.testtype = STSPrint.structures.MODULE_ID.TANGENT_DELTAAUTO}
                    Case MD_STSPRO.RESULT_TYPE.REACTOR : Return New STSPrint.structures.struct_Testplan With {.testtype = STSPrint.structures.MODULE_ID.TANGENT_DELTAAUTO}
                    Case Else : Return Nothing
                End Select
            Catch ex As Exception
                ' Any exception during the lookup, such as an index outside the array, is reported
                ' through ManageInternalError, and Nothing is returned.
                g_fMain.ManageInternalError(ex)
                Return Nothing
            End Try
        End Get
    End Property

    ReadOnly Property IsRunningLevel As Boolean
        Get
            ' True only while the device reached through the TCP protocol reports the RUNNING
            ' level.
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

End Class
