' Gives names to icon sizes, conductor materials and result categories, and turns enum values from
' the STSPrint combos and structures types into display text. Each function maps its input with
' Select Case to an index into MDMessages.Combos and returns the string stored there, so the
' wording comes from that shared table and not from this module. Some descriptions need two
' inputs: transformer type or primary group decides which text a winding side or secondary group
' gets. Most functions return an empty string for an unmatched value, so callers can show a blank
' cell instead of handling an error.
Option Compare Text

Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Xml.Serialization
Imports STSPrint.Combos
Imports STSPrint.structures
Imports System.Windows.Forms

Imports CommonEnums = STSPrint.Combos
Imports structures = STSPrint.structures
Imports STSRichTextBox
Imports STSPrint

Partial Public Module MD_STSPRO

#Region "Enumerations"

#End Region

#Region "Generic Enumerations"
    ''' <summary>
    ''' Stored as Short, so the underlying values fit in 16 bits; an uninitialized variable of this
    ''' type reads as _16x16 because its default is 0.
    ''' </summary>
    Public Enum ICONS_TYPE As Short
        _16x16 = 0
        _24x24 = 1
        _32x32 = 2
    End Enum

    ''' <summary>
    ''' A variable that is never assigned defaults to 0 and so reads as ALU_.
    ''' </summary>
    Public Enum MATERIAL As Integer
        ALU_ = 0
        CU = 1
    End Enum

    ''' <summary>
    ''' NOT_VALID is 0, so a RESULT_TYPE field or variable that was never set counts as not valid.
    ''' </summary>
    Public Enum RESULT_TYPE As Integer
        NOT_VALID = 0
        CURRENT_TRANSFORMER = 1
        VOLTAGE_TRANSFORMER = 2
        POWER_TRANSFORMER = 3
        CIRCUIT_BREAKER = 4
        GROUND_GRID = 5
        MICRO_OHMMETER = 6
        MANUAL_MEASURES = 7
        TANDELTA = 8
        REACTOR = 9
    End Enum


#End Region

