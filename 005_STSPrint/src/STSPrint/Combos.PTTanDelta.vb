' Fills a WinForms ComboBox with the TDTESTTYPE entries that apply to a given PT_CONFIGURATION. It
' also records, in the shared htTDTestTypesPT table, which TDTESTTYPE sits at each item index. The
' list is built in a fixed order: the HV winding, any other windings the PT type has, the bushings
' of each winding chosen by phase count and vector group, then Oil and CUSTOM. Callers turn the
' user's choice back into a test type by looking the combo's SelectedIndex up in htTDTestTypesPT,
' so this routine must rebuild the combo items and the table together. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Windows.Forms

Imports STSPrint.Combos

Imports STSPrint.structures
Imports STSPrint.Enumeraciones

Imports DPFormLibrary.DPFormClass
Imports STSPrint

Namespace STSPrint
Partial Public Module Combos

#Region "PT"
    ''' <summary>
    ''' Rebuilds both MyCombo's items and htTDTestTypesPT from scratch on every call, so it can be
    ''' called again whenever PTConf changes. Every entry uses the same three steps: add the text,
    ''' advance ih, then store ih with its TDTESTTYPE. Keeping those steps together is what keeps
    ''' the table's keys equal to item indexes. For example, a TWOWINDING_ three-phase PT whose
    ''' primary group is YN_ yields twelve items: HV winding 0, LV winding 1, HV bushings R, S, T, N
    ''' at 2-5, LV bushings R, S, T, N at 6-9, Oil 10 and custom 11.
    ''' </summary>
    Public Sub LoadComboTDTestTypesPT(ByRef MyCombo As ComboBox, ByVal tdTestType As TDTESTTYPE, ByVal PTConf As PT_CONFIGURATION)

        ' Captured before Items.Clear, which leaves the combo with no selection, so the old
        ' position can be restored at the end. Only the index is kept, not the test type, so after
        ' a configuration change the same index may name a different test.
        Dim CurrentSelectedIndex As Integer = MyCombo.SelectedIndex
        ' Starts at -1 and is incremented right after each item is added, so it always equals the
        ' index of the item just added; the first item gets key 0.
        Dim ih As Integer = -1

        ' Emptied before any key is added, because a table Add with a key that is already present
        ' throws; without this, a second call would fail at key 0.
        htTDTestTypesPT.Clear()

        With MyCombo.Items
            .Clear()

            ' The HV winding always comes first, so index 0 exists on every call and the fallback
            ' selection at the end is always valid.
            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_WINDING_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_WINDING_)

            ' Winding entries depend only on the PT type. TWOWINDING_ adds LV, THREEWINDING_ adds
            ' LV and T, and AUTOTRASFO3WIND_ adds T alone. AUTOTRASFO2WIND_ and any other value
            ' add nothing, leaving HV as the only winding.
            Select Case PTConf.PTType
                Case PT_TYPES.TWOWINDING_ : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_WINDING_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_WINDING_)
                Case PT_TYPES.AUTOTRASFO2WIND_
                Case PT_TYPES.THREEWINDING_ : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_WINDING_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_WINDING_)
                    .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_WINDING_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_WINDING_)
                Case PT_TYPES.AUTOTRASFO3WIND_ : .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_WINDING_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_WINDING_)
            End Select

            ' Bushing entries are grouped by winding in HV, LV, T order. Within a group, a ONE_
            ' phase PT gets only the bushing for its PTOnePhase (PHASE_A, PHASE_B, PHASE_C map to
            ' R, S, T), while a THREE_ phase PT gets R, S and T. The neutral N comes last whenever
            ' that group's rule allows it. A PTType matching none of the four cases adds no
            ' bushings, so the list goes straight to Oil and custom.
            Select Case PTConf.PTType
                Case PT_TYPES.TWOWINDING_
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            End Select
                            ' For this type the neutral depends only on the primary vector group.
                            ' A PTOnePhase outside the three cases adds no phase bushing but can
                            ' still add the neutral.
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                            End If
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                            End If
                    End Select
                    ' LV bushing group for the two-winding type, laid out the same way as the HV
                    ' group above.
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_T_)
                            End Select
                            ' The LV neutral also checks VectorGroup.Primary for YN_.
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_N_)
                            End If
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_T_)
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_N_)
                            End If
                    End Select

                ' THREEWINDING_ builds the HV, LV and T groups in that order. Each uses the same
                ' phase selection and adds its neutral only when the primary vector group is YN_.
                Case PT_TYPES.THREEWINDING_
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            End Select
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                            End If
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                            End If
                    End Select
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_T_)
                            End Select
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_N_)
                            End If
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_T_)
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_LV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_N_)
                            End If
                    End Select
                    ' T bushing group. Its neutral is gated on VectorGroup.Primary, like the HV
                    ' and LV groups of this type.
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_T_)
                            End Select
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_N_)
                            End If
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_T_)
                            If PTConf.VectorGroup.Primary = GROUP_PRIMARY_.YN_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_N_)
                            End If
                    End Select

                ' AUTOTRASFO2WIND_ always follows the HV bushings with the HV neutral, with no
                ' vector-group check, and its LV group has no neutral at all.
                Case PT_TYPES.AUTOTRASFO2WIND_
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            End Select
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                    End Select
                    ' These LV labels do not come from GetTDTypeDesc. Each is built from the
                    ' message text MDMessages.Combos(91), a space, the lowercased phase notation
                    ' and the suffix "1". The stored values are still the ordinary LV bushing test
                    ' types, so code reading htTDTestTypesPT sees no difference. Example:
                    ' one-phase PHASE_B gives HV winding 0, HV S 1, HV N 2, this LV entry 3, Oil 4
                    ' and custom 5.
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                ' PhaseNotation indexes 0, 1 and 2 are used for PHASE_A, PHASE_B
                                ' and PHASE_C, matching the R, S and T bushing types stored with
                                ' them.
                                Case PT_PHASE_.PHASE_A : .Add(MDMessages.Combos(91) & " " & LCase(Resources.PhaseNotation(0)) & "1") : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(MDMessages.Combos(91) & " " & LCase(Resources.PhaseNotation(1)) & "1") : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(MDMessages.Combos(91) & " " & LCase(Resources.PhaseNotation(2)) & "1") : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_T_)
                            End Select
                        Case PT_PHASES.THREE_
                            .Add(MDMessages.Combos(91) & " " & LCase(Resources.PhaseNotation(0)) & "1") : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_R_)
                            .Add(MDMessages.Combos(91) & " " & LCase(Resources.PhaseNotation(1)) & "1") : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_S_)
                            .Add(MDMessages.Combos(91) & " " & LCase(Resources.PhaseNotation(2)) & "1") : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_LV_BUSHING_T_)
                    End Select

                ' AUTOTRASFO3WIND_ builds only the HV and T groups, with no LV bushings, and
                ' always adds the HV neutral.
                Case PT_TYPES.AUTOTRASFO3WIND_
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            End Select
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_T_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_HV_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_HV_BUSHING_N_)
                    End Select
                    Select Case PTConf.PTPhase
                        Case PT_PHASES.ONE_
                            Select Case PTConf.PTOnePhase
                                Case PT_PHASE_.PHASE_A : .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_R_)
                                Case PT_PHASE_.PHASE_B : .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_S_)
                                Case PT_PHASE_.PHASE_C : .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_T_)
                            End Select
                            ' In the one-phase case the T neutral is added with no vector-group
                            ' check.
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_N_)
                        Case PT_PHASES.THREE_
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_R_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_R_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_S_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_S_)
                            .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_T_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_T_)
                            ' In the three-phase case the T neutral is added only when the
                            ' tertiary vector group is yn_, so a three-phase PT of this type can
                            ' list three T bushings without N.
                            If PTConf.VectorGroup.Tertiary = GROUP_TERTIARY_.yn_ Then
                                .Add(GetTDTypeDesc(TDTESTTYPE.PT_T_BUSHING_N_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_T_BUSHING_N_)
                            End If
                    End Select

            End Select

            ' Oil and custom close every list, but their positions move with the configuration:
            ' they are 1 and 2 when no bushings apply, and 10 and 11 in the twelve-item example
            ' above. Callers must find them through htTDTestTypesPT rather than assume an index.
            ' The "Oil" label is a fixed literal, not taken from GetTDTypeDesc.
            .Add("Oil") : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.PT_OIL_)
            .Add(GetTDTypeDesc(TDTESTTYPE.CUSTOM_)) : ih += 1 : htTDTestTypesPT.Add(ih, TDTESTTYPE.CUSTOM_)

        End With

        ' Restores the old position only if it still exists in the new list. A previous -1
        ' (nothing selected) or an index past the new end falls back to 0; for example, a previous
        ' index of 9 with a new six-item list selects 0.
        If CurrentSelectedIndex > -1 And CurrentSelectedIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurrentSelectedIndex
        Else
            ' Setting SelectedIndex raises SelectedIndexChanged when the value changes, so
            ' handlers on MyCombo run here with both the items and htTDTestTypesPT already
            ' complete.
            MyCombo.SelectedIndex = 0 'nunca un ComboBox en blanco
        End If

    End Sub
#End Region

End Module
End Namespace
