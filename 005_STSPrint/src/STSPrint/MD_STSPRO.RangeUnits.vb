' Turns the program's range-output, polarity, execution, boolean, CT standard, external voltage,
' nominal voltage and polarity detection values into display text read from the MDMessages tables,
' and in one case turns text back into a value. A range output can be given either as an enum
' value or as a position in a list built from the bit mask that ComboOutputsHIGHIACGetMask
' returns. The position overloads walk the mask's set bits to find which bit the position refers
' to, then map that bit number to a unit or an AC flag in the same way the enum overloads map enum
' members. Each mapper falls back to an empty string, False or NOT_VALID_ for input it does not
' list. The functions keep no state between calls, so their call order does not matter.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace STSPrint
Partial Public Module MD_STSPRO
    '---------------------------------------------------------------------------------------------------
    '------------------------------L005-RELEASE 5.00----MODULOS-----------------------------------------
    '------------------------------MD_STSPRO.BAS--------------------------------------------------------
    '------------------------------DLL STSPRO: OPTION 1-1---------------------------------------------

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE A LA UNIDAD DE MEDIDA INDEXADA
    '(SI SE QUIERE DETERMINAR UNICAMENTE CON EL RANGO DE SALIDA)
    '----------------------------------------------------------------------------------------

    Public Function GetRangeOutputUOM(ByVal RangeOutput As CommonEnums.RANGE_OUTPUTS) As String

        '--- Cuerpo de la función
        Select Case RangeOutput

            ' Members whose names end in A_, plus EXT_5000A_2 and EXT_5000A_4, get
            ' UnitOfMeasures(1). Members ending in V_ or kV_, plus TD_12KV_, get
            ' UnitOfMeasures(2). OFF_, DC_2WIRE and any member not listed return an empty string,
            ' so a newly added RANGE_OUTPUTS member shows no unit until a case is added here and
            ' in GetRangeOutputIsAC.
            Case CommonEnums.RANGE_OUTPUTS.OFF_
                GetRangeOutputUOM = ""

            Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.AC_600A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.AC_400A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.AC_300A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.AC_200A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.DC_400A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.DC_300A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.DC_200A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.DC_100A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.DC_6A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.AC_6A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.AC_3A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            ' This case and the four after it are the only AC entries that take index 2 instead of
            ' index 1.
            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)

            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)

            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)

            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)

            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)

            ' DC_2WIRE gets no unit, the same as OFF_, even though it is an active range.
            Case CommonEnums.RANGE_OUTPUTS.DC_2WIRE
                GetRangeOutputUOM = ""

            ' Every EXT_ member shares index 1 with the other current ranges.
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)

            ' TD_12KV_ is the only entry outside the AC_ group that takes index 2.
            Case CommonEnums.RANGE_OUTPUTS.TD_12KV_
                GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)
            Case Else
                GetRangeOutputUOM = ""
        End Select

    End Function

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    ''' retorna la unidad de medida indexada de la selección delcombo output DC/AC 
    ''' OJO obsoleto, hay que utilizar GetOutputUOM() que oolo utiliza el mascaras de bits
    ''' </summary>
    ''' <param name="SelectedIdx"></param>
    ''' <param name="ModuleID"></param>
    ''' <param name="MyData"></param>
    ''' ------------------------------------------------------------------------------------- 
    Public Function GetRangeOutputUOM(ByVal SelectedIdx As Integer, _
                                      ByVal ModuleID As structures.MODULE_ID, _
                                      ByVal MyData As MDDatabase.structDatabase) As String
        ' SelectedIdx is a zero-based position among the set bits of Mask, not a bit number. The
        ' loop turns that position back into a bit number and then maps the bit number to a unit.
        Dim Mask As Integer
        Dim idx As Integer
        Dim Cont As Integer

        ' Bit n of the mask is set when output number n is offered for this module and database.
        ' The caller's list must be built from the same mask in ascending bit order, or
        ' SelectedIdx will point to the wrong bit.
        Mask = ComboOutputsHIGHIACGetMask(ModuleID, MyData)

        Cont = 0
        ' This preset is the result when no set bit matches, for example when SelectedIdx is
        ' negative or is not smaller than the number of set bits among bits 0 to 25.
        GetRangeOutputUOM = ""

        ' Only bits 0 to 25 are checked. Higher bits in the mask are ignored and never advance
        ' Cont.
        For idx = 0 To 25

            ' 2 ^ idx is a Double. Option Strict Off lets And convert it to an integer, and the
            ' test is true when bit idx of Mask is set, e.g. Mask = 10 and idx = 3 gives 10 And 8
            ' = 8.
            If (Mask And 2 ^ idx) = 2 ^ idx Then

                ' Cont holds the number of set bits already passed, so this matches the
                ' SelectedIdx-th set bit. Example: with Mask = 10 (bits 1 and 3) and SelectedIdx =
                ' 1, bit 1 is set but Cont 0 does not match, so Cont becomes 1. Bit 2 is clear.
                ' Bit 3 is set, Cont 1 matches, and case 3 returns UnitOfMeasures(1).
                If SelectedIdx = Cont Then

                    ' Bits 0 and 18 give an empty string. Bits 1 to 12 and bit 19 give index 1.
                    ' Bits 13 to 17 and bit 21 give index 2. Every other bit gives an empty
                    ' string. Each branch exits at once, so the loop ends at the first match.
                    Select Case idx

                        Case Is = 0
                            GetRangeOutputUOM = ""
                            Exit Function

                        Case Is = 1
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 2
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 3
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 4
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 5
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 6
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 7
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 8
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 9
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 10
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 11
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        Case Is = 12
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function


                        ' Bits 13 to 17 form the block that uses the second unit entry.
                        Case Is = 13
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)
                            Exit Function


                        Case Is = 14
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)
                            Exit Function


                        Case Is = 15
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)
                            Exit Function


                        Case Is = 16
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)
                            Exit Function


                        Case Is = 17
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)
                            Exit Function


                        ' Bit 18 gives no unit, the same as bit 0.
                        Case Is = 18
                            GetRangeOutputUOM = ""
                            Exit Function

                        Case Is = 19
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(1)
                            Exit Function

                        ' Bit 20 has no case of its own and falls to Case Else, so bit 21 is the
                        ' only bit above 19 with a unit.
                        Case Is = 21
                            GetRangeOutputUOM = MDMessages.UnitOfMeasures(2)
                            Exit Function

                        ' This branch covers bits 20 and 22 to 25. Because it also exits, a
                        ' selected position on one of these bits returns an empty string instead
                        ' of searching further.
                        Case Else
                            GetRangeOutputUOM = ""
                            Exit Function

                    End Select

                End If

                ' Only set bits advance Cont, so clear bits never take up a list position.
                Cont = Cont + 1

            End If

        Next idx

    End Function

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    ''' si es tipo AC el RangeOutput suministrado por parámetro
    ''' </summary>
    ''' <param name="RangeOutput"></param>
    ''' -------------------------------------------------------------------------------------
    Public Function GetRangeOutputIsAC(ByVal RangeOutput As CommonEnums.RANGE_OUTPUTS) As Boolean

        ' Returns True for AC_ members, EXT_ members and TD_12KV_. Returns False for OFF_, DC_
        ' members, DC_2WIRE and any member not listed. The grouping differs from
        ' GetRangeOutputUOM: the DC_ current members share the AC unit but return False here.
        Select Case RangeOutput

            Case CommonEnums.RANGE_OUTPUTS.OFF_
                GetRangeOutputIsAC = False

            Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_600A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_400A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_300A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_200A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.DC_400A_
                GetRangeOutputIsAC = False

            Case CommonEnums.RANGE_OUTPUTS.DC_300A_
                GetRangeOutputIsAC = False

            Case CommonEnums.RANGE_OUTPUTS.DC_200A_
                GetRangeOutputIsAC = False

            Case CommonEnums.RANGE_OUTPUTS.DC_100A_
                GetRangeOutputIsAC = False

            Case CommonEnums.RANGE_OUTPUTS.DC_6A_
                GetRangeOutputIsAC = False

            Case CommonEnums.RANGE_OUTPUTS.AC_6A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_3A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.DC_2WIRE
                GetRangeOutputIsAC = False

            ' EXT_ members and TD_12KV_ count as AC even though their names lack the AC_ prefix.
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.TD_12KV_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                GetRangeOutputIsAC = True
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                GetRangeOutputIsAC = True

            Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                GetRangeOutputIsAC = True
            ' A member not listed here reads as not AC, so a new RANGE_OUTPUTS member needs its
            ' own case.
            Case Else
                GetRangeOutputIsAC = False

        End Select

    End Function

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    ''' si es tipo AC el RangeOutput suministrado por parámetro
    ''' </summary>
    ''' <param name="SelectedIdx"></param>
    ''' <param name="ModuleID"></param>
    ''' <param name="MyData"></param>
    ''' -------------------------------------------------------------------------------------
    Public Function GetRangeOutputIsAC(ByVal SelectedIdx As Integer,
                                       ByVal ModuleID As structures.MODULE_ID,
                                       ByVal MyData As MDDatabase.structDatabase
                                       ) As Boolean
        ' This uses the same set-bit walk as the index overload of GetRangeOutputUOM, so the two
        ' must keep the same bit numbering to agree on what a selected position is.
        Dim Mask As Integer
        Dim idx As Integer
        Dim Cont As Integer
        ' The mask must come from the same module and database that built the caller's list, or
        ' the position maps to a different bit.
        Mask = ComboOutputsHIGHIACGetMask(ModuleID, MyData)

        ' The return value is never preset. If SelectedIdx matches no set bit among bits 0 to 25,
        ' the function ends with the Boolean default, False.
        Cont = 0

        For idx = 0 To 25

            ' This is the same integer test of bit idx that the unit lookup uses.
            If (Mask And 2 ^ idx) = 2 ^ idx Then

                ' A match means this bit is the SelectedIdx-th set bit, counting from zero.
                If SelectedIdx = Cont Then

                    ' Bits 1 to 5, 11 to 17, 19 and 21 give True. Bits 0, 6 to 10, 18 and every
                    ' other bit give False.
                    Select Case idx

                        Case Is = 0
                            GetRangeOutputIsAC = False
                            Exit Function

                        Case Is = 1
                            GetRangeOutputIsAC = True
                            Exit Function

                        Case Is = 2
                            GetRangeOutputIsAC = True
                            Exit Function

                        Case Is = 3
                            GetRangeOutputIsAC = True
                            Exit Function

                        Case Is = 4
                            GetRangeOutputIsAC = True
                            Exit Function

                        Case Is = 5
                            GetRangeOutputIsAC = True
                            Exit Function

                        ' Bits 6 to 10 give False here even though the unit lookup gives them
                        ' index 1, the same as the AC bits around them.
                        Case Is = 6
                            GetRangeOutputIsAC = False
                            Exit Function

                        Case Is = 7
                            GetRangeOutputIsAC = False
                            Exit Function

                        Case Is = 8
                            GetRangeOutputIsAC = False
                            Exit Function

                        Case Is = 9
                            GetRangeOutputIsAC = False
                            Exit Function

                        Case Is = 10
                            GetRangeOutputIsAC = False
                            Exit Function


                        ' Bits 11 to 17 are one True block, covering both unit groups of the unit
                        ' lookup.
                        Case Is = 11
                            GetRangeOutputIsAC = True
                            Exit Function


                        Case Is = 12
                            GetRangeOutputIsAC = True
                            Exit Function


                        Case Is = 13
                            GetRangeOutputIsAC = True
                            Exit Function


                        Case Is = 14
                            GetRangeOutputIsAC = True
                            Exit Function


                        Case Is = 15
                            GetRangeOutputIsAC = True
                            Exit Function


                        Case Is = 16
                            GetRangeOutputIsAC = True
                            Exit Function


                        Case Is = 17
                            GetRangeOutputIsAC = True
                            Exit Function


                        ' Bit 18 gives False, and the unit lookup gives it no unit.
                        Case Is = 18
                            GetRangeOutputIsAC = False
                            Exit Function

                        Case Is = 19
                            GetRangeOutputIsAC = True
                            Exit Function

                        Case Is = 21
                            GetRangeOutputIsAC = True
                            Exit Function

                        ' Bits 20 and 22 to 25 reach this branch and give False at once.
                        Case Else
                            GetRangeOutputIsAC = False
                            Exit Function

                    End Select

                End If

                ' As in the unit lookup, only set bits advance Cont.
                Cont = Cont + 1

            End If

        Next idx

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE A UNA POLARIDAD
    '----------------------------------------------------------------------------------------
    Public Function GetPolarityDesc(ByVal MyPolarity As CommonEnums.POLARITY_) As String

        ' KO_ maps to Messages(95), OK_ to Messages(94) and NOT_VALID_ to Messages(521). Any other
        ' value gives an empty string.
        Select Case MyPolarity

            Case CommonEnums.POLARITY_.KO_
                GetPolarityDesc = MDMessages.Messages(95)

            Case CommonEnums.POLARITY_.OK_
                GetPolarityDesc = MDMessages.Messages(94)

            Case CommonEnums.POLARITY_.NOT_VALID_
                GetPolarityDesc = MDMessages.Messages(521)

            Case Else
                GetPolarityDesc = ""

        End Select

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE EL VALOR ENUMERADO CORRESPONDIENTE A UNA POLARIDAD (DESCRIPCION)
    '----------------------------------------------------------------------------------------
    Public Function GetPolarityValue(ByVal description As String) As CommonEnums.POLARITY_

        ' The Case expressions are read from the message table each time this runs, so matching
        ' follows the current text. Cases are tried from top to bottom, so if two of these
        ' messages had equal text, the earlier case would win.
        Select Case description

            Case MDMessages.Messages(95)
                GetPolarityValue = CommonEnums.POLARITY_.KO_

            Case MDMessages.Messages(94)
                GetPolarityValue = CommonEnums.POLARITY_.OK_

            ' The NOT_VALID_ case matches Messages(413), not the Messages(521) text that
            ' GetPolarityDesc produces. Text produced from NOT_VALID_ still comes back as
            ' NOT_VALID_ through Case Else.
            Case MDMessages.Messages(413)
                GetPolarityValue = CommonEnums.POLARITY_.NOT_VALID_

            ' Any text not matched above maps to NOT_VALID_, so this function never returns a
            ' value outside the three listed.
            Case Else
                GetPolarityValue = CommonEnums.POLARITY_.NOT_VALID_

        End Select

    End Function

    ''' <summary>
    ''' The four execution states map in order to Messages(517) through Messages(520). Any other
    ''' value gives an empty string.
    ''' </summary>
    Public Function GetExecutionDesc(ByVal MyExecution As structures.EXECUTION_) As String

        Select Case MyExecution

            Case structures.EXECUTION_.NOT_EXECUTED_
                GetExecutionDesc = MDMessages.Messages(517)

            Case structures.EXECUTION_.EXECUTING_
                GetExecutionDesc = MDMessages.Messages(518)

            Case structures.EXECUTION_.EXECUTED_
                GetExecutionDesc = MDMessages.Messages(519)

            Case structures.EXECUTION_.UNDETERMINED_
                GetExecutionDesc = MDMessages.Messages(520)

            Case Else
                GetExecutionDesc = ""

        End Select

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE A UN BOOLEANO
    '----------------------------------------------------------------------------------------
    Public Function GetBooleanDesc(ByVal MyBoolean As Boolean) As String

        ' True maps to Messages(515) and False to Messages(516). GetYesNoDesc follows the same
        ' pattern but reads different entries.
        If MyBoolean = True Then
            GetBooleanDesc = MDMessages.Messages(515)
        Else
            GetBooleanDesc = MDMessages.Messages(516)
        End If

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE A UN BOOLEANO
    '----------------------------------------------------------------------------------------
    Public Function GetYesNoDesc(ByVal MyBoolean As Boolean) As String

        ' True maps to Messages(202) and False to Messages(203). It differs from GetBooleanDesc
        ' only in the table entries it reads.
        If MyBoolean = True Then
            GetYesNoDesc = MDMessages.Messages(202)
        Else
            GetYesNoDesc = MDMessages.Messages(203)
        End If

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE AL ESTANDAR DEL CT TYPE
    '----------------------------------------------------------------------------------------
    Public Function GetCTStandardDesc(ByVal MyStandard As CommonEnums.CT_EXT_STANDARD) As String

        ' ANSI30_, ANSI45_ and IEC_BS_ map to Combos(70), Combos(71) and Combos(72) in that order.
        ' An unlisted standard gives an empty string.
        Select Case MyStandard

            Case CommonEnums.CT_EXT_STANDARD.ANSI30_
                GetCTStandardDesc = MDMessages.Combos(70)

            Case CommonEnums.CT_EXT_STANDARD.ANSI45_
                GetCTStandardDesc = MDMessages.Combos(71)

            Case CommonEnums.CT_EXT_STANDARD.IEC_BS_
                GetCTStandardDesc = MDMessages.Combos(72)

            Case Else
                GetCTStandardDesc = ""

        End Select

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE AL EXTERNAL V
    '----------------------------------------------------------------------------------------
    Public Function GetExternalVDesc(ByVal ExternalV As CommonEnums.EXTERNAL_V) As String

        ' V_3V_ reads Combos(66) and V_300V_ reads Combos(65), the reverse of the order of the
        ' cases. Any other value gives an empty string.
        Select Case ExternalV

            Case CommonEnums.EXTERNAL_V.V_3V_
                GetExternalVDesc = MDMessages.Combos(66)

            Case CommonEnums.EXTERNAL_V.V_300V_
                GetExternalVDesc = MDMessages.Combos(65)

            Case Else
                GetExternalVDesc = ""

        End Select

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE AL TIPO DE TENSION NOMINAL
    '----------------------------------------------------------------------------------------
    Public Function GetNominalVoltageDesc(ByVal MyNominalVoltage As CommonEnums.NOMINAL_VOLTAGE) As String

        ' LN_ reads Combos(172), LL_ reads Combos(173) and OD_ reads Combos(174). An unlisted
        ' value gives an empty string.
        Select Case MyNominalVoltage

            Case CommonEnums.NOMINAL_VOLTAGE.LL_
                GetNominalVoltageDesc = MDMessages.Combos(173)

            Case CommonEnums.NOMINAL_VOLTAGE.LN_
                GetNominalVoltageDesc = MDMessages.Combos(172)

            Case CommonEnums.NOMINAL_VOLTAGE.OD_
                GetNominalVoltageDesc = MDMessages.Combos(174)

            Case Else
                GetNominalVoltageDesc = ""

        End Select

    End Function

    '----------------------------------------------------------------------------------------
    'DESCRIPCION: DEVUELVE LA DESCRIPCION CORRESPONDIENTE A UNA POLARIDAD
    '----------------------------------------------------------------------------------------
    Public Function GetPolDetectionDesc(ByVal MyPolarity As CommonEnums.POL_DETECTION) As String

        ' IN_10A_, IN_300V_ and DETECTOR_ map to Messages(512) through Messages(514) in that
        ' order. Any other detection value gives an empty string.
        Select Case MyPolarity

            Case CommonEnums.POL_DETECTION.IN_10A_
                GetPolDetectionDesc = MDMessages.Messages(512)

            Case CommonEnums.POL_DETECTION.IN_300V_
                GetPolDetectionDesc = MDMessages.Messages(513)

            Case CommonEnums.POL_DETECTION.DETECTOR_
                GetPolDetectionDesc = MDMessages.Messages(514)

            Case Else
                GetPolDetectionDesc = ""

        End Select

    End Function

End Module
End Namespace