#Region "Functions"

    ''' <summary>
    ''' Unlike the other functions here, this never returns an empty string: the Case Else falls
    ''' back to index 119, the same text as CUSTOM_.
    ''' </summary>
    Public Function GetTDCapacitanceDesc(mode As structures.TDCAPACITANCE) As String
        ' Every branch of the Select assigns ret, so it is always set before the Return.
        Dim ret As String
        Select Case mode
            Case structures.TDCAPACITANCE.CUSTOM_
                ret = MDMessages.Combos(119)
            ' The C1 and C2 modes share indices 122 and 123 with PT_BUSHING_C1_ and PT_BUSHING_C2_
            ' further down, so both kinds of mode show the same label.
            Case structures.TDCAPACITANCE.CT_C1_
                ret = MDMessages.Combos(122)
            Case structures.TDCAPACITANCE.CT_C2_
                ret = MDMessages.Combos(123)
            Case structures.TDCAPACITANCE.VT_C_
                ret = MDMessages.Combos(131)
            Case structures.TDCAPACITANCE.CB_A_
                ret = MDMessages.Combos(206)
            Case structures.TDCAPACITANCE.CB_B_
                ret = MDMessages.Combos(207)
            Case structures.TDCAPACITANCE.PT_WINDING_CH_
                ret = MDMessages.Combos(125)
            Case structures.TDCAPACITANCE.PT_WINDING_CHL_
                ret = MDMessages.Combos(126)
            ' Combined winding modes join the single-winding texts with "+", in the order the enum
            ' name lists them. For example, PT_WINDING_CH_CHL_CHT_ gives Combos(125) + "+" +
            ' Combos(126) + "+" + Combos(127).
            Case structures.TDCAPACITANCE.PT_WINDING_CH_CHL_
                ret = MDMessages.Combos(125) & "+" & MDMessages.Combos(126)
            Case structures.TDCAPACITANCE.PT_WINDING_CHT_
                ret = MDMessages.Combos(127)
            Case structures.TDCAPACITANCE.PT_WINDING_CH_CHT_
                ret = MDMessages.Combos(125) & "+" & MDMessages.Combos(127)
            Case structures.TDCAPACITANCE.PT_WINDING_CHL_CHT_
                ret = MDMessages.Combos(126) & "+" + MDMessages.Combos(127)
            Case structures.TDCAPACITANCE.PT_WINDING_CH_CHL_CHT_
                ret = MDMessages.Combos(125) & "+" & MDMessages.Combos(126) + "+" + MDMessages.Combos(127)
            Case structures.TDCAPACITANCE.PT_WINDING_CL_
                ret = MDMessages.Combos(128)
            Case structures.TDCAPACITANCE.PT_WINDING_CL_CHL_
                ret = MDMessages.Combos(128) & "+" & MDMessages.Combos(126)
            Case structures.TDCAPACITANCE.PT_WINDING_CLT_
                ret = MDMessages.Combos(129)
            Case structures.TDCAPACITANCE.PT_WINDING_CL_CLT_
                ret = MDMessages.Combos(128) + "+" + MDMessages.Combos(129)
            Case structures.TDCAPACITANCE.PT_WINDING_CHL_CLT_
                ret = MDMessages.Combos(126) + "+" + MDMessages.Combos(129)
            Case structures.TDCAPACITANCE.PT_WINDING_CL_CHL_CLT_
                ret = MDMessages.Combos(128) + "+" + MDMessages.Combos(126) + "+" + MDMessages.Combos(129)
            Case structures.TDCAPACITANCE.PT_WINDING_CT_
                ret = MDMessages.Combos(130)
            Case structures.TDCAPACITANCE.PT_WINDING_CT_CHT_
                ret = MDMessages.Combos(130) + "+" + MDMessages.Combos(127)
            Case structures.TDCAPACITANCE.PT_WINDING_CT_CLT_
                ret = MDMessages.Combos(130) + "+" + MDMessages.Combos(129)
            Case structures.TDCAPACITANCE.PT_WINDING_CHT_CLT_
                ret = MDMessages.Combos(127) + "+" + MDMessages.Combos(129)
            Case structures.TDCAPACITANCE.PT_WINDING_CT_CHT_CLT_
                ret = MDMessages.Combos(130) + "+" + MDMessages.Combos(127) + "+" & MDMessages.Combos(129)
            Case structures.TDCAPACITANCE.PT_BUSHING_C1_
                ret = MDMessages.Combos(122)
            Case structures.TDCAPACITANCE.PT_BUSHING_C2_
                ret = MDMessages.Combos(123)
            Case structures.TDCAPACITANCE.PT_BUSHING_HOTCOLLAR_
                ret = MDMessages.Combos(228)
            ' PT_OIL_ and REACT_C_ both map to index 124, so they get the same text.
            Case structures.TDCAPACITANCE.PT_OIL_
                ret = MDMessages.Combos(124)
            Case structures.TDCAPACITANCE.REACT_C_
                ret = MDMessages.Combos(124)
            Case structures.TDCAPACITANCE.LARGECAP_
                ret = MDMessages.Combos(255)
            Case Else
                ret = MDMessages.Combos(119)
        End Select
        Return ret
    End Function

    ''' <summary>
    ''' Every value other than Y_ and YN_ falls to index 166, and that includes D_. The secondary
    ''' and tertiary functions use the same index 166 for their d_ groups.
    ''' </summary>
    Public Function GetGroupPrimaryDesc(MyGP As CommonEnums.GROUP_PRIMARY_) As String
        Select Case MyGP
            Case CommonEnums.GROUP_PRIMARY_.Y_
                Return MDMessages.Combos(167)
            Case CommonEnums.GROUP_PRIMARY_.YN_
                Return MDMessages.Combos(168)
            Case Else
                Return MDMessages.Combos(166)
        End Select
    End Function

    ''' <summary>
    ''' PTTypes matters only when the primary is YN_ and the secondary is yn_. If the primary is
    ''' anything other than D_, Y_ or YN_, the result is an empty string.
    ''' </summary>
    Public Function GetGroupSecondaryDesc(PTTypes As structures.PT_TYPES, MyGP As CommonEnums.GROUP_PRIMARY_, MyGS As CommonEnums.GROUP_SECONDARY_) As String
        Select Case MyGP
            Case CommonEnums.GROUP_PRIMARY_.D_, CommonEnums.GROUP_PRIMARY_.Y_
                Select Case MyGS
                    Case CommonEnums.GROUP_SECONDARY_.d_
                        Return MDMessages.Combos(166)
                    Case CommonEnums.GROUP_SECONDARY_.y_
                        Return MDMessages.Combos(167)
                    Case CommonEnums.GROUP_SECONDARY_.yn_
                        Return MDMessages.Combos(168)
                    Case CommonEnums.GROUP_SECONDARY_.z_
                        Return MDMessages.Combos(169)
                    Case CommonEnums.GROUP_SECONDARY_.zn_
                        Return MDMessages.Combos(170)
                    Case Else
                        Return ""
                End Select
            ' Under a YN_ primary, only d_, y_ and yn_ secondaries have text. A z_ or zn_
            ' secondary gives an empty string here, even though it has text under D_ or Y_.
            Case CommonEnums.GROUP_PRIMARY_.YN_
                Select Case MyGS
                    Case CommonEnums.GROUP_SECONDARY_.d_
                        Return MDMessages.Combos(166)
                    Case CommonEnums.GROUP_SECONDARY_.y_
                        Return MDMessages.Combos(167)
                    Case CommonEnums.GROUP_SECONDARY_.yn_
                        ' Both autotransformer types swap index 168 for 171. Every other
                        ' transformer type keeps the plain yn_ text.
                        If PTTypes = structures.PT_TYPES.AUTOTRASFO2WIND_ Or PTTypes = structures.PT_TYPES.AUTOTRASFO3WIND_ Then
                            Return MDMessages.Combos(171)
                        Else
                            Return MDMessages.Combos(168)
                        End If
                    Case Else
                        Return ""
                End Select
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Same layout as GetGroupSecondaryDesc, but there is no transformer-type input. So a YN_
    ''' primary with a yn_ tertiary always gives index 168.
    ''' </summary>
    Public Function GetGroupTertiaryDesc(MyGP As CommonEnums.GROUP_PRIMARY_, MyGT As CommonEnums.GROUP_TERTIARY_) As String
        Select Case MyGP
            Case CommonEnums.GROUP_PRIMARY_.D_, CommonEnums.GROUP_PRIMARY_.Y_
                Select Case MyGT
                    Case CommonEnums.GROUP_TERTIARY_.d_
                        Return MDMessages.Combos(166)
                    Case CommonEnums.GROUP_TERTIARY_.y_
                        Return MDMessages.Combos(167)
                    Case CommonEnums.GROUP_TERTIARY_.yn_
                        Return MDMessages.Combos(168)
                    Case CommonEnums.GROUP_TERTIARY_.z_
                        Return MDMessages.Combos(169)
                    Case CommonEnums.GROUP_TERTIARY_.zn_
                        Return MDMessages.Combos(170)
                    Case Else
                        Return ""
                End Select
            ' As with the secondary, z_ and zn_ tertiaries have no text under a YN_ primary and
            ' return an empty string.
            Case CommonEnums.GROUP_PRIMARY_.YN_
                Select Case MyGT
                    Case CommonEnums.GROUP_TERTIARY_.d_
                        Return MDMessages.Combos(166)
                    Case CommonEnums.GROUP_TERTIARY_.y_
                        Return MDMessages.Combos(167)
                    Case CommonEnums.GROUP_TERTIARY_.yn_
                        Return MDMessages.Combos(168)
                    Case Else
                        Return ""
                End Select
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The six measurement types map to the consecutive indices 200 to 205, in the order they are
    ''' listed. Any other value returns an empty string.
    ''' </summary>
    Public Function GetPTShortZMeasTypeDesc(MyMeasType As CommonEnums.PTSHORTZ_MEASTYPE) As String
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
    ''' Only ONE_ and THREE_ have text; any other phase value gives an empty string.
    ''' </summary>
    Public Function GetPTPhasesDesc(MyPhase As structures.PT_PHASES) As String
        Select Case MyPhase
            Case structures.PT_PHASES.ONE_
                Return MDMessages.Combos(74)
            Case structures.PT_PHASES.THREE_
                Return MDMessages.Combos(75)
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' HV_ gets index 102 whatever the transformer type is. For other sides, the text depends on
    ''' PTType. LV_ reads as index 103 on autotransformers but as index 135 on the reactor types.
    ''' </summary>
    Public Function GetPTWindingSideDesc(MyWindingSide As structures.PT_WINDING_SIDE, PTType As STSPrint.structures.PT_TYPES) As String
        ' Starting from "" is what gives an empty result when the type is not listed, or when the
        ' side is not handled for that type.
        Dim ret As String = ""
        If MyWindingSide = structures.PT_WINDING_SIDE.HV_ Then
            ret = MDMessages.Combos(102)
        Else
            Select Case PTType
                ' A two-winding autotransformer has no T_ text, so T_ with this type returns an
                ' empty string.
                Case STSPrint.structures.PT_TYPES.AUTOTRASFO2WIND_
                    If MyWindingSide = structures.PT_WINDING_SIDE.LV_ Then
                        ret = MDMessages.Combos(103)
                    End If
                Case STSPrint.structures.PT_TYPES.AUTOTRASFO3WIND_
                    If MyWindingSide = structures.PT_WINDING_SIDE.LV_ Then
                        ret = MDMessages.Combos(103)
                    ElseIf MyWindingSide = structures.PT_WINDING_SIDE.T_ Then
                        ret = MDMessages.Combos(104)
                    End If
                ' This single-winding reactor handles only LV_ (index 135). For example, T_ with
                ' REACT_SHUNT_1_WINDING_ leaves ret as "".
                Case STSPrint.structures.PT_TYPES.REACT_SHUNT_1_WINDING_
                    If MyWindingSide = structures.PT_WINDING_SIDE.LV_ Then
                        ret = MDMessages.Combos(135)
                    End If
                ' These two reactor types share their branch. LV_ gives 135, and T_ reuses index
                ' 104, the same text as the three-winding autotransformer's T_ side.
                Case STSPrint.structures.PT_TYPES.REACT_NEUTRALCONDUCTOR_, STSPrint.structures.PT_TYPES.REACT_SHUNTPHASE_
                    If MyWindingSide = structures.PT_WINDING_SIDE.LV_ Then
                        ret = MDMessages.Combos(135)
                    ElseIf MyWindingSide = structures.PT_WINDING_SIDE.T_ Then
                        ret = MDMessages.Combos(104)
                    End If
            End Select
        End If
        Return ret
    End Function

#End Region

End Module
