' Declares shared enumerations and converts enum values for capacitance modes, vector groups,
' short-circuit measurement types, phase counts and winding sides into display text. Every
' function is a standalone lookup: it picks a fixed index into MDMessages.Combos, and some join
' two or three of those texts with "+". The functions share no state and need no call order.
' Inputs with no match yield an empty string, except in GetTDCapacitanceDesc and
' GetGroupPrimaryDesc, which fall back to a real Combos entry.
Imports STSPrint.Combos
Imports STSPrint.MDMessages
Imports STSPrint.structures
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports CustomChart


Namespace STSPrint
Partial Public Module MD_STSPRO

#Region "ENUMERATIONS"

    ''' <summary>
    ''' ALU_ is pinned to 0, so CU takes the implicit value 1; stored or compared integers depend on
    ''' this order.
    ''' </summary>
    Public Enum MATERIAL
        ALU_ = 0
        CU
    End Enum


    ''' <summary>
    ''' Stored as Short with implicit values 0, 1 and 2; inserting a member before the end would
    ''' renumber those after it.
    ''' </summary>
    Public Enum ICONS_TYPE As Short
        _16x16 = 0
        _24x24
        _32x32
    End Enum

    ''' <summary>
    ''' Only NOT_VALID is explicit (0); the rest count up in order, so CURRENT_TRANSFORMER is 1 and
    ''' REACTOR is 9. Reordering members changes every later value.
    ''' </summary>
    Public Enum RESULT_TYPE

        NOT_VALID = 0
        CURRENT_TRANSFORMER
        VOLTAGE_TRANSFORMER
        POWER_TRANSFORMER
        CIRCUIT_BREAKER
        GROUND_GRID
        MICRO_OHMMETER
        MANUAL_MEASURES
        TANDELTA
        REACTOR

    End Enum

