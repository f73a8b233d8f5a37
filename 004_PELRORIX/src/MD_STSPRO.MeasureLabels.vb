' Turns measurement enumeration values into display text and computes derived results for manual
' measurements. The label helpers show execution and evaluation state by setting a WinForms
' Label's ImageIndex, and they ignore indices that the attached ImageList cannot supply. The
' description functions map enum members to text, mostly taken from the MDMessages.Combos table,
' and some choices depend on the module ID or the model. GetManMeasureCalc combines two measured
' quantities, each held as a magnitude and a phase in degrees, according to a calculation kind. It
' writes the outcome into a ByRef structure and returns True only when it produced a result.
Option Compare Text
Option Explicit On

Imports System.Drawing

Imports STSPrint.constants
Imports STSPrint.structures
Imports STSPrint.constants.structures
Imports STSPrint.enumerators

Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports STSPrint

Partial Public Module MD_STSPRO

#Region "combos"

    ''' <summary>
    ''' Shows an execution state by selecting the matching image in the label's ImageList; the enum
    ''' value is used directly as the image index. A missing label, a missing ImageList or an
    ''' out-of-range index leaves the label unchanged. For example, with three images an index of 3
    ''' exits before assigning. On Error Resume Next stops any remaining error from reaching the
    ''' caller.
    ''' </summary>
    Public Sub SetLblExecuted(ByRef MyLabel As System.Windows.Forms.Label, MyIdx As EXECUTION_)
        On Error Resume Next

        If (MyLabel Is Nothing) OrElse (MyLabel.ImageList Is Nothing) Then Exit Sub

        ' Negative values are rejected here because a Label treats ImageIndex -1 specially and
        ' rejects other negatives.
        If MyIdx < 0 Then Exit Sub
        If MyIdx > MyLabel.ImageList.Images.Count - 1 Then Exit Sub

        MyLabel.ImageIndex = MyIdx

    End Sub

    ''' <summary>
    ''' Same guards and index mapping as SetLblExecuted, but the image index comes from the
    ''' EVALUATED_ enum. Both helpers can therefore share one ImageList layout only if their enum
    ''' values line up with the same images.
    ''' </summary>
    Public Sub SetLblEvaluated(ByRef MyLabel As System.Windows.Forms.Label, MyIdx As EVALUATED_)
        On Error Resume Next


        If (MyLabel Is Nothing) OrElse (MyLabel.ImageList Is Nothing) Then Exit Sub

        If MyIdx < 0 Then Exit Sub
        If MyIdx > MyLabel.ImageList.Images.Count - 1 Then Exit Sub

        MyLabel.ImageIndex = MyIdx

    End Sub

    ''' <summary>
    ''' Reads back whatever ImageIndex the label currently holds, as an untyped result, so callers
    ''' can compare it with EXECUTION_ values. Unlike the setter it has no guard, so the label must
    ''' not be Nothing.
    ''' </summary>
    Public Function GetLblExecuted(ByRef MyLabel As System.Windows.Forms.Label)

        GetLblExecuted = MyLabel.ImageIndex

    End Function

    ''' <summary>
    ''' Mirror of GetLblExecuted for the evaluation state. It returns the raw ImageIndex, which is
    ''' -1 when no image is selected.
    ''' </summary>
    Public Function GetLblEvaluated(ByRef MyLabel As System.Windows.Forms.Label)

        GetLblEvaluated = MyLabel.ImageIndex

    End Function

    ''' <summary>
    ''' Returns the display text for a source output range. Most members map to one fixed Combos
    ''' entry, and any unlisted member gives an empty string. The optional module and model
    ''' arguments only matter for EXT_3000A_ and TD_12KV_. With the defaults (PT_MANUAL_MEASURE,
    ''' model 1), TD_12KV_ yields Combos(162).
    ''' </summary>
    Public Function GetRangeOutputDesc(ByVal MyRangeOutput As RANGE_OUTPUTS, Optional moduleId As MODULE_ID = MODULE_ID.PT_MANUAL_MEASURE, Optional model As Integer = 1) As String
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Select Case MyRangeOutput
            Case RANGE_OUTPUTS.OFF_
                Return MDMessages.Combos(34)
            Case RANGE_OUTPUTS.AC_800A_
                Return MDMessages.Combos(46)
            Case RANGE_OUTPUTS.AC_600A_
                Return MDMessages.Combos(215)
            Case RANGE_OUTPUTS.AC_400A_
                Return MDMessages.Combos(156)
            Case RANGE_OUTPUTS.AC_300A_
                Return MDMessages.Combos(157)
            Case RANGE_OUTPUTS.AC_200A_
                Return MDMessages.Combos(158)
            Case RANGE_OUTPUTS.DC_400A_
                Return MDMessages.Combos(47)
            Case RANGE_OUTPUTS.DC_300A_
                Return MDMessages.Combos(159)
            Case RANGE_OUTPUTS.DC_200A_
                Return MDMessages.Combos(160)
            Case RANGE_OUTPUTS.DC_100A_
                Return MDMessages.Combos(161)
            Case RANGE_OUTPUTS.DC_6A_
                Return MDMessages.Combos(54)
            Case RANGE_OUTPUTS.AC_6A_
                Return MDMessages.Combos(55)
            Case RANGE_OUTPUTS.AC_3A_
                Return MDMessages.Combos(56)
            Case RANGE_OUTPUTS.AC_2kV_
                Return MDMessages.Combos(48)
            Case RANGE_OUTPUTS.AC_1kV_
                Return MDMessages.Combos(49)
            Case RANGE_OUTPUTS.AC_500V_
                Return MDMessages.Combos(50)
            Case RANGE_OUTPUTS.AC_140V_
                Return MDMessages.Combos(51)
            Case RANGE_OUTPUTS.AC_70V_
                Return MDMessages.Combos(52)
            Case RANGE_OUTPUTS.DC_2WIRE
                Return MDMessages.Combos(21)
            Case RANGE_OUTPUTS.EXT_3000A_
                ' The same external 3000 A range is labelled differently for the automatic
                ' winding-resistance and step-and-touch modules; every other module uses the
                ' generic entry.
                Select Case moduleId
                    Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                        Return MDMessages.Combos(219)
                    Case MODULE_ID.STEP_AND_TOUCH
                        Return MDMessages.Combos(221)
                    Case Else
                        Return MDMessages.Combos(53)
                End Select
            Case RANGE_OUTPUTS.EXT_2000A_
                Return MDMessages.Combos(132)
            Case RANGE_OUTPUTS.EXT_5000A_
                Return MDMessages.Combos(234)
            Case RANGE_OUTPUTS.EXT_5000A_2
                Return MDMessages.Combos(246)
            Case RANGE_OUTPUTS.EXT_5000A_4
                Return MDMessages.Combos(247)
            Case RANGE_OUTPUTS.EXT_7000A_
                Return MDMessages.Combos(235)
            Case RANGE_OUTPUTS.TD_12KV_
                ' Entry 248 is used only when the module is one of the six manual-measure IDs
                ' listed and the model is 5. For example, CT_MANUAL_MEASURE with model 5 gives
                ' Combos(248), while the same module with model 1 falls back to Combos(162).
                If (moduleId = MODULE_ID.MANUAL_MEASURE Or moduleId = MODULE_ID.CB_MANUAL_MEASURE Or moduleId = MODULE_ID.CT_MANUAL_MEASURE Or moduleId = MODULE_ID.GG_MANUAL_MEASURE Or moduleId = MODULE_ID.PT_MANUAL_MEASURE Or moduleId = MODULE_ID.VT_MANUAL_MEASURE) And model = 5 Then
                    Return MDMessages.Combos(248)
                Else
                    Return MDMessages.Combos(162)
                End If
            Case Else
                Return ""
        End Select
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------



    End Function

    ''' <summary>
    ''' Unlike the other description functions, this returns fixed English literals rather than
    ''' MDMessages entries, so these two texts do not follow the message table.
    ''' </summary>
    Public Function GetInputOutputDesc(ByVal input As GGEARTH_300VINPUT) As String
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Select Case input
            Case GGEARTH_300VINPUT.DIRECT_
                Return "Direct"
            Case GGEARTH_300VINPUT.VIA_STLG_
                Return "Via STLG"
            Case Else
                Return String.Empty
        End Select
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Function

    ''' <summary>
    ''' Maps the step-and-touch standard selection to its Combos text. Any value outside the three
    ''' listed members gives an empty string.
    ''' </summary>
    Public Function GetComboStepAndTouchStandard(ByVal range As enum_StepAndTouch_Standards) As String
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Select Case range
            Case STSPrint.constants.structures.enum_StepAndTouch_Standards.NONE_
                Return MDMessages.Combos(222)
            Case STSPrint.constants.structures.enum_StepAndTouch_Standards.EN50522_
                Return MDMessages.Combos(223)
            Case STSPrint.constants.structures.enum_StepAndTouch_Standards.IEEE80_
                Return MDMessages.Combos(224)
            Case Else
                Return String.Empty
        End Select
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Function

    ''' <summary>
    ''' Returns the Combos text for a manual-measure channel selection. Every listed member has its
    ''' own entry, and unlisted values give an empty string.
    ''' </summary>
    Public Function GetManMeasureDesc(ByVal ManMeasure As MANMEASURE_MEASURE) As String
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Select Case ManMeasure
            Case MANMEASURE_MEASURE.INVAC300V_
                Return MDMessages.Combos(22)
            Case MANMEASURE_MEASURE.INVAC300V_DC_
                Return MDMessages.Combos(23)
            Case MANMEASURE_MEASURE.INVAC3V_
                Return MDMessages.Combos(24)
            Case MANMEASURE_MEASURE.INVAC3V_DC_
                Return MDMessages.Combos(237)
            Case MANMEASURE_MEASURE.OUTVAC_
                Return MDMessages.Combos(29)
            Case MANMEASURE_MEASURE.INIAC_
                Return MDMessages.Combos(25)
            Case MANMEASURE_MEASURE.INIDC_
                Return MDMessages.Combos(26)
            Case MANMEASURE_MEASURE.INVAC_
                Return MDMessages.Combos(27)
            Case MANMEASURE_MEASURE.INVDC_
                Return MDMessages.Combos(28)
            Case MANMEASURE_MEASURE.OUTIAC_
                Return MDMessages.Combos(30)
            Case MANMEASURE_MEASURE.OUTIAC_2KV_
                Return MDMessages.Combos(31)
            Case MANMEASURE_MEASURE.OUTIDC_
                Return MDMessages.Combos(33)
            Case MANMEASURE_MEASURE.FIN_VAC300V_
                Return MDMessages.Combos(211)
            Case MANMEASURE_MEASURE.FIN_VAC3V_
                Return MDMessages.Combos(212)
            Case MANMEASURE_MEASURE.FIN_IAC_
                Return MDMessages.Combos(213)
            Case MANMEASURE_MEASURE.FOUT_
                Return MDMessages.Combos(214)
            Case MANMEASURE_MEASURE.OUTIAC_3KA_
                Return MDMessages.Combos(236)
            Case Else
                Return ""
        End Select
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Function

    ''' <summary>
    ''' Returns the Combos text for a calculation kind. Several kinds share a text: AC_P_ and DC_P_
    ''' both use entry 45, while DIFF_, RsLs_ and RpCp_ all use entry 36. Callers therefore cannot
    ''' recover the kind from the returned string.
    ''' </summary>
    Public Function GetManCalcDesc(ByVal ManCalc As MANMEASURE_CALC) As String
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Select Case ManCalc
            Case MANMEASURE_CALC.OFF_
                Return MDMessages.Combos(34)
            Case MANMEASURE_CALC.TRIGGER_
                Return MDMessages.Combos(35)
            Case MANMEASURE_CALC.AC_P_
                Return MDMessages.Combos(45)
            Case MANMEASURE_CALC.RATIO1_
                Return MDMessages.Combos(42)
            Case MANMEASURE_CALC.RATIO5_
                Return MDMessages.Combos(43)
            Case MANMEASURE_CALC.DIFF_
                Return MDMessages.Combos(36)
            Case MANMEASURE_CALC.AC_Z_
                Return MDMessages.Combos(37)
            Case MANMEASURE_CALC.AC_RX_
                Return MDMessages.Combos(38)
            Case MANMEASURE_CALC.DC_R_
                Return MDMessages.Combos(44)
            Case MANMEASURE_CALC.AC_Q_
                Return MDMessages.Combos(40)
            Case MANMEASURE_CALC.AC_S_
                Return MDMessages.Combos(41)
            Case MANMEASURE_CALC.DC_P_
                Return MDMessages.Combos(45)
            Case MANMEASURE_CALC.RsLs_
                Return MDMessages.Combos(36)
            Case MANMEASURE_CALC.RpCp_
                Return MDMessages.Combos(36)
            Case Else
                Return ""
        End Select
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Function

    ''' <summary>
    ''' Derives a result from two measurements m1 and m2, given as magnitude and phase in degrees,
    ''' and writes it to MyResult. The return value is True after a computed case. It is False for
    ''' OFF_, RpCp_, RsLs_, any kind without a case (RATIO5_ included) and any exception; apart from
    ''' an exception, those paths zero MyResult. The meaning of MyResult.phase differs by kind, as
    ''' noted per case.
    ''' </summary>
    Public Function GetManMeasureCalc(ByVal calc As MANMEASURE_CALC, ByVal Trigger As Double, ByVal m1 As struct_complex, ByVal m2 As struct_complex, ByRef MyResult As struct_complex) As Boolean
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

        Try

            Select Case calc

                Case MANMEASURE_CALC.OFF_
                    MyResult.value = 0
                    MyResult.phase = 0
                    Return False

                Case MANMEASURE_CALC.TRIGGER_
                    ' --- TRIGGER 
                    MyResult.value = 0
                    ' For a trigger, the trigger value travels in the phase field and the
                    ' magnitude is zero; the function then returns True.
                    MyResult.phase = Trigger


                Case MANMEASURE_CALC.RATIO1_
                    ' --- RATIO
                    If m2.value <> 0 Then

                        ' Plain magnitude ratio with phase ignored, for example 230 / 115 = 2. A
                        ' zero divisor yields 0 instead of raising, and the function still returns
                        ' True.
                        MyResult.value = m1.value / m2.value
                        MyResult.phase = 0
                    Else

                        MyResult.value = 0
                        MyResult.phase = 0
                    End If


                Case MANMEASURE_CALC.DIFF_
                    ' --- DIFFERENZA
                    Dim re1, re2, im1, im2 As Double
                    ' Converts both quantities to rectangular form, with degrees turned into
                    ' radians, so they can be subtracted as complex numbers.
                    re1 = m1.value * Math.Cos(Math.PI * m1.phase / 180)
                    re2 = m2.value * Math.Cos(Math.PI * m2.phase / 180)
                    im1 = m1.value * Math.Sin(Math.PI * m1.phase / 180)
                    im2 = m2.value * Math.Sin(Math.PI * m2.phase / 180)

                    ' Magnitude of m1 minus m2. For example, 10∠0 minus 10∠90 gives about 10 -
                    ' j10, a magnitude of about 14.14 and a phase of about -45 degrees.
                    MyResult.value = Math.Sqrt((re1 - re2) ^ 2 + (im1 - im2) ^ 2)
                    ' An exactly zero real difference is handled separately and forced to ±90
                    ' degrees. Equal inputs (im1 = im2) land on -90 with a magnitude of 0.
                    If (re1 - re2) = 0 Then
                        If im1 > im2 Then
                            MyResult.phase = 90
                        Else
                            MyResult.phase = -90
                        End If
                    Else
                        MyResult.phase = Math.Atan2((im1 - im2), (re1 - re2)) * 180 / Math.PI
                    End If


                Case MANMEASURE_CALC.AC_S_
                    ' --- POTENZA APPARENTE
                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                    Dim value As Double = (m1.value * m2.value)
                    ' For apparent power, the value is the product of the magnitudes, and the
                    ' phase field carries the cosine of the phase difference after CastTo180,
                    ' which is the power factor rather than an angle.
                    Dim phase As Double = Math.Cos(CDbl(Math.PI / 180) * CastTo180(m1.phase - m2.phase))
                    MyResult.value = value
                    MyResult.phase = phase
                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------



                Case MANMEASURE_CALC.AC_P_
                    ' --- POTENZA ATTIVA 
                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                    Dim value As Double = (m1.value * m2.value) * Math.Cos(CDbl(Math.PI / 180) * CastTo180(m1.phase - m2.phase))
                    ' Active power scales the magnitude product by the cosine of the phase
                    ' difference; the phase field again holds that cosine.
                    Dim phase As Double = Math.Cos(CDbl(Math.PI / 180) * CastTo180(m1.phase - m2.phase))

                    MyResult.value = value
                    MyResult.phase = phase

                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

                Case MANMEASURE_CALC.AC_Q_
                    ' --- POTENZA REATTIVA 
                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
                    Dim value As Double = (m1.value * m2.value) * Math.Sin(CDbl(Math.PI / 180) * CastTo180(m1.phase - m2.phase))
                    ' Reactive power uses the sine of the phase difference for the value but still
                    ' stores the cosine in the phase field, as the other AC power cases do.
                    Dim phase As Double = Math.Cos(CDbl(Math.PI / 180) * CastTo180(m1.phase - m2.phase))

                    MyResult.value = value
                    MyResult.phase = phase
                    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------


                Case MANMEASURE_CALC.AC_Z_
                    ' --- IMPEDENZA
                    If m2.value <> 0 Then

                        ' Impedance magnitude is m1 / m2, and its angle is the phase difference
                        ' passed through CastTo180. A zero m2 gives 0∠0 and a True result.
                        MyResult.value = m1.value / m2.value
                        MyResult.phase = CastTo180(m1.phase - m2.phase)
                    Else

                        MyResult.value = 0
                        MyResult.phase = 0
                    End If


                Case MANMEASURE_CALC.AC_RX_
                    ' --- IMPEDENZA RX
                    Dim resistenza, reattanza, fase As Double

                    resistenza = 0
                    fase = 0
                    ' When m2 is zero, both the magnitude and the angle stay 0, so the value and
                    ' phase outputs below both end up 0.
                    If m2.value <> 0 Then

                        resistenza = m1.value / m2.value
                        fase = CastTo180(m1.phase - m2.phase)
                    End If

                    ' The magnitude is split with the angle: the value field receives
                    ' |Z|·cos(angle) and the phase field receives |Z|·sin(angle). Consumers must
                    ' read the two fields in that order.
                    reattanza = resistenza * Math.Cos(Math.PI * fase / 180)
                    resistenza = resistenza * Math.Sin(Math.PI * fase / 180)

                    MyResult.value = reattanza
                    MyResult.phase = resistenza


                Case MANMEASURE_CALC.DC_P_
                    ' --- POTENZA ATTIVA DC
                    Dim potenza As Double = (m1.value * m2.value)

                    ' DC power is the plain product of the magnitudes, for example 12 × 2 = 24,
                    ' and the phases are not used.
                    MyResult.value = potenza
                    MyResult.phase = 0


                Case MANMEASURE_CALC.DC_R_
                    ' --- RESISTENZA
                    If m2.value <> 0 Then

                        ' DC resistance as the magnitude ratio, for example 12 / 2 = 6. A zero m2
                        ' gives 0, and in either case the phase is cleared.
                        MyResult.value = m1.value / m2.value
                    Else

                        MyResult.value = 0
                    End If
                    MyResult.phase = 0


                Case MANMEASURE_CALC.RpCp_
                    ' --- RESISTENZA PARALLELA CAPACITA'
                    MyResult.value = 0
                    MyResult.phase = 0
                    Return False


                Case MANMEASURE_CALC.RsLs_
                    ' --- RESISTENZA SERIE INDUTTANZA'
                    MyResult.value = 0
                    MyResult.phase = 0

                    Return False


                Case Else
                    ' Any kind without a case, including RATIO5_, ends here with a zeroed result
                    ' and False.
                    MyResult.value = 0
                    MyResult.phase = 0
                    Return False

            End Select

            ' Reached only by the cases that compute a value, which do not return on their own.
            Return True

        Catch ex As Exception
            ' Any runtime error reports failure. MyResult is not reset here, so it may hold values
            ' written before the error.
            Return False

        End Try
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    End Function

#End Region

End Module
