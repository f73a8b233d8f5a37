' Turns range outputs, polarity, execution state, booleans, CT standards, external voltages,
' nominal voltages and polarity-detection modes into display text taken from the Messages and
' MDMessages tables. It also gives each range output a unit string and an AC/DC flag. A range
' output can be looked up by enum value or by a combo index, which the index overloads map back to
' a bit position in the mask from Combos.ComboOutputsHIGHIACGetMask. Every function here is a
' read-only lookup that writes no state. Option Compare Text makes the string matching in
' GetPolarityValue case-insensitive.
Option Compare Text

Imports STSPrint.MDDatabase

Partial Public Module MD_STSPRO

#Region "Get Desc"
    ''' <summary>
    ''' Ranges named in amperes share unit entry 1, and ranges named in volts or kilovolts
    ''' (including TD_12KV_) share entry 2. OFF_, DC_2WIRE and any value not listed get an empty
    ''' string. This table is separate from the one in the index overload, so a change here does not
    ''' reach that overload.
    ''' </summary>
    Public Function GetRangeOutputUOM(ByVal RangeOutput As CommonEnums.RANGE_OUTPUTS) As String
        Select Case RangeOutput
            Case CommonEnums.RANGE_OUTPUTS.OFF_
                Return ""
            Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.AC_600A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.AC_400A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.AC_300A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.AC_200A_
                Return UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.DC_400A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.DC_300A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.DC_200A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.DC_100A_
                Return UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.DC_6A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.AC_6A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.AC_3A_
                Return UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                Return UnitOfMeasures(2)
            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                Return UnitOfMeasures(2)
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                Return UnitOfMeasures(2)
            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                Return UnitOfMeasures(2)
            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                Return UnitOfMeasures(2)

            ' DC_2WIRE gets no unit, the same as OFF_.
            Case CommonEnums.RANGE_OUTPUTS.DC_2WIRE
                Return ""

            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                Return UnitOfMeasures(1)
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                Return UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                Return UnitOfMeasures(1)

            Case CommonEnums.RANGE_OUTPUTS.TD_12KV_
                Return UnitOfMeasures(2)

            ' Any enum value added later falls here and shows no unit until a case is written for
            ' it.
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' SelectedIdx counts only the outputs whose bit is set in the module's mask, as a filtered
    ''' combo list would. It is not an enum value. The loop finds the set bit with that rank and
    ''' maps its bit position x to a unit.
    ''' </summary>
    Public Function GetRangeOutputUOM(ByVal SelectedIdx As Integer, ByVal ModuleID As structures.MODULE_ID, ByVal MyData As structDatabase) As String

        ' calcolata maschera disponibilità HIGH I AC
        Dim OutputMask As Integer = Combos.ComboOutputsHIGHIACGetMask(ModuleID, MyData)


        Dim x As Integer
        Dim TempResult As Integer = 0

        ' This is the result if no set bit has rank SelectedIdx, for example when the index is
        ' negative or past the last available output.
        GetRangeOutputUOM = ""

        ' Only bits 0 to 25 are scanned, so mask bits above 25 never count toward the index.
        For x = 0 To 25
            ' A bit counts as available when masking with 2^x gives back 2^x. Every power up to
            ' 2^25 is exact as a Double and fits in an Integer.
            If (OutputMask And Math.Pow(2, x)) = Math.Pow(2, x) Then

                ' TempResult holds how many set bits came before this one. Example: with mask 8197
                ' (bits 0, 2 and 13), index 0 gives bit 0, index 1 gives bit 2 and index 2 gives
                ' bit 13.
                If SelectedIdx = TempResult Then

                    ' Continuing the example, bit 2 returns unit entry 1 and bit 13 returns unit
                    ' entry 2.
                    Select Case x
                        Case 0 'OFF
                            Return ""
                        Case 1
                            Return UnitOfMeasures(1)

                        Case 2
                            Return UnitOfMeasures(1)
                        Case 3
                            Return UnitOfMeasures(1)
                        Case 4
                            Return UnitOfMeasures(1)
                        Case 5
                            Return UnitOfMeasures(1)
                        Case 6
                            Return UnitOfMeasures(1)
                        Case 7
                            Return UnitOfMeasures(1)
                        Case 8
                            Return UnitOfMeasures(1)
                        Case 9
                            Return UnitOfMeasures(1)
                        Case 10
                            Return UnitOfMeasures(1)
                        Case 11
                            Return UnitOfMeasures(1)

                        Case 12
                            Return UnitOfMeasures(1)
                        Case 13
                            Return UnitOfMeasures(2)
                        Case 14
                            Return UnitOfMeasures(2)
                        Case 15
                            Return UnitOfMeasures(2)
                        Case 16
                            Return UnitOfMeasures(2)
                        Case 17
                            Return UnitOfMeasures(2)
                        Case 18
                            Return ""
                        Case 19
                            Return UnitOfMeasures(1)

                        ' Bit 20 has no case here and falls to Case Else, so it yields an empty
                        ' unit even when it is set and selected.
                        Case 21
                            Return UnitOfMeasures(2)


                        ' This also covers bits 22 to 25, which the loop can still select.
                        Case Else
                            Return ""
                    End Select


                End If

                ' The count rises only for set bits, so cleared bits never take up an index.
                TempResult += 1

            End If
        Next x

    End Function

    ''' <summary>
    ''' Gives True for the AC current ranges, the voltage ranges, the EXT ranges and TD_12KV_. It
    ''' gives False for OFF_, the DC ranges, DC_2WIRE and any value not listed.
    ''' </summary>
    Public Function GetRangeOutputIsAC(ByVal RangeOutput As CommonEnums.RANGE_OUTPUTS) As Boolean
        Select Case RangeOutput
            Case CommonEnums.RANGE_OUTPUTS.OFF_
                Return False
            Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_600A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_400A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_300A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_200A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.DC_400A_
                Return False
            Case CommonEnums.RANGE_OUTPUTS.DC_300A_
                Return False
            Case CommonEnums.RANGE_OUTPUTS.DC_200A_
                Return False
            Case CommonEnums.RANGE_OUTPUTS.DC_100A_
                Return False
            Case CommonEnums.RANGE_OUTPUTS.DC_6A_
                Return False

            Case CommonEnums.RANGE_OUTPUTS.AC_6A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_3A_
                Return True

            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                Return True

            Case CommonEnums.RANGE_OUTPUTS.DC_2WIRE
                Return False

            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.TD_12KV_
                Return True

            Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                Return True
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                Return True
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                Return True
            Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                Return True


            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Uses the same rank-among-set-bits walk as the index overload of GetRangeOutputUOM, but with
    ''' its own bit table. With mask 8197, index 2 reaches bit 13 and returns True. If no set bit
    ''' has rank SelectedIdx, the loop ends with no Return and the function gives its default,
    ''' False.
    ''' </summary>
    Public Function GetRangeOutputIsAC(ByVal SelectedIdx As Integer, ByVal ModuleID As structures.MODULE_ID, ByVal MyData As structDatabase) As Boolean

        ' calcolata maschera disponibilità HIGH I AC
        Dim OutputMask As Integer = Combos.ComboOutputsHIGHIACGetMask(ModuleID, MyData)


        Dim x As Integer
        Dim TempResult As Integer = 0

        For x = 0 To 25
            If (OutputMask And Math.Pow(2, x)) = Math.Pow(2, x) Then

                If SelectedIdx = TempResult Then

                    Select Case x
                        Case 0 'OFF
                            Return False
                        Case 1
                            Return True

                        Case 2
                            Return True
                        Case 3
                            Return True
                        Case 4
                            Return True
                        Case 5
                            Return True
                        ' Bits 6 to 10 are the DC group here. In the unit table the same bits all
                        ' map to unit entry 1.
                        Case 6
                            Return False
                        Case 7
                            Return False
                        Case 8
                            Return False
                        Case 9
                            Return False
                        Case 10
                            Return False
                        Case 11
                            Return True
                        Case 12
                            Return True
                        Case 13
                            Return True
                        Case 14
                            Return True
                        Case 15
                            Return True
                        Case 16
                            Return True
                        Case 17
                            Return True
                        Case 18
                            Return False
                        Case 19
                            Return True

                        Case 21 'TD
                            Return True

                        ' Bit 20 and bits 22 to 25 land here, so a selected output at those
                        ' positions counts as DC.
                        Case Else
                            Return False
                    End Select


                End If

                TempResult += 1

            End If
        Next x

    End Function

    ''' <summary>
    ''' KO_ and OK_ use Messages 95 and 94, the same entries GetPolarityValue matches, so those two
    ''' survive a round trip.
    ''' </summary>
    Public Function GetPolarityDesc(ByVal MyPolarity As CommonEnums.POLARITY_) As String
        Select Case MyPolarity
            Case CommonEnums.POLARITY_.KO_
                Return Messages(95)
            Case CommonEnums.POLARITY_.OK_
                Return Messages(94)
            Case CommonEnums.POLARITY_.NOT_VALID_
                Return Messages(521)
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Each case compares its message text in order, and under Option Compare Text the comparison
    ''' ignores case. The first case whose text matches wins, so if two message entries ever hold
    ''' the same text, the earlier case decides.
    ''' </summary>
    Public Function GetPolarityValue(ByVal description As String) As CommonEnums.POLARITY_
        Select Case description
            Case Messages(95)
                Return CommonEnums.POLARITY_.KO_
            Case Messages(94)
                Return CommonEnums.POLARITY_.OK_
            ' GetPolarityDesc writes NOT_VALID_ as Messages(521), not this entry. That text
            ' therefore reaches NOT_VALID_ through Case Else, with the same result.
            Case Messages(413)
                Return CommonEnums.POLARITY_.NOT_VALID_
            ' Empty, unknown or null-equivalent text is read as NOT_VALID_, never as KO_ or OK_.
            Case Else
                Return CommonEnums.POLARITY_.NOT_VALID_
        End Select
    End Function

    ''' <summary>
    ''' The four execution states use consecutive entries 517 to 520. Any other value gives an empty
    ''' string rather than an error.
    ''' </summary>
    Public Function GetExecutionDesc(ByVal MyExecution As structures.EXECUTION_) As String
        Select Case MyExecution
            Case structures.EXECUTION_.NOT_EXECUTED_
                Return Messages(517)
            Case structures.EXECUTION_.EXECUTING_
                Return Messages(518)
            Case structures.EXECUTION_.EXECUTED_
                Return Messages(519)
            Case structures.EXECUTION_.UNDETERMINED_
                Return Messages(520)
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Uses Messages 515 and 516, which is a different pair from the one GetYesNoDesc uses. Callers
    ''' choose between the two wordings by choosing the function.
    ''' </summary>
    Public Function GetBooleanDesc(ByVal MyBoolean As Boolean) As String
        If MyBoolean Then
            Return Messages(515)
        Else
            Return Messages(516)
        End If
    End Function


    ''' <summary>
    ''' The table is named in full as MDMessages.Messages, while the other Messages lookups here are
    ''' unqualified.
    ''' </summary>
    Public Function GetYesNoDesc(ByVal MyBoolean As Boolean) As String
        If MyBoolean Then
            Return MDMessages.Messages(202) '"Si"
        Else
            Return MDMessages.Messages(203) '"No"
        End If
    End Function

    ''' <summary>
    ''' Each of the three standards reads its label from MDMessages.Combos 70 to 72. Values outside
    ''' these give an empty string.
    ''' </summary>
    Public Function GetCTStandardDesc(ByVal MyStandard As CommonEnums.CT_EXT_STANDARD) As String
        Select Case MyStandard
            Case CommonEnums.CT_EXT_STANDARD.ANSI30_
                Return MDMessages.Combos(70)
            Case CommonEnums.CT_EXT_STANDARD.ANSI45_
                Return MDMessages.Combos(71)
            Case CommonEnums.CT_EXT_STANDARD.IEC_BS_
                Return MDMessages.Combos(72)
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The indices run in the opposite order to the enum: V_3V_ reads entry 66 and V_300V_ reads
    ''' entry 65.
    ''' </summary>
    Public Function GetExternalVDesc(ByVal ExternalV As CommonEnums.EXTERNAL_V) As String
        Select Case ExternalV
            Case CommonEnums.EXTERNAL_V.V_3V_
                Return MDMessages.Combos(66)
            Case CommonEnums.EXTERNAL_V.V_300V_
                Return MDMessages.Combos(65)
            Case Else
                Return ""
        End Select
    End Function


    ''' <summary>
    ''' LN_ reads entry 172 and LL_ reads entry 173 although LL_ is listed first. OD_ reads 174.
    ''' </summary>
    Public Function GetNominalVoltageDesc(ByVal MyNominalVoltage As CommonEnums.NOMINAL_VOLTAGE) As String
        Select Case MyNominalVoltage
            Case CommonEnums.NOMINAL_VOLTAGE.LL_
                Return MDMessages.Combos(173)
            Case CommonEnums.NOMINAL_VOLTAGE.LN_
                Return MDMessages.Combos(172)
            Case CommonEnums.NOMINAL_VOLTAGE.OD_
                Return MDMessages.Combos(174)
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Each detection mode reads its label from Messages 512 to 514. Any other value gives an empty
    ''' string.
    ''' </summary>
    Public Function GetPolDetectionDesc(ByVal MyPolarity As CommonEnums.POL_DETECTION) As String
        Select Case MyPolarity
            Case CommonEnums.POL_DETECTION.IN_10A_
                Return Messages(512)
            Case CommonEnums.POL_DETECTION.IN_300V_
                Return Messages(513)
            Case CommonEnums.POL_DETECTION.DETECTOR_
                Return Messages(514)
            Case Else
                Return ""
        End Select
    End Function


#End Region


End Module