#End Region

    ''' <summary>
    ''' Combined winding modes are built by joining the single-winding texts with "+". For example,
    ''' PT_WINDING_CH_CHL_ gives Combos(125) &amp; "+" &amp; Combos(126), and PT_WINDING_CT_CHT_CLT_
    ''' joins 130, 127 and 129 in that order.
    ''' </summary>
    Function GetTDCapacitanceDesc(ByVal mode As TDCAPACITANCE) As String

        Select Case mode

            ' CUSTOM_ and the Case Else fallback both return Combos(119), so an unlisted mode
            ' reads the same as a custom one.
            Case TDCAPACITANCE.CUSTOM_
                Return MDMessages.Combos(119)
            Case TDCAPACITANCE.CT_C1_
                Return MDMessages.Combos(122)
            Case TDCAPACITANCE.CT_C2_
                Return MDMessages.Combos(123)
            Case TDCAPACITANCE.VT_C_
                Return MDMessages.Combos(131)
            Case TDCAPACITANCE.CB_A_
                Return MDMessages.Combos(206)
            Case TDCAPACITANCE.CB_B_
                Return MDMessages.Combos(207)

            Case TDCAPACITANCE.PT_WINDING_CH_
                Return MDMessages.Combos(125)
            Case TDCAPACITANCE.PT_WINDING_CHL_
                Return MDMessages.Combos(126)
            Case TDCAPACITANCE.PT_WINDING_CH_CHL_
                Return MDMessages.Combos(125) & "+" & MDMessages.Combos(126)
            Case TDCAPACITANCE.PT_WINDING_CHT_
                Return MDMessages.Combos(127)
            Case TDCAPACITANCE.PT_WINDING_CH_CHT_
                Return MDMessages.Combos(125) & "+" & MDMessages.Combos(127)
            Case TDCAPACITANCE.PT_WINDING_CHL_CHT_
                Return MDMessages.Combos(126) & "+" + MDMessages.Combos(127)
            Case TDCAPACITANCE.PT_WINDING_CH_CHL_CHT_
                Return MDMessages.Combos(125) & "+" & MDMessages.Combos(126) + "+" + MDMessages.Combos(127)

            Case TDCAPACITANCE.PT_WINDING_CL_
                Return MDMessages.Combos(128)
            Case TDCAPACITANCE.PT_WINDING_CL_CHL_
                Return MDMessages.Combos(128) & "+" & MDMessages.Combos(126)
            Case TDCAPACITANCE.PT_WINDING_CLT_
                Return MDMessages.Combos(129)
            Case TDCAPACITANCE.PT_WINDING_CL_CLT_
                Return MDMessages.Combos(128) + "+" + MDMessages.Combos(129)
            Case TDCAPACITANCE.PT_WINDING_CHL_CLT_
                Return MDMessages.Combos(126) + "+" + MDMessages.Combos(129)
            Case TDCAPACITANCE.PT_WINDING_CL_CHL_CLT_
                Return MDMessages.Combos(128) + "+" + MDMessages.Combos(126) + "+" + MDMessages.Combos(129)

            Case TDCAPACITANCE.PT_WINDING_CT_
                Return MDMessages.Combos(130)
            Case TDCAPACITANCE.PT_WINDING_CT_CHT_
                Return MDMessages.Combos(130) + "+" + MDMessages.Combos(127)
            Case TDCAPACITANCE.PT_WINDING_CT_CLT_
                Return MDMessages.Combos(130) + "+" + MDMessages.Combos(129)
            Case TDCAPACITANCE.PT_WINDING_CHT_CLT_
                Return MDMessages.Combos(127) + "+" + MDMessages.Combos(129)
            Case TDCAPACITANCE.PT_WINDING_CT_CHT_CLT_
                Return MDMessages.Combos(130) + "+" + MDMessages.Combos(127) + "+" & MDMessages.Combos(129)

            ' The bushing C1 and C2 modes reuse the same entries (122, 123) as the
            ' current-transformer C1 and C2 modes above.
            Case TDCAPACITANCE.PT_BUSHING_C1_
                Return MDMessages.Combos(122)
            Case TDCAPACITANCE.PT_BUSHING_C2_
                Return MDMessages.Combos(123)
            Case TDCAPACITANCE.PT_BUSHING_HOTCOLLAR_
                Return MDMessages.Combos(228)
            Case TDCAPACITANCE.PT_OIL_
                Return MDMessages.Combos(124)

            ' REACT_C_ returns Combos(124), the same entry used for PT_OIL_, so both modes print
            ' identical text.
            Case TDCAPACITANCE.REACT_C_
                Return MDMessages.Combos(124)
            Case TDCAPACITANCE.LARGECAP_
                Return MDMessages.Combos(255)

            Case Else
                Return MDMessages.Combos(119)

        End Select

    End Function

    ''' <summary>
    ''' Only Y_ and YN_ are matched explicitly; D_ and any other value fall through to Combos(166).
    ''' </summary>
    Public Function GetGroupPrimaryDesc(ByVal MyGP As GROUP_PRIMARY_) As String

        Select Case MyGP

            Case GROUP_PRIMARY_.Y_
                Return MDMessages.Combos(167)
            Case GROUP_PRIMARY_.YN_
                Return MDMessages.Combos(168)
            Case Else
                Return MDMessages.Combos(166)
        End Select

    End Function

    ''' <summary>
    ''' The secondary text depends on the primary group. D_ and Y_ primaries accept five secondary
    ''' groups, while a YN_ primary accepts only d, y and yn. PTTypes is read only in the YN_/yn_
    ''' branch. Any unmatched primary or secondary value returns an empty string.
    ''' </summary>
    Public Function GetGroupSecondaryDesc(ByVal PTTypes As PT_TYPES, ByVal MyGP As GROUP_PRIMARY_, ByVal MyGS As GROUP_SECONDARY_) As String

        Select Case MyGP

            Case GROUP_PRIMARY_.Y_, GROUP_PRIMARY_.D_

                Select Case MyGS
                    Case GROUP_SECONDARY_.d_
                        Return MDMessages.Combos(166)
                    Case GROUP_SECONDARY_.y_
                        Return MDMessages.Combos(167)
                    Case GROUP_SECONDARY_.yn_
                        Return MDMessages.Combos(168)
                    Case GROUP_SECONDARY_.z_
                        Return MDMessages.Combos(169)
                    Case GROUP_SECONDARY_.zn_
                        Return MDMessages.Combos(170)
                    Case Else
                        Return ""
                End Select

            Case GROUP_PRIMARY_.YN_

                Select Case MyGS
                    Case GROUP_SECONDARY_.d_
                        Return MDMessages.Combos(166)
                    Case GROUP_SECONDARY_.y_
                        Return MDMessages.Combos(167)
                    Case GROUP_SECONDARY_.yn_
                        ' An autotransformer with a YN primary and yn secondary gets Combos(171)
                        ' instead of Combos(168). For example, AUTOTRASFO2WIND_ gives 171, while
                        ' TWOWINDING_ with the same groups gives 168.
                        If PTTypes = PT_TYPES.AUTOTRASFO2WIND_ Or PTTypes = PT_TYPES.AUTOTRASFO3WIND_ Then
                            Return MDMessages.Combos(171)
                        Else
                            Return MDMessages.Combos(168)
                        End If
                    ' The z_ and zn_ secondaries are not listed under a YN primary, so they return
                    ' an empty string here even though they have text under D_ and Y_.
                    Case Else
                        Return ""
                End Select

            Case Else
                Return ""

        End Select

    End Function

    ''' <summary>
    ''' This mirrors GetGroupSecondaryDesc, minus the autotransformer special case. A YN_ primary
    ''' with a yn_ tertiary always returns Combos(168), whatever the transformer type.
    ''' </summary>
    Public Function GetGroupTertiaryDesc(ByVal MyGP As GROUP_PRIMARY_, ByVal MyGT As GROUP_TERTIARY_) As String

        Select Case MyGP

            Case GROUP_PRIMARY_.D_, GROUP_PRIMARY_.Y_

                Select Case MyGT
                    Case GROUP_TERTIARY_.d_
                        Return MDMessages.Combos(166)
                    Case GROUP_TERTIARY_.y_
                        Return MDMessages.Combos(167)
                    Case GROUP_TERTIARY_.yn_
                        Return MDMessages.Combos(168)
                    Case GROUP_TERTIARY_.z_
                        Return MDMessages.Combos(169)
                    Case GROUP_TERTIARY_.zn_
                        Return MDMessages.Combos(170)
                    Case Else
                        Return ""
                End Select

            Case GROUP_PRIMARY_.YN_

                Select Case MyGT
                    Case GROUP_TERTIARY_.d_
                        Return MDMessages.Combos(166)
                    Case GROUP_TERTIARY_.y_
                        Return MDMessages.Combos(167)
                    Case GROUP_TERTIARY_.yn_
                        Return MDMessages.Combos(168)
                    ' The z_ and zn_ tertiaries under a YN primary reach this branch and return an
                    ' empty string.
                    Case Else
                        Return ""
                End Select

            Case Else
                Return ""

        End Select

    End Function

    ''' <summary>
    ''' The six measurement types map to the consecutive entries 200 through 205: per-phase A, B and
    ''' C first, then three-phase A, B and C.
    ''' </summary>
    Public Function GetPTShortZMeasTypeDesc(ByVal MyMeasType As CommonEnums.PTSHORTZ_MEASTYPE) As String

        Select Case MyMeasType

            Case CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
                Return MDMessages.Combos(200)
            Case CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
                Return MDMessages.Combos(201)
            Case CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
                Return MDMessages.Combos(202)
            Case CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
                Return MDMessages.Combos(203)
            Case CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
                Return MDMessages.Combos(204)
            Case CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
                Return MDMessages.Combos(205)
            Case Else
                Return ""

        End Select

    End Function

    ''' <summary>
    ''' Only ONE_ (74) and THREE_ (75) have text; any other phase value returns an empty string.
    ''' </summary>
    Public Function GetPTPhasesDesc(ByVal MyPhase As PT_PHASES) As String

        Select Case MyPhase
            Case PT_PHASES.ONE_
                Return MDMessages.Combos(74)
            Case PT_PHASES.THREE_
                Return MDMessages.Combos(75)
            Case Else
                Return ""

        End Select

    End Function

    ''' <summary>
    ''' HV_ is checked before the type switch, so it always gives Combos(102) for every transformer
    ''' type. Other sides start from an empty RetVal and keep it unless the type branch assigns a
    ''' value.
    ''' </summary>
    Public Function GetPTWindingSideDesc(ByVal MyWindingSide As PT_WINDING_SIDE, ByVal PTType As PT_TYPES) As String

        Dim RetVal As String = ""

        If MyWindingSide = PT_WINDING_SIDE.HV_ Then
            RetVal = MDMessages.Combos(102)
        Else
            Select Case PTType

                Case PT_TYPES.TWOWINDING_
                    ' A two-winding transformer has no tertiary text, so T_ on this type leaves
                    ' RetVal empty.
                    If MyWindingSide = PT_WINDING_SIDE.LV_ Then RetVal = MDMessages.Combos(103)

                Case PT_TYPES.THREEWINDING_
                    If MyWindingSide = PT_WINDING_SIDE.LV_ Then
                        RetVal = MDMessages.Combos(103)

                    ElseIf MyWindingSide = PT_WINDING_SIDE.T_ Then
                        RetVal = MDMessages.Combos(104)
                    End If

                Case PT_TYPES.AUTOTRASFO2WIND_
                    If MyWindingSide = PT_WINDING_SIDE.LV_ Then
                        ' The LV side of an autotransformer uses Combos(135) instead of the
                        ' Combos(103) used for separate-winding types.
                        RetVal = MDMessages.Combos(135)
                    End If

                Case PT_TYPES.AUTOTRASFO3WIND_
                    If MyWindingSide = PT_WINDING_SIDE.LV_ Then
                        RetVal = MDMessages.Combos(135)
                    ElseIf MyWindingSide = PT_WINDING_SIDE.T_ Then
                        ' The tertiary side of a three-winding autotransformer uses the same
                        ' Combos(104) as a plain three-winding transformer.
                        RetVal = MDMessages.Combos(104)
                    End If

            End Select
        End If

        ' An empty string is returned for any winding side or type combination not matched above,
        ' including a PT_TYPES value outside the four handled cases.
        Return RetVal

    End Function


End Module
End Namespace
