' Keeps status labels in step with image lists, turns measurement and range enum values into
' display text, and derives quantities from two measured phasors. The label setters and getters
' use the label's ImageIndex as the only state, so a status set by SetLblExecuted or
' SetLblEvaluated is read back through GetLblExecuted or GetLblEvaluated. Most description
' functions look up MDMessages.Combos by a fixed index per enum member and return an empty string
' for unmatched values. GetManMeasureCalc takes two magnitude and phase-in-degrees pairs and fills
' a struct_complex whose two fields mean different things per calculation.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports CrystalDecisions.Shared
Imports System.Math
Imports Resco.Zip


Namespace STSPrint
Partial Public Module MD_STSPRO


    ''' <summary>
    ''' Shows an execution status by picking the label's image. Any Nothing label or image list, or
    ''' an index outside 0 to Count-1, leaves the label unchanged, and On Error Resume Next swallows
    ''' any other error from the assignment.
    ''' </summary>
    Sub SetLblExecuted(ByRef MyLabel As Label, ByVal MyIdx As EXECUTION_)
        On Error Resume Next
        If MyLabel Is Nothing Then Exit Sub
        If MyLabel.ImageList Is Nothing Then Exit Sub
        If MyIdx < 0 Then Exit Sub
        If MyIdx > MyLabel.ImageList.Images.Count - 1 Then Exit Sub
        MyLabel.ImageIndex = MyIdx
    End Sub
    ''' <summary>
    ''' Same guards as SetLblExecuted, with the index taken from an EVALUATED_ value instead.
    ''' </summary>
    Sub SetLblEvaluated(ByRef MyLabel As Label, ByVal MyIdx As EVALUATED_)
        On Error Resume Next
        If MyLabel Is Nothing Then Exit Sub
        If MyLabel.ImageList Is Nothing Then Exit Sub
        If MyIdx < 0 Then Exit Sub
        If MyIdx > MyLabel.ImageList.Images.Count - 1 Then Exit Sub
        MyLabel.ImageIndex = MyIdx
    End Sub


    ''' <summary>
    ''' Returns the raw ImageIndex without an As clause, so the result is an Object under Option
    ''' Strict Off. There is no Nothing check, unlike the setters, so callers must pass a live
    ''' label.
    ''' </summary>
    Function GetLblExecuted(ByRef MyLabel As Label)
        GetLblExecuted = MyLabel.ImageIndex
    End Function

    Function GetLblEvaluated(ByRef MyLabel As Label)
        GetLblEvaluated = MyLabel.ImageIndex
    End Function

    ''' <summary>
    ''' Only EXT_3000A_ and TD_12KV_ depend on moduleId or model. Every other member maps to one
    ''' fixed Combos entry, and an unmatched value returns "".
    ''' </summary>
    Public Function GetRangeOutputDesc(ByVal MyRangeOutput As RANGE_OUTPUTS, Optional ByVal moduleId As MODULE_ID = MODULE_ID.PT_MANUAL_MEASURE, Optional ByVal model As Integer = 1) As String
        Select Case MyRangeOutput
            Case RANGE_OUTPUTS.OFF_
                Return (MDMessages.Combos(34))
            Case RANGE_OUTPUTS.AC_800A_
                Return (MDMessages.Combos(46))
            Case RANGE_OUTPUTS.AC_600A_
                Return (MDMessages.Combos(215))
            Case RANGE_OUTPUTS.AC_400A_
                Return (MDMessages.Combos(156))
            Case RANGE_OUTPUTS.AC_300A_
                Return (MDMessages.Combos(157))
            Case RANGE_OUTPUTS.AC_200A_
                Return (MDMessages.Combos(158))
            Case RANGE_OUTPUTS.DC_400A_
                Return (MDMessages.Combos(47))
            Case RANGE_OUTPUTS.DC_300A_
                Return (MDMessages.Combos(159))
            Case RANGE_OUTPUTS.DC_200A_
                Return (MDMessages.Combos(160))
            Case RANGE_OUTPUTS.DC_100A_
                Return (MDMessages.Combos(161))
            Case RANGE_OUTPUTS.DC_6A_
                Return (MDMessages.Combos(54))
            Case RANGE_OUTPUTS.AC_6A_
                Return (MDMessages.Combos(55))
            Case RANGE_OUTPUTS.AC_3A_
                Return (MDMessages.Combos(56))
            Case RANGE_OUTPUTS.AC_2kV_
                Return (MDMessages.Combos(48))
            Case RANGE_OUTPUTS.AC_1kV_
                Return (MDMessages.Combos(49))
            Case RANGE_OUTPUTS.AC_500V_
                Return (MDMessages.Combos(50))
            Case RANGE_OUTPUTS.AC_140V_
                Return (MDMessages.Combos(51))
            Case RANGE_OUTPUTS.AC_70V_
                Return (MDMessages.Combos(52))
            Case RANGE_OUTPUTS.DC_2WIRE
                Return (MDMessages.Combos(21))
            Case RANGE_OUTPUTS.EXT_3000A_
                ' A winding resistance auto module or a step-and-touch module each get their own
                ' text. Any other module falls through to Combos(53).
                If moduleId = MODULE_ID.PT_WINDING_RESISTANCE_AUTO Then
                    Return (MDMessages.Combos(219))
                ElseIf moduleId = MODULE_ID.STEP_AND_TOUCH Then
                    Return (MDMessages.Combos(221))
                End If
                Return (MDMessages.Combos(53))
            Case RANGE_OUTPUTS.EXT_2000A_
                Return (MDMessages.Combos(132))
            Case RANGE_OUTPUTS.EXT_5000A_
                Return (MDMessages.Combos(234))
            Case RANGE_OUTPUTS.EXT_5000A_2
                Return (MDMessages.Combos(246))
            Case RANGE_OUTPUTS.EXT_5000A_4
                Return (MDMessages.Combos(247))
            Case RANGE_OUTPUTS.EXT_7000A_
                Return (MDMessages.Combos(235))
            Case RANGE_OUTPUTS.TD_12KV_
                ' The alternate text needs both a manual-measure module and model 5. With
                ' MANUAL_MEASURE and model 5 the result is Combos(248), and with the default model
                ' 1 it is Combos(162).
                If (moduleId = MODULE_ID.MANUAL_MEASURE Or moduleId = MODULE_ID.CB_MANUAL_MEASURE Or moduleId = MODULE_ID.CT_MANUAL_MEASURE Or moduleId = MODULE_ID.GG_MANUAL_MEASURE Or moduleId = MODULE_ID.PT_MANUAL_MEASURE Or moduleId = MODULE_ID.VT_MANUAL_MEASURE) And model = 5 Then
                    Return (MDMessages.Combos(248))
                End If
                Return (MDMessages.Combos(162))
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Unlike its neighbours, this returns literal English text, not a Combos lookup.
    ''' </summary>
    Public Function GetInputOutputDesc(ByVal input As GGEARTH_300VINPUT) As String
        Select Case input
            Case GGEARTH_300VINPUT.DIRECT_
                Return "Direct"
            Case GGEARTH_300VINPUT.VIA_STLG_
                Return "Via STLG"
        End Select
        Return String.Empty
    End Function
    Public Function GetComboStepAndTouchStandard(ByVal range As enum_StepAndTouch_Standards) As String
        Select Case range
            Case enum_StepAndTouch_Standards.NONE_
                Return MDMessages.Combos(222)
            Case enum_StepAndTouch_Standards.EN50522_
                Return MDMessages.Combos(223)
            Case enum_StepAndTouch_Standards.IEEE80_
                Return MDMessages.Combos(224)
        End Select
        Return String.Empty
    End Function

    Public Function GetManMeasureDesc(ByVal ManMeasure As MANMEASURE_MEASURE) As String
        Select Case ManMeasure
            Case MANMEASURE_MEASURE.INVAC300V_
                Return (MDMessages.Combos(22))
            Case MANMEASURE_MEASURE.INVAC300V_DC_
                Return (MDMessages.Combos(23))
            Case MANMEASURE_MEASURE.INVAC3V_
                Return (MDMessages.Combos(24))
            Case MANMEASURE_MEASURE.INVAC3V_DC_
                Return (MDMessages.Combos(237))
            Case MANMEASURE_MEASURE.OUTVAC_
                Return (MDMessages.Combos(29))
            Case MANMEASURE_MEASURE.INIAC_
                Return (MDMessages.Combos(25))
            Case MANMEASURE_MEASURE.INIDC_
                Return (MDMessages.Combos(26))
            Case MANMEASURE_MEASURE.INVAC_
                Return (MDMessages.Combos(27))
            Case MANMEASURE_MEASURE.INVDC_
                Return (MDMessages.Combos(28))
            Case MANMEASURE_MEASURE.OUTIAC_
                Return (MDMessages.Combos(30))
            Case MANMEASURE_MEASURE.OUTIAC_2KV_
                Return (MDMessages.Combos(31))
            Case MANMEASURE_MEASURE.OUTIDC_
                Return (MDMessages.Combos(33))
            Case MANMEASURE_MEASURE.FIN_VAC300V_
                Return (MDMessages.Combos(211))
            Case MANMEASURE_MEASURE.FIN_VAC3V_
                Return (MDMessages.Combos(212))
            Case MANMEASURE_MEASURE.FIN_IAC_
                Return (MDMessages.Combos(213))
            Case MANMEASURE_MEASURE.FOUT_
                Return (MDMessages.Combos(214))
            Case MANMEASURE_MEASURE.OUTIAC_3KA_
                Return (MDMessages.Combos(236))
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Some members share an entry: AC_P_ and DC_P_ both give Combos(45), and DIFF_, RsLs_ and
    ''' RpCp_ all give Combos(36). RATIO5_ has no case and returns "".
    ''' </summary>
    Public Function GetManCalcDesc(ByVal ManCalc As MANMEASURE_CALC) As String
        Select Case ManCalc
            Case MANMEASURE_CALC.OFF_
                Return (MDMessages.Combos(34))
            Case MANMEASURE_CALC.TRIGGER_
                Return (MDMessages.Combos(35))
            Case MANMEASURE_CALC.AC_P_
                Return (MDMessages.Combos(45))
            Case MANMEASURE_CALC.RATIO1_
                Return (MDMessages.Combos(42))
            Case MANMEASURE_CALC.RATIO5_
                Return (MDMessages.Combos(43))
            Case MANMEASURE_CALC.DIFF_
                Return (MDMessages.Combos(36))
            Case MANMEASURE_CALC.AC_Z_
                Return (MDMessages.Combos(37))
            Case MANMEASURE_CALC.AC_RX_
                Return (MDMessages.Combos(38))
            Case MANMEASURE_CALC.DC_R_
                Return (MDMessages.Combos(44))
            Case MANMEASURE_CALC.AC_Q_
                Return (MDMessages.Combos(40))
            Case MANMEASURE_CALC.AC_S_
                Return (MDMessages.Combos(41))
            Case MANMEASURE_CALC.DC_P_
                Return (MDMessages.Combos(45))
            Case MANMEASURE_CALC.RsLs_
                Return (MDMessages.Combos(36))
            Case MANMEASURE_CALC.RpCp_
                Return (MDMessages.Combos(36))
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' Returns True only when a result was computed. OFF_, RpCp_, RsLs_ and anything unmatched,
    ''' including RATIO5_, zero MyResult and return False, as does any exception caught below.
    ''' Phases are in degrees throughout.
    ''' </summary>
    Public Function GetManMeasureCalc(ByVal calc As MANMEASURE_CALC, ByVal Trigger As Double, ByVal m1 As struct_complex, ByVal m2 As struct_complex, ByRef MyResult As struct_complex) As Boolean
        Try
            Select Case calc
                Case MANMEASURE_CALC.OFF_
                    MyResult.value = 0
                    MyResult.phase = 0
                    Return (False)
                ' The trigger value is passed through in the phase field with a zero value.
                Case MANMEASURE_CALC.TRIGGER_
                    MyResult.value = 0
                    MyResult.phase = Trigger
                ' Plain magnitude ratio. For example, 100 and 1 give 100. A zero divisor yields 0
                ' and still returns True.
                Case MANMEASURE_CALC.RATIO1_
                    If m2.value <> 0 Then
                        MyResult.value = m1.value / m2.value
                        MyResult.phase = 0
                    Else
                        MyResult.value = 0
                        MyResult.phase = 0
                    End If
                ' Subtracts the phasors in rectangular form. For m1 = 10∠0 and m2 = 10∠90, the
                ' result is about 14.14 at −45°.
                Case MANMEASURE_CALC.DIFF_
                    Dim Ur, Ui, Vr, Vi As Double
                    Ur = m1.value * Cos(m1.phase * PI / 180)
                    Vr = m2.value * Cos(m2.phase * PI / 180)
                    Ui = m1.value * Sin(m1.phase * PI / 180)
                    Vi = m2.value * Sin(m2.phase * PI / 180)

                    MyResult.value = Sqrt(((Ur - Vr) ^ 2) + ((Ui - Vi) ^ 2))
                    ' An exact zero real part is given ±90 explicitly. Two identical phasors land
                    ' here with value 0 and phase −90.
                    If (Ur - Vr) = 0 Then
                        If Ui > Vi Then
                            MyResult.phase = 90
                        Else
                            MyResult.phase = -90
                        End If
                    Else
                        MyResult.phase = Atan2(Ui - Vi, Ur - Vr) * 180 / PI
                    End If
                ' Value holds the product of the magnitudes, and the phase field holds the cosine
                ' of the phase difference after CastTo180, not an angle.
                Case MANMEASURE_CALC.AC_S_
                    Dim AC_P, AC_Cos As Double
                    AC_P = m1.value * m2.value
                    AC_Cos = Cos(CastTo180(m1.phase - m2.phase) * (Math.PI / 180))
                    MyResult.value = AC_P
                    MyResult.phase = AC_Cos

                ' For m1 = 230∠30 and m2 = 10∠0, the product is 2300, the cosine is about 0.866,
                ' and the value is about 1991.9. The cosine is also returned in the phase field.
                Case MANMEASURE_CALC.AC_P_
                    Dim AC_P, AC_Cos As Double
                    AC_P = m1.value * m2.value
                    AC_Cos = Cos(CastTo180(m1.phase - m2.phase) * (Math.PI / 180))
                    MyResult.value = AC_P * AC_Cos
                    MyResult.phase = AC_Cos
                ' With the same inputs, the sine of 30° is 0.5, so the value is 1150. The phase
                ' field again carries the cosine, about 0.866.
                Case MANMEASURE_CALC.AC_Q_
                    Dim AC_P, AC_Cos, AC_Sin As Double
                    AC_P = m1.value * m2.value
                    AC_Cos = Cos(CastTo180(m1.phase - m2.phase) * (Math.PI / 180))
                    AC_Sin = Sin(CastTo180(m1.phase - m2.phase) * (Math.PI / 180))
                    MyResult.value = AC_P * AC_Sin
                    MyResult.phase = AC_Cos
                ' Magnitude ratio with the phase difference. 230∠30 over 10∠0 gives 23∠30. A zero
                ' divisor gives 0∠0 and still returns True.
                Case MANMEASURE_CALC.AC_Z_
                    If m2.value <> 0 Then
                        MyResult.value = m1.value / m2.value
                        MyResult.phase = CastTo180(m1.phase - m2.phase)
                    Else
                        MyResult.value = 0
                        MyResult.phase = 0
                    End If
                ' Splits the impedance into resistance, returned in value, and reactance, returned
                ' in phase. 23∠30 gives R ≈ 19.92 and X = 11.5.
                Case MANMEASURE_CALC.AC_RX_
                    Dim AC_Z, AC_F, AC_R, AC_X As Double

                    AC_Z = 0
                    AC_F = 0
                    ' A zero divisor leaves AC_Z and AC_F at 0, so both R and X come out 0 rather
                    ' than raising.
                    If m2.value <> 0 Then
                        AC_Z = m1.value / m2.value
                        AC_F = CastTo180(m1.phase - m2.phase)
                    End If

                    AC_R = AC_Z * Cos(AC_F * (PI / 180))
                    AC_X = AC_Z * Sin(AC_F * (PI / 180))
                    MyResult.value = AC_R
                    MyResult.phase = AC_X
                ' DC power ignores the phases. The product of magnitudes goes into value and phase
                ' is 0.
                Case MANMEASURE_CALC.DC_P_
                    Dim AC_P As Double
                    AC_P = (m1.value * m2.value)
                    MyResult.value = AC_P
                    MyResult.phase = 0
                ' For example, 12 over 2 gives 6. A zero divisor gives 0 while the method still
                ' returns True.
                Case MANMEASURE_CALC.DC_R_
                    If m2.value <> 0 Then
                        MyResult.value = m1.value / m2.value
                    Else
                        MyResult.value = 0
                    End If
                    MyResult.phase = 0
                Case MANMEASURE_CALC.RpCp_
                    MyResult.value = 0
                    MyResult.phase = 0
                    Return (False)
                Case MANMEASURE_CALC.RsLs_
                    MyResult.value = 0
                    MyResult.phase = 0
                    Return (False)
                Case Else
                    MyResult.value = 0
                    MyResult.phase = 0
                    Return (False)
            End Select
            Return (True)
        Catch ex As Exception
            Return (False)
        End Try
    End Function

End Module
End Namespace
