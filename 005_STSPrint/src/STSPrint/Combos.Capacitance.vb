' Fills time-dependent capacitance combo boxes and keeps the shared htTDCapacitance table, which
' maps each combo position to the TDCAPACITANCE value shown there so a selection can be turned
' back into an enum. Both load routines clear the combo and the table, then add entries in
' lockstep and restore the previous selection by position. SetComboTDCapacitance searches that
' table to select a value, and GetOutputTDCapacitance reads the value at a position. Both read
' whatever the most recent load built, so a load must come first and the combo passed should be
' the one last loaded.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports STSPrint.structures

Namespace STSPrint
Partial Public Module Combos

#Region "Time Dependent"

    ''' <summary>
    ''' Builds the list in up to three stages: winding options chosen by PT type and test type, then
    ''' bushing or oil options chosen by test type alone, then CUSTOM_ last. For example, a
    ''' two-winding PT with an HV winding test gives CH_, CHL_, CH_CHL_, CUSTOM_ at positions 0 to
    ''' 3. Any combination that matches no case still yields CUSTOM_ alone at position 0.
    ''' </summary>
    Public Sub LoadComboTDCapacitancePT(ByRef MyCombo As ComboBox, ByVal PTTDTestTpye As TDTESTTYPE, ByVal PTConf As PT_CONFIGURATION)
        ' Starts at -1 so the first increment gives 0, the index the combo assigns to the first
        ' added item; every Add must be paired with one increment and one table insert in the same
        ' order, or table keys stop matching combo positions.
        Dim cnt As Integer = -1
        ' Captured before Items.Clear, since clearing the items resets SelectedIndex to -1; it is
        ' restored by position, so a changed list can leave a different capacitance selected at
        ' the same index.
        Dim intSelIndex As Integer = MyCombo.SelectedIndex
        ' Emptied first so keys restart at 0 and no key from an earlier load survives.
        htTDCapacitance.Clear()
        With MyCombo.Items
            .Clear()
            Select Case PTConf.PTType
                Case PT_TYPES.TWOWINDING_
                    Select Case PTTDTestTpye
                        Case TDTESTTYPE.PT_HV_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_CHL_)
                        Case TDTESTTYPE.PT_LV_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CL_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CL_CHL_)
                    End Select
                ' A three-winding PT adds the tertiary (T) combinations, so each winding test here
                ' yields seven entries before CUSTOM_, eight in all.
                Case PT_TYPES.THREEWINDING_
                    Select Case PTTDTestTpye
                        Case TDTESTTYPE.PT_HV_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_CHL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_CHT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHL_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHL_CHT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_CHL_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_CHL_CHT_)
                        Case TDTESTTYPE.PT_LV_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CL_CHL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CL_CHL_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CLT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CL_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CL_CLT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHL_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHL_CLT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CL_CHL_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CL_CHL_CLT_)
                        Case TDTESTTYPE.PT_T_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CT_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CT_CHT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CLT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CT_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CT_CLT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHT_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHT_CLT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CT_CHT_CLT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CT_CHT_CLT_)
                    End Select
                ' A two-winding autotransformer offers only CH_ and only for the HV winding test;
                ' its other test types add no winding entries.
                Case PT_TYPES.AUTOTRASFO2WIND_
                    Select Case PTTDTestTpye
                        Case TDTESTTYPE.PT_HV_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_)
                    End Select
                Case PT_TYPES.AUTOTRASFO3WIND_
                    Select Case PTTDTestTpye
                        Case TDTESTTYPE.PT_HV_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CH_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CH_CHT_)
                        Case TDTESTTYPE.PT_T_WINDING_
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CHT_)
                            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_WINDING_CT_CHT_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_WINDING_CT_CHT_)
                    End Select
            End Select

            ' Selected by test type alone, so bushing and oil entries appear for every PT type,
            ' after any winding entries added above.
            Select Case PTTDTestTpye
                ' The twelve bushing test types, HV, LV and T for phases R, S, T and N, all share
                ' the same three choices.
                Case TDTESTTYPE.PT_HV_BUSHING_R_, TDTESTTYPE.PT_HV_BUSHING_S_, TDTESTTYPE.PT_HV_BUSHING_T_, TDTESTTYPE.PT_HV_BUSHING_N_, TDTESTTYPE.PT_LV_BUSHING_R_, TDTESTTYPE.PT_LV_BUSHING_S_, TDTESTTYPE.PT_LV_BUSHING_T_, TDTESTTYPE.PT_LV_BUSHING_N_, TDTESTTYPE.PT_T_BUSHING_R_, TDTESTTYPE.PT_T_BUSHING_S_, TDTESTTYPE.PT_T_BUSHING_T_, TDTESTTYPE.PT_T_BUSHING_N_
                    .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_BUSHING_C1_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_BUSHING_C1_)
                    .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_BUSHING_C2_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_BUSHING_C2_)
                    .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_BUSHING_HOTCOLLAR_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_BUSHING_HOTCOLLAR_)
                Case TDTESTTYPE.PT_OIL_
                    .Add(GetTDCapacitanceDesc(TDCAPACITANCE.PT_OIL_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.PT_OIL_)
            End Select

            ' All test types will include these
            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.CUSTOM_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.CUSTOM_)
        End With
        ' CUSTOM_ is always added, so the list has at least one item and falling back to index 0
        ' is valid; for example, a previous index of 5 against a new four-item list falls back to
        ' 0.
        If intSelIndex > -1 And intSelIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = intSelIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' For any test type other than CUSTOM_ the list is CB_A_, CB_B_, CUSTOM_ at positions 0, 1 and
    ''' 2; for CUSTOM_ only CUSTOM_ at position 0.
    ''' </summary>
    Public Sub LoadComboTDCapacitanceCB(ByRef MyCombo As ComboBox, ByVal testType As TDTESTTYPE)
        Dim cnt As Integer = -1
        Dim intSelIndex As Integer = MyCombo.SelectedIndex
        ' Clear everything
        htTDCapacitance.Clear()
        With MyCombo.Items
            .Clear()

            If Not testType = TDTESTTYPE.CUSTOM_ Then
                .Add(GetTDCapacitanceDesc(TDCAPACITANCE.CB_A_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.CB_A_)
                .Add(GetTDCapacitanceDesc(TDCAPACITANCE.CB_B_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.CB_B_)
            End If

            .Add(GetTDCapacitanceDesc(TDCAPACITANCE.CUSTOM_)) : cnt += 1 : htTDCapacitance.Add(cnt, TDCAPACITANCE.CUSTOM_)
        End With
        ' Same position-based restore as the PT loader; index 0 always exists because CUSTOM_ is
        ' always added.
        If intSelIndex > -1 And intSelIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = intSelIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Selects the combo item holding TDCap and returns True when the value is in the table from
    ''' the last load; returns False and leaves the selection untouched when it is not. True is
    ''' returned even when the combo is Nothing or too short to receive the index.
    ''' </summary>
    Public Function SetComboTDCapacitance(ByRef MyCombo As ComboBox, ByVal TDCap As TDCAPACITANCE) As Boolean
        Dim i As Integer
        Dim ti As Integer
        SetComboTDCapacitance = False
        ti = 0
        ' Walks keys 0 to Count-1 in order, relying on the loaders producing contiguous keys; the
        ' first matching position wins.
        For i = 0 To htTDCapacitance.Keys.Count - 1
            If CInt(htTDCapacitance.Item(i)) = TDCap Then
                SetComboTDCapacitance = True
                Exit For
            End If
            ' Counts only non-matching positions, so at the match ti equals i, the combo index of
            ' TDCap.
            ti += 1
        Next i
        If SetComboTDCapacitance Then
            If Not MyCombo Is Nothing Then
                ' Guards against a combo whose items no longer line up with the table, such as one
                ' other than the combo last loaded.
                If MyCombo.Items.Count > 0 AndAlso ti < MyCombo.Items.Count Then
                    MyCombo.SelectedIndex = ti
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Converts a combo position, typically SelectedIndex, back to its TDCAPACITANCE using the
    ''' table from the latest load; idx must be one of that load's positions.
    ''' </summary>
    Public Function GetOutputTDCapacitance(ByVal idx As Integer) As TDCAPACITANCE
        GetOutputTDCapacitance = CType(CInt(htTDCapacitance.Item(idx)), TDCAPACITANCE)
    End Function

#End Region

End Module
End Namespace
