' Turns selection indices into STSPRO enum values and turns measurement and calculation enums into
' unit-of-measure or message strings for printed output. Most functions switch on a zero-based
' integer index, and an index with no matching case leaves the result at Nothing, which for an
' enum return type is its default zero value. The unit functions index into UnitOfMeasures and
' return an empty string when no case matches. GetOutputMeasureCalc also depends on the pair of
' selected measures, so the same index can stand for different calculations. Option Compare Text
' only changes string comparisons, and every Select Case here tests enums or integers.
Option Compare Text

Imports STSPRO.structures
Imports STSPRO.MDMessages
Imports STSPRO.CommonEnums

Namespace STSPrint
Partial Public Module Combos
    ''' <summary>
    ''' Resolves a calculation from two measure selections and an index. Indices 0 and 1 mean OFF_
    ''' and TRIGGER_ for every pair, and indices from 2 upward are read against the (val1, val2)
    ''' pair. For example, val1 INIAC_ with val2 INVAC_ and idx 3 gives AC_Q_, but val1 INVAC_ with
    ''' val2 INIAC_ and idx 3 gives AC_RX_. Any pair or index not listed, such as val1 INIDC_ with
    ''' val2 INVDC_, falls through and returns the default enum value.
    ''' </summary>
    Public Function GetOutputMeasureCalc(ByVal val1 As MANMEASURE_MEASURE, ByVal val2 As MANMEASURE_MEASURE, ByVal idx As Integer) As MANMEASURE_CALC
        ' Nothing makes the enum's zero value the result of every path that reaches End Function
        ' without an Exit Function, for example INIAC_ with OUTIAC_ and idx 3.
        GetOutputMeasureCalc = Nothing
        ' Indices 0 and 1 are tested before the measures are examined, so they resolve even when
        ' val1 matches no case below.
        If idx = 0 Then
            GetOutputMeasureCalc = MANMEASURE_CALC.OFF_
            Exit Function
        End If

        If idx = 1 Then
            GetOutputMeasureCalc = MANMEASURE_CALC.TRIGGER_
            Exit Function
        End If

        ' Only the first measure picks the outer branch, so swapping val1 and val2 can change both
        ' which calculations exist and the index each one sits at.
        Select Case val1
            Case MANMEASURE_MEASURE.INIAC_
                Select Case val2
                    ' For this pair, idx 2 is the only index beyond trigger that resolves, and
                    ' RATIO5_ is not offered here even though the reversed pair below offers it.
                    Case MANMEASURE_MEASURE.OUTIAC_, MANMEASURE_MEASURE.OUTIAC_2KV_, MANMEASURE_MEASURE.OUTIAC_3KA_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.RATIO1_
                            Exit Function
                        End If

                    ' Current first and voltage second gives power values at 2 to 4, with no
                    ' impedance entries.
                    Case MANMEASURE_MEASURE.INVAC_, MANMEASURE_MEASURE.INVAC3V_, MANMEASURE_MEASURE.INVAC300V_, MANMEASURE_MEASURE.OUTVAC_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_P_
                            Exit Function
                        ElseIf idx = 3 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_Q_
                            Exit Function
                        ElseIf idx = 4 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_S_
                            Exit Function
                        End If

                End Select

            ' All three OUTIAC variants share one branch. Against INIAC_ they add RATIO5_ at idx
            ' 3, which appears only in this branch.
            Case MANMEASURE_MEASURE.OUTIAC_, MANMEASURE_MEASURE.OUTIAC_2KV_, MANMEASURE_MEASURE.OUTIAC_3KA_
                Select Case val2
                    Case MANMEASURE_MEASURE.INIAC_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.RATIO1_
                            Exit Function
                        ElseIf idx = 3 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.RATIO5_
                            Exit Function
                        End If

                    ' Uses the same index layout as the INIAC_ branch above: P at 2, Q at 3, S at
                    ' 4.
                    Case MANMEASURE_MEASURE.INVAC_, MANMEASURE_MEASURE.INVAC3V_, MANMEASURE_MEASURE.INVAC300V_, MANMEASURE_MEASURE.OUTVAC_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_P_
                            Exit Function
                        ElseIf idx = 3 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_Q_
                            Exit Function

                        ElseIf idx = 4 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_S_
                            Exit Function
                        End If

                End Select

            ' With a voltage as the first measure and a current as the second, the impedance
            ' results take indices 2 and 3, which pushes P, Q and S to 4, 5 and 6. For example,
            ' INVAC300V_ with OUTIAC_3KA_ and idx 6 gives AC_S_.
            Case MANMEASURE_MEASURE.INVAC_, MANMEASURE_MEASURE.INVAC3V_, MANMEASURE_MEASURE.INVAC300V_, MANMEASURE_MEASURE.OUTVAC_
                Select Case val2
                    ' Two AC voltages give only a ratio at idx 2, and any other index falls
                    ' through to the default.
                    Case MANMEASURE_MEASURE.INVAC_, MANMEASURE_MEASURE.INVAC3V_, MANMEASURE_MEASURE.INVAC300V_, MANMEASURE_MEASURE.OUTVAC_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.RATIO1_
                            Exit Function
                        End If
                    Case MANMEASURE_MEASURE.INIAC_, MANMEASURE_MEASURE.OUTIAC_, MANMEASURE_MEASURE.OUTIAC_2KV_, MANMEASURE_MEASURE.OUTIAC_3KA_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_Z_
                            Exit Function
                        ElseIf idx = 3 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_RX_
                            Exit Function
                        ElseIf idx = 4 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_P_
                            Exit Function
                        ElseIf idx = 5 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_Q_
                            Exit Function

                        ElseIf idx = 6 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.AC_S_
                            Exit Function
                        End If

                End Select

            ' DC currents pair only with DC currents, and only for RATIO1_. A DC current paired
            ' with a DC voltage has no entry in either position.
            Case MANMEASURE_MEASURE.INIDC_, MANMEASURE_MEASURE.OUTIDC_
                Select Case val2
                    Case MANMEASURE_MEASURE.INIDC_, MANMEASURE_MEASURE.OUTIDC_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.RATIO1_
                            Exit Function
                        End If

                End Select

            ' The two *_DC_ input variants are grouped with INVDC_ so that all three behave as DC
            ' voltages.
            Case MANMEASURE_MEASURE.INVAC3V_DC_, MANMEASURE_MEASURE.INVAC300V_DC_, MANMEASURE_MEASURE.INVDC_
                Select Case val2
                    Case MANMEASURE_MEASURE.INVAC3V_DC_, MANMEASURE_MEASURE.INVAC300V_DC_, MANMEASURE_MEASURE.INVDC_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.RATIO1_
                            Exit Function
                        End If

                    ' A DC voltage first and INIDC_ second is the only pair that reaches DC_R_
                    ' (idx 2) and DC_P_ (idx 3). OUTIDC_ as the second measure is not listed, so
                    ' it returns the default.
                    Case MANMEASURE_MEASURE.INIDC_
                        If idx = 2 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.DC_R_
                            Exit Function
                        ElseIf idx = 3 Then
                            GetOutputMeasureCalc = MANMEASURE_CALC.DC_P_
                            Exit Function
                        End If

                End Select
        End Select
    End Function
    ''' <summary>
    ''' The enum is converted to Integer, and each case compares it against an enum member widened
    ''' to Integer. The trigger members OFF_ through OVERLOAD_ map to Messages(500) through
    ''' Messages(506), and any value outside them reuses the OFF_ text at Messages(500).
    ''' </summary>
    Public Function GetOutputStringManSequencerTrigger(ByVal range As MANSEQUENCER_TRIGGER) As String
        Select Case CInt(range)
            Case MANSEQUENCER_TRIGGER.OFF_
                Return Messages(500)
            Case MANSEQUENCER_TRIGGER.BINARY_
                Return Messages(501)
            Case MANSEQUENCER_TRIGGER.IOUT_MORETHAN_
                Return Messages(502)
            Case MANSEQUENCER_TRIGGER.IOUT_LESSTHAN_
                Return Messages(503)
            Case MANSEQUENCER_TRIGGER.VAC_MORETHAN_
                Return Messages(504)
            Case MANSEQUENCER_TRIGGER.VAC_LESSTHAN_
                Return Messages(505)
            Case MANSEQUENCER_TRIGGER.OVERLOAD_
                Return Messages(506)
            Case Else
                Return Messages(500)
        End Select
    End Function

    ''' <summary>
    ''' Maps indices 0 to 14 onto the measurement triggers. Indices 2 to 13 alternate between
    ''' MORETHAN_ (even) and LESSTHAN_ (odd) for each source, for example 6 gives SEL3V_MORETHAN_
    ''' and 7 gives SEL3V_LESSTHAN_. A negative index or one above 14 returns the default value.
    ''' </summary>
    Public Function GetOutputTriggerManMeasure(ByVal idx As Integer) As MANMEASURE_TRIGGER
        GetOutputTriggerManMeasure = Nothing

        Select Case idx
            Case Is = 0
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.OFF_
            Case Is = 1
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.BINARY_
            Case Is = 2
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL10A_MORETHAN_
            Case Is = 3
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL10A_LESSTHAN_
            Case Is = 4
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL10V_MORETHAN_
            Case Is = 5
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL10V_LESSTHAN_
            Case Is = 6
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL3V_MORETHAN_
            Case Is = 7
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL3V_LESSTHAN_
            Case Is = 8
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL300V_MORETHAN_
            Case Is = 9
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SEL300V_LESSTHAN_
            Case Is = 10
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SELOUTCURR_MORETHAN_
            Case Is = 11
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SELOUTCURR_LESSTHAN_
            Case Is = 12
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SELOUTVOLT_MORETHAN_
            Case Is = 13
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.SELOUTVOLT_LESSTHAN_
            Case Is = 14
                GetOutputTriggerManMeasure = MANMEASURE_TRIGGER.OVERLOAD_

        End Select
    End Function
    ''' <summary>
    ''' The index order matches the message order in GetOutputStringManSequencerTrigger, so index n
    ''' yields a trigger whose text is Messages(500 + n). For example, 4 gives VAC_MORETHAN_, which
    ''' prints Messages(504).
    ''' </summary>
    Public Function GetOutputTriggerManSequencer(ByVal idx As Integer) As MANSEQUENCER_TRIGGER
        GetOutputTriggerManSequencer = Nothing

        Select Case idx
            Case Is = 0
                GetOutputTriggerManSequencer = MANSEQUENCER_TRIGGER.OFF_
            Case Is = 1
                GetOutputTriggerManSequencer = MANSEQUENCER_TRIGGER.BINARY_
            Case Is = 2
                GetOutputTriggerManSequencer = MANSEQUENCER_TRIGGER.IOUT_MORETHAN_
            Case Is = 3
                GetOutputTriggerManSequencer = MANSEQUENCER_TRIGGER.IOUT_LESSTHAN_
            Case Is = 4
                GetOutputTriggerManSequencer = MANSEQUENCER_TRIGGER.VAC_MORETHAN_
            Case Is = 5
                GetOutputTriggerManSequencer = MANSEQUENCER_TRIGGER.VAC_LESSTHAN_
            Case Is = 6
                GetOutputTriggerManSequencer = MANSEQUENCER_TRIGGER.OVERLOAD_
        End Select
    End Function

    ''' <summary>
    ''' Only index 0 is recognised, so every other index returns the enum's default value rather
    ''' than AC_800A_.
    ''' </summary>
    Public Function GetOutputRangeHighIAC(ByVal idx As Integer) As RANGE_OUTPUTS
        GetOutputRangeHighIAC = Nothing
        Select Case idx
            Case Is = 0
                GetOutputRangeHighIAC = RANGE_OUTPUTS.AC_800A_
        End Select
    End Function

    ''' <summary>
    ''' Index 0 selects the amplitude ramp and 1 selects the frequency ramp, and anything else
    ''' returns the default.
    ''' </summary>
    Public Function GetOutputRampTypeManSequencer(ByVal idx As Integer) As RAMP_TYPE
        GetOutputRampTypeManSequencer = Nothing
        Select Case idx
            Case Is = 0
                GetOutputRampTypeManSequencer = RAMP_TYPE.AMPLITUDE_
            Case Is = 1
                GetOutputRampTypeManSequencer = RAMP_TYPE.FREQUENCY_
        End Select
    End Function

    ''' <summary>
    ''' Uses the same index-to-clamp mapping as GetOutputCTClamp, so changing one without the other
    ''' makes the two selections disagree.
    ''' </summary>
    Public Function GetOutputRangeClamp(ByVal idx As Integer) As CLAMP_OUTPUT
        GetOutputRangeClamp = Nothing
        Select Case idx
            Case Is = 0
                GetOutputRangeClamp = CLAMP_OUTPUT.AC_300V_
            Case Is = 1
                GetOutputRangeClamp = CLAMP_OUTPUT.AC_3V_
            Case Is = 2
                GetOutputRangeClamp = CLAMP_OUTPUT.ACDC_10A_
        End Select
    End Function
    ''' <summary>
    ''' Index 0 is DC_6A_ and index 1 is DC_400A_, which is the reverse of
    ''' GetOutputRangePTWindingRes, so the same index picks a different range in the two functions.
    ''' </summary>
    Public Function GetOutputRangeResistance(ByVal idx As Integer) As RANGE_OUTPUTS
        GetOutputRangeResistance = Nothing
        Select Case idx
            Case Is = 0
                GetOutputRangeResistance = RANGE_OUTPUTS.DC_6A_
            Case Is = 1
                GetOutputRangeResistance = RANGE_OUTPUTS.DC_400A_
            Case Is = 2
                GetOutputRangeResistance = RANGE_OUTPUTS.DC_2WIRE
        End Select
    End Function
    ''' <summary>
    ''' Returns RANGE_INPUTS rather than RANGE_OUTPUTS. The order is 3 V, then 10 V DC, then 300 V,
    ''' and it is not ascending.
    ''' </summary>
    Public Function GetOutputRangeResistanceInput(ByVal idx As Integer) As RANGE_INPUTS
        GetOutputRangeResistanceInput = Nothing
        Select Case idx
            Case Is = 0
                GetOutputRangeResistanceInput = RANGE_INPUTS.AC_V2_3V_
            Case Is = 1
                GetOutputRangeResistanceInput = RANGE_INPUTS.DC_10V_
            Case Is = 2
                GetOutputRangeResistanceInput = RANGE_INPUTS.AC_V1_300V_
        End Select
    End Function
    ''' <summary>
    ''' Only indices 0 and 1 map to the 70 V and 500 V output ranges.
    ''' </summary>
    Public Function GetOutputShortZRange(ByVal idx As Integer) As RANGE_OUTPUTS
        GetOutputShortZRange = Nothing
        Select Case idx
            Case Is = 0
                GetOutputShortZRange = RANGE_OUTPUTS.AC_70V_
            Case Is = 1
                GetOutputShortZRange = RANGE_OUTPUTS.AC_500V_
        End Select
    End Function
    ''' <summary>
    ''' Lists DC_400A_ first, so index 0 here corresponds to index 1 in GetOutputRangeResistance.
    ''' </summary>
    Public Function GetOutputRangePTWindingRes(ByVal idx As Integer) As RANGE_OUTPUTS
        GetOutputRangePTWindingRes = Nothing
        Select Case idx
            Case Is = 0
                GetOutputRangePTWindingRes = RANGE_OUTPUTS.DC_400A_
            Case Is = 1
                GetOutputRangePTWindingRes = RANGE_OUTPUTS.DC_6A_
        End Select
    End Function
    ''' <summary>
    ''' Indices 0 to 3 follow the order NONE_, MANUAL_, OLTC_, DETC_. Any other index returns the
    ''' default value, which may or may not coincide with NONE_ depending on the enum's numbering.
    ''' </summary>
    Public Function GetOutputTrasfoTapChanger(ByVal idx As Integer) As PT_TAPTYPE
        GetOutputTrasfoTapChanger = Nothing
        Select Case idx
            Case Is = 0
                GetOutputTrasfoTapChanger = PT_TAPTYPE.NONE_
            Case Is = 1
                GetOutputTrasfoTapChanger = PT_TAPTYPE.MANUAL_
            Case Is = 2
                GetOutputTrasfoTapChanger = PT_TAPTYPE.OLTC_
            Case Is = 3
                GetOutputTrasfoTapChanger = PT_TAPTYPE.DETC_
        End Select
    End Function
    ''' <summary>
    ''' Only the UST_A_ and UST_B_ modes are reachable from this selector.
    ''' </summary>
    Public Function GetOutputPTNoLoadTDMode(ByVal idx As Integer) As enum_TDMODES
        GetOutputPTNoLoadTDMode = Nothing
        Select Case idx
            Case Is = 0
                GetOutputPTNoLoadTDMode = enum_TDMODES.UST_A_
            Case Is = 1
                GetOutputPTNoLoadTDMode = enum_TDMODES.UST_B_
        End Select
    End Function

    ''' <summary>
    ''' Index 2 selects T_ after the HV_ and LV_ windings, and any other index returns the default.
    ''' </summary>
    Public Function GetOutputTDWinding(ByVal idx As Integer) As enum_TDWINDING
        GetOutputTDWinding = Nothing
        Select Case idx
            Case Is = 0
                GetOutputTDWinding = enum_TDWINDING.HV_
            Case Is = 1
                GetOutputTDWinding = enum_TDWINDING.LV_
            Case Is = 2
                GetOutputTDWinding = enum_TDWINDING.T_
        End Select
    End Function
    ''' <summary>
    ''' Groups the measures into three value units: the FIN_ and FOUT_ measures use
    ''' UnitOfMeasures(0), every AC and DC current uses (1), and every AC and DC voltage uses (2). A
    ''' measure outside these groups returns the empty string set at the start.
    ''' </summary>
    Public Function GetUMFromMeasureTypeValue(ByVal idx As MANMEASURE_MEASURE) As String
        GetUMFromMeasureTypeValue = ""
        Select Case idx
            Case Is = MANMEASURE_MEASURE.FIN_VAC300V_, MANMEASURE_MEASURE.FIN_VAC3V_, MANMEASURE_MEASURE.FIN_IAC_, MANMEASURE_MEASURE.FOUT_
                Return UnitOfMeasures(0)
            Case Is = MANMEASURE_MEASURE.INIAC_, MANMEASURE_MEASURE.OUTIAC_, MANMEASURE_MEASURE.OUTIAC_2KV_, MANMEASURE_MEASURE.OUTIAC_3KA_, MANMEASURE_MEASURE.INIDC_, MANMEASURE_MEASURE.OUTIDC_
                Return UnitOfMeasures(1)
            Case Is = MANMEASURE_MEASURE.INVAC_, MANMEASURE_MEASURE.INVAC3V_, MANMEASURE_MEASURE.INVAC300V_, MANMEASURE_MEASURE.OUTVAC_, MANMEASURE_MEASURE.INVAC300V_DC_, MANMEASURE_MEASURE.INVAC3V_DC_, MANMEASURE_MEASURE.INVDC_
                Return UnitOfMeasures(2)
        End Select
    End Function

    ''' <summary>
    ''' Only the AC current and AC voltage measures have a phase unit, and both share
    ''' UnitOfMeasures(3). The FIN_/FOUT_ and DC measures explicitly return an empty string, so no
    ''' phase unit is printed for them.
    ''' </summary>
    Public Function GetUMFromMeasureTypePhase(ByVal idx As MANMEASURE_MEASURE) As String
        GetUMFromMeasureTypePhase = ""
        Select Case idx
            Case Is = MANMEASURE_MEASURE.FIN_VAC300V_, MANMEASURE_MEASURE.FIN_VAC3V_, MANMEASURE_MEASURE.FIN_IAC_, MANMEASURE_MEASURE.FOUT_
                Return ""
            Case Is = MANMEASURE_MEASURE.INIAC_, MANMEASURE_MEASURE.OUTIAC_, MANMEASURE_MEASURE.OUTIAC_2KV_, MANMEASURE_MEASURE.OUTIAC_3KA_
                Return UnitOfMeasures(3)
            Case Is = MANMEASURE_MEASURE.INVAC_, MANMEASURE_MEASURE.INVAC3V_, MANMEASURE_MEASURE.INVAC300V_, MANMEASURE_MEASURE.OUTVAC_
                Return UnitOfMeasures(3)
            Case Is = MANMEASURE_MEASURE.INVAC300V_DC_, MANMEASURE_MEASURE.INVAC3V_DC_, MANMEASURE_MEASURE.INIDC_, MANMEASURE_MEASURE.INVDC_, MANMEASURE_MEASURE.OUTIDC_
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Several calculations share units: AC_P_ and DC_P_ both use (4), and AC_Z_, AC_RX_, DC_R_,
    ''' RsLs_ and RpCp_ all use (7). OFF_ returns (8). TRIGGER_, both ratios and DIFF_ return an
    ''' empty string, and so does any member not listed.
    ''' </summary>
    Public Function GetUMFromCalcTypeValue(ByVal idx As MANMEASURE_CALC) As String
        GetUMFromCalcTypeValue = ""
        Select Case idx
            Case Is = MANMEASURE_CALC.TRIGGER_
                Return ""
            Case Is = MANMEASURE_CALC.AC_P_
                Return UnitOfMeasures(4)
            Case Is = MANMEASURE_CALC.AC_Q_
                Return UnitOfMeasures(5)
            Case Is = MANMEASURE_CALC.AC_S_
                Return UnitOfMeasures(6)
            Case Is = MANMEASURE_CALC.AC_Z_
                Return UnitOfMeasures(7)
            Case Is = MANMEASURE_CALC.AC_RX_
                Return UnitOfMeasures(7)
            Case Is = MANMEASURE_CALC.DC_P_
                Return UnitOfMeasures(4)
            Case Is = MANMEASURE_CALC.DC_R_
                Return UnitOfMeasures(7)
            Case Is = MANMEASURE_CALC.OFF_
                Return UnitOfMeasures(8)
            Case Is = MANMEASURE_CALC.RATIO1_, MANMEASURE_CALC.RATIO5_
                Return ""
            Case Is = MANMEASURE_CALC.DIFF_
                Return ""
            Case Is = MANMEASURE_CALC.RsLs_
                Return UnitOfMeasures(7)
            Case Is = MANMEASURE_CALC.RpCp_
                Return UnitOfMeasures(7)
        End Select
    End Function
    ''' <summary>
    ''' Gives the unit printed beside a calculation's second (phase) component. AC_RX_ reuses (7)
    ''' because both of its parts share the value unit, and RsLs_ and RpCp_ use (10) and (11).
    ''' RATIO1_ gets (3), but RATIO5_ is not listed, so it returns an empty string.
    ''' </summary>
    Public Function GetUMFromCalcTypePhase(ByVal idx As MANMEASURE_CALC) As String
        GetUMFromCalcTypePhase = ""
        Select Case idx
            Case Is = MANMEASURE_CALC.TRIGGER_
                Return UnitOfMeasures(9)
            Case Is = MANMEASURE_CALC.AC_P_, MANMEASURE_CALC.AC_Q_, MANMEASURE_CALC.AC_S_
                Return ""
            Case Is = MANMEASURE_CALC.AC_Z_
                Return UnitOfMeasures(3)
            Case Is = MANMEASURE_CALC.AC_RX_
                Return UnitOfMeasures(7)
            Case Is = MANMEASURE_CALC.DC_P_
                Return UnitOfMeasures(8)
            Case Is = MANMEASURE_CALC.DC_R_
                Return UnitOfMeasures(8)
            Case Is = MANMEASURE_CALC.OFF_
                Return UnitOfMeasures(8)
            Case Is = MANMEASURE_CALC.RATIO1_
                Return UnitOfMeasures(3)
            Case Is = MANMEASURE_CALC.DIFF_
                Return UnitOfMeasures(3)
            Case Is = MANMEASURE_CALC.RsLs_
                Return UnitOfMeasures(10)
            Case Is = MANMEASURE_CALC.RpCp_
                Return UnitOfMeasures(11)
        End Select
    End Function

    ''' <summary>
    ''' Indices 0 to 2 map to phases A to C, and anything else returns the default value.
    ''' </summary>
    Public Function GetOutputCTPhases(ByVal idx As Integer) As CT_PHASE_
        GetOutputCTPhases = Nothing
        Select Case idx
            Case Is = 0
                GetOutputCTPhases = CT_PHASE_.PHASE_A
            Case Is = 1
                GetOutputCTPhases = CT_PHASE_.PHASE_B
            Case Is = 2
                GetOutputCTPhases = CT_PHASE_.PHASE_C
        End Select
    End Function
    ''' <summary>
    ''' Uses the same mapping as GetOutputRangeClamp: 0 is AC_300V_, 1 is AC_3V_ and 2 is ACDC_10A_.
    ''' </summary>
    Public Function GetOutputCTClamp(ByVal idx As Integer) As CLAMP_OUTPUT
        GetOutputCTClamp = Nothing
        Select Case idx
            Case Is = 0
                GetOutputCTClamp = CLAMP_OUTPUT.AC_300V_
            Case Is = 1
                GetOutputCTClamp = CLAMP_OUTPUT.AC_3V_
            Case Is = 2
                GetOutputCTClamp = CLAMP_OUTPUT.ACDC_10A_
        End Select
    End Function
    ''' <summary>
    ''' Index 0 is MEASURING_ and 1 is PROTECTION_, and any other index returns the default value.
    ''' </summary>
    Public Function GetOutputCTType(ByVal idx As Integer) As CT_TYPE
        GetOutputCTType = Nothing
        Select Case idx
            Case Is = 0
                GetOutputCTType = CT_TYPE.MEASURING_
            Case Is = 1
                GetOutputCTType = CT_TYPE.PROTECTION_
        End Select
    End Function
End Module
End Namespace
