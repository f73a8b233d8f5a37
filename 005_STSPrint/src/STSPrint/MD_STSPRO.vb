' Holds the shared settings, limits and one-slot result buffers for the print program, and maps
' between measurement module IDs and the names of the user-control panels that display them.
' GetUCPnlNameFromModuleID and GetModuleIDFromUCPnlName translate in opposite directions, but
' several module IDs share one panel name, so a round trip can return a different ID than the one
' that went in. GetResultType classifies a loaded database record by checking which of its
' sections is present, in a fixed priority order. The public arrays are module-level state,
' visible to any code in the program.
Option Explicit On
Option Strict On

Namespace STSPrint
Partial Public Module MD_STSPRO

    ''' <summary>
    ''' Starts with a backslash, so it is meant to be appended to a base path that has no trailing
    ''' separator.
    ''' </summary>
    Public Const RESULTS_FOLDER As String = "\Results"
    ''' <summary>
    ''' Absolute location of the report templates; RPT_FILENAME is the file looked for inside it.
    ''' </summary>
    Public Const RPT_FOLDER As String = "C:\xtest\TDMS\Reports"
    Public Const RPT_FILENAME As String = "Report_PADS.rpt"

    ''' <summary>
    ''' Upper limits for tap and bushing counts; code that sizes or indexes per-tap or per-bushing
    ''' data should stay within these.
    ''' </summary>
    Public Const MAX_NUM_TAPS As Integer = 50
    Public Const MAX_NUM_BUSHINGS As Integer = 12

    ''' <summary>
    ''' Upper bound on samples held for one page.
    ''' </summary>
    Public Const MAX_PAGE_SAMPLES_BUFFER As Integer = 4000

    ''' <summary>
    ''' Firmware levels are compared as plain integers, so a newer level is simply a larger number.
    ''' </summary>
    Public Const FW_VER_105 As Integer = 105
    Public Const FW_VER_106 As Integer = 106
    Public Const FW_VER_107 As Integer = 107
    Public Const FW_VER_108 As Integer = 108
    Public Const FW_VER_109 As Integer = 109
    Public Const FW_VER_110 As Integer = 110
    ''' <summary>
    ''' The newest firmware level listed here, one above FW_VER_110.
    ''' </summary>
    Public Const FW_VER As Integer = 111

    ''' <summary>
    ''' Inclusive bounds of the accepted temperature range, -40 to 100.
    ''' </summary>
    Public Const TEMPERATURE_MIN As Integer = -40
    Public Const TEMPERATURE_MAX As Integer = 100

    '************************************* DEFINIZIONE DEI TIPI NEL PROGETTO
    'MANUAL MEASURE
    Public ManMeasure(0) As structures.struct_MANMEASURE

    'CURRENT TRANSFORMER
    Public CTRatioI(0) As structures.struct_CT_RATIOI
    ''' <summary>
    ''' Each array below is declared with upper bound 0, so it starts with exactly one element at
    ''' index 0; anything needing more entries must resize it.
    ''' </summary>
    Public CTbss(0) As structures.struct_CT_BURDEN
    Public CTExc(0) As structures.struct_CT_EXCITATION
    Public CTWind(0) As structures.struct_CT_WINDING
    Public CTWith(0) As structures.struct_CT_WITHSTAND
    Public CTRatioV(0) As structures.struct_CT_RATIOV
    Public CTRogowski(0) As structures.struct_CT_ROGOWSKI
    Public CTLowPower(0) As structures.struct_CT_LOWPOWER
    Public CTPolarity(0) As structures.struct_POLARITY
    Public CTRatioIEC9(0) As structures.struct_CT_IEC9
    Public VTRatioIEC9(0) As structures.struct_VT_IEC9
    Public CTALF(0) As structures.struct_CT_ALF
    Public TanDeltaAuto(0) As structures.struct_TANDELTAAUTO

    'VOLTAGE TRANSFORMER
    Public VTRatio(0) As structures.struct_VT_RATIO
    ''' <summary>
    ''' Shares its structure type with VTRatio; the two are kept apart only by which array holds the
    ''' data.
    ''' </summary>
    Public VTRatioElectronics(0) As structures.struct_VT_RATIO
    Public VTBurden(0) As structures.struct_VT_BURDEN

    'POWER TRANSFORMER
    Public PTRatio(0) As structures.struct_PT_RATIO
    Public PTVectorGroup(0) As structures.struct_PT_VECTORGROUP
    Public PTMagneticUnbalance(0) As structures.struct_PT_MAGNETICUNBALANCE
    Public PTWindingAuto(0) As structures.struct_PT_WINDINGAUTO
    Public PTShortZ(0) As structures.struct_PT_SHORTZ
    Public PTNoLoadI(0) As structures.struct_PT_NOLOADI
    Public PTDemagnetizer(0) As structures.struct_PT_DEMAGNETIZER

    'CIRCUIT BREAKER
    Public RESresistance(0) As structures.struct_RESISTANCE
    'GROUND GRID
    Public GGSoil(0) As structures.struct_GGSOIL_RESISTIVITY
    Public GGEarth(0) As structures.struct_GGEARTH_RESISTANCE
    Public GGStepAndTouch(0) As structures.struct_STEPANDTOUCH
    Public GGLineImpedance(0) As structures.struct_LINEIMPEDANCE
    ''' <summary>
    ''' Returns the panel name for a module ID, or an empty string when the ID has no case below.
    ''' </summary>
    Public Function GetUCPnlNameFromModuleID(ByVal ModuleID As structures.MODULE_ID) As String

        Select Case ModuleID

            ' All manual-measure IDs, generic and per group, map to this same panel.
            Case structures.MODULE_ID.MANUAL_MEASURE : Return "ucManMeasures"

            Case structures.MODULE_ID.RESISTANCE : Return "ucResistance"
            Case structures.MODULE_ID.TANGENT_DELTAAUTO : Return "ucTANDeltaAuto"

                'GROUP CT

            Case structures.MODULE_ID.CT_HEADER : Return "ucCTHeader"
            Case structures.MODULE_ID.CT_MANUAL_MEASURE : Return "ucManMeasures"

            Case structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE : Return "ucCTRatioI"
            Case structures.MODULE_ID.CT_RATIO_POLARITY_IEC9 : Return "ucCTRatioIEC9"
            Case structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE : Return "ucCTBurdenSS"
            Case structures.MODULE_ID.CT_EXCITATION_CURVE : Return "ucCTExcitation"
            Case structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE : Return "ucCTWinding"
            Case structures.MODULE_ID.CT_VOLTAGE_WITHSTAND : Return "ucCTWithstand"
            Case structures.MODULE_ID.CT_POLARITY_BY_IMPULSES : Return "ucCTPolarity"
            Case structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE : Return "ucCTRatioV"
            Case structures.MODULE_ID.CT_ROGOWSKY_RATIO : Return "ucCTRogowski"
            Case structures.MODULE_ID.CT_LOW_POWER_RATIO : Return "ucCTLowPower"
            Case structures.MODULE_ID.CT_TANGENT_DELTAAUTO : Return "ucTANDeltaAuto"

            Case structures.MODULE_ID.CT_ALF : Return "ucCTALF"

                'GROUP VT
            Case structures.MODULE_ID.VT_HEADER : Return "ucVTHeader"
            Case structures.MODULE_ID.VT_MANUAL_MEASURE : Return "ucManMeasures"

            Case structures.MODULE_ID.VT_RATIO : Return "ucVTRatio"
            Case structures.MODULE_ID.VT_BURDEN : Return "ucVTBurden"
            ' VT_RATIO_ELECTRONICS reuses the VT_RATIO panel, so the reverse lookup of "ucVTRatio"
            ' yields VT_RATIO.
            Case structures.MODULE_ID.VT_RATIO_ELECTRONICS : Return "ucVTRatio"
            Case structures.MODULE_ID.VT_RATIO_POLARITY_IEC9 : Return "ucVTRatioIEC9"
            Case structures.MODULE_ID.VT_VOLTAGE_WITHSTAND : Return "ucVTWithstand"
            ' VT polarity is displayed by the CT polarity panel.
            Case structures.MODULE_ID.VT_POLARITY_BY_IMPULSES : Return "ucCTPolarity"
            Case structures.MODULE_ID.VT_TANGENT_DELTAAUTO : Return "ucTANDeltaAuto"

                'GROUP PT
            Case structures.MODULE_ID.PT_HEADER : Return "ucPTHeader"
            Case structures.MODULE_ID.PT_MANUAL_MEASURE : Return "ucManMeasures"

            Case structures.MODULE_ID.PT_RATIO : Return "ucPTRatioTap"
            Case structures.MODULE_ID.PT_WINDING_RESISTANCE : Return "ucPTWinding"
            Case structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO : Return "ucPTWindingAuto"
            ' Power-transformer withstand is displayed by the VT withstand panel.
            Case structures.MODULE_ID.PT_VOLTAGE_WITHSTAND : Return "ucVTWithstand"
            Case structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE : Return "ucPTShortZ"
            Case structures.MODULE_ID.PT_NO_LOAD_CURRENT : Return "ucPTNoLoadI"
            Case structures.MODULE_ID.PT_TANGENT_DELTAAUTO : Return "ucTANDeltaAuto"
            Case structures.MODULE_ID.PT_DEMAGNETIZER : Return "ucPTDemagnetizer"
            Case structures.MODULE_ID.PT_VECTORGROUP : Return "ucPTVectorGroup"
            ' Spelled with a capital U; the reverse lookup lists both spellings so this name is
            ' still recognised.
            Case structures.MODULE_ID.PT_MAGNETICUNBALANCE : Return "UcPTMagneticUnbalance"


                'GROUP GG
            Case structures.MODULE_ID.GG_HEADER : Return "ucGGHeader"
            Case structures.MODULE_ID.GG_MANUAL_MEASURE : Return "ucManMeasures"

            ' Ground-grid resistance shares the generic resistance panel; reversing "ucResistance"
            ' yields RESISTANCE, not GG_RESISTANCE.
            Case structures.MODULE_ID.GG_RESISTANCE : Return "ucResistance"
            Case structures.MODULE_ID.GG_SOILRESISTIVITY : Return "ucGGSoilResistivity"
            Case structures.MODULE_ID.GG_EARTHRESISTANCE : Return "ucGGEarthResistance"
            Case structures.MODULE_ID.STEP_AND_TOUCH : Return "ucStepAndTouch"
            Case structures.MODULE_ID.LINE_IMPEDANCE : Return "ucGGLineImpedance"


              'CIRCUIT BREAKER
            Case structures.MODULE_ID.CB_HEADER : Return "ucCBHeader"
            Case structures.MODULE_ID.CB_MANUAL_MEASURE : Return "ucManMeasures"
            Case structures.MODULE_ID.CB_RESISTANCE : Return "ucResistance"
            Case structures.MODULE_ID.CB_TANGENT_DELTAAUTO : Return "ucTANDeltaAuto"
            ' Callers must treat an empty result as having no panel for that ID.
            Case Else : Return ""


        End Select

    End Function

    ''' <summary>
    ''' Returns the module ID for a panel name; unmatched names fall back to MANUAL_MEASURE rather
    ''' than signalling an error.
    ''' </summary>
    Public Function GetModuleIDFromUCPnlName(ByVal UCName As String) As structures.MODULE_ID

        Try

            Select Case UCName

                ' Select Case stops at the first matching Case, so a name listed more than once
                ' resolves to its first entry. For example, "ucManMeasures" always gives
                ' MANUAL_MEASURE and "ucTANDeltaAuto" always gives TANGENT_DELTAAUTO. The order of
                ' these cases therefore decides the result.
                Case "ucManMeasures" : Return structures.MODULE_ID.MANUAL_MEASURE
                Case "ucResistance" : Return structures.MODULE_ID.RESISTANCE
                Case "ucTANDeltaAuto" : Return structures.MODULE_ID.TANGENT_DELTAAUTO

                    'GROUP CT
                Case "ucCTHeader" : Return structures.MODULE_ID.CT_HEADER
                Case "ucManMeasures" : Return structures.MODULE_ID.CT_MANUAL_MEASURE

                Case "ucCTRatioI" : Return structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                Case "ucCTRatioIEC9" : Return structures.MODULE_ID.CT_RATIO_POLARITY_IEC9
                ' A VT panel name listed within the CT block; only the matched text matters, not
                ' its position within a group.
                Case "ucVTRatioIEC9" : Return structures.MODULE_ID.VT_RATIO_POLARITY_IEC9
                Case "ucCTBurdenSS" : Return structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                Case "ucCTExcitation" : Return structures.MODULE_ID.CT_EXCITATION_CURVE
                Case "ucCTWinding" : Return structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                Case "ucCTWithstand" : Return structures.MODULE_ID.CT_VOLTAGE_WITHSTAND
                Case "ucCTPolarity" : Return structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
                Case "ucCTRatioV" : Return structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                Case "ucCTALF" : Return structures.MODULE_ID.CT_ALF


                Case "ucCTRogowski" : Return structures.MODULE_ID.CT_ROGOWSKY_RATIO
                Case "ucCTLowPower" : Return structures.MODULE_ID.CT_LOW_POWER_RATIO
                Case "ucTANDeltaAuto" : Return structures.MODULE_ID.CT_TANGENT_DELTAAUTO

                    'GROUP VT
                Case "ucVTHeader" : Return structures.MODULE_ID.VT_HEADER
                Case "ucManMeasures" : Return structures.MODULE_ID.VT_MANUAL_MEASURE

                Case "ucVTRatio" : Return structures.MODULE_ID.VT_RATIO
                Case "ucVTBurden" : Return structures.MODULE_ID.VT_BURDEN
                Case "ucVTRatio" : Return structures.MODULE_ID.VT_RATIO_ELECTRONICS
                Case "ucVTWithstand" : Return structures.MODULE_ID.VT_VOLTAGE_WITHSTAND
                Case "ucCTPolarity" : Return structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
                Case "ucTANDeltaAuto" : Return structures.MODULE_ID.VT_TANGENT_DELTAAUTO


                    'GROUP PT
                Case "ucPTHeader" : Return structures.MODULE_ID.PT_HEADER
                Case "ucManMeasures" : Return structures.MODULE_ID.PT_MANUAL_MEASURE

                Case "ucPTRatioTap" : Return structures.MODULE_ID.PT_RATIO
                Case "ucPTWinding" : Return structures.MODULE_ID.PT_WINDING_RESISTANCE
                Case "ucPTWindingAuto" : Return structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                Case "ucCTWithstand" : Return structures.MODULE_ID.PT_VOLTAGE_WITHSTAND
                Case "ucPTShortZ" : Return structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                Case "ucPTNoLoadI" : Return structures.MODULE_ID.PT_NO_LOAD_CURRENT

                Case "ucPTVectorGroup" : Return structures.MODULE_ID.PT_VECTORGROUP
                ' Both capitalisations are listed so either spelling of the panel name is
                ' accepted.
                Case "ucPTMagneticUnbalance", "UcPTMagneticUnbalance" : Return structures.MODULE_ID.PT_MAGNETICUNBALANCE
                Case "ucPTDemagnetizer" : Return structures.MODULE_ID.PT_DEMAGNETIZER


                    'GROUND GRID
                Case "ucGGHeader" : Return structures.MODULE_ID.GG_HEADER
                ' Both capitalisations are listed here too.
                Case "UcGGSoilResistivity", "ucGGSoilResistivity" : Return structures.MODULE_ID.GG_SOILRESISTIVITY
                Case "ucGGEarthResistance" : Return structures.MODULE_ID.GG_EARTHRESISTANCE
                Case "ucStepAndTouch" : Return structures.MODULE_ID.STEP_AND_TOUCH
                Case "ucGGLineImpedance" : Return structures.MODULE_ID.LINE_IMPEDANCE

                Case "ucTANDeltaAuto" : Return structures.MODULE_ID.CB_TANGENT_DELTAAUTO
                Case "ucTANDeltaAuto" : Return structures.MODULE_ID.PT_TANGENT_DELTAAUTO

                    'CIRCUIT BREAKER
                Case "ucCBHeader" : Return structures.MODULE_ID.CB_HEADER
                Case "ucManMeasures" : Return structures.MODULE_ID.CB_MANUAL_MEASURE
                Case "ucResistance" : Return structures.MODULE_ID.CB_RESISTANCE
                Case "ucTANDeltaAuto" : Return structures.MODULE_ID.CB_TANGENT_DELTAAUTO


                ' Any name with no case, including an empty string, comes back as MANUAL_MEASURE,
                ' so callers cannot tell an unknown name from a real manual-measure panel.
                Case Else : Return structures.MODULE_ID.MANUAL_MEASURE

            End Select

        Catch ex As Exception
            ' Any exception gives the same fallback as an unmatched name.
            Return structures.MODULE_ID.MANUAL_MEASURE
        End Try

    End Function

    ''' <summary>
    ''' Tests each section of the record for Nothing in a fixed order and returns the type of the
    ''' first section present, or NOT_VALID if none is present.
    ''' </summary>
    Public Function GetResultType(ByVal MyData As MDDatabase.structDatabase) As RESULT_TYPE

        ' Either the test plan or the header alone is enough to classify the group. Because the CT
        ' group is checked first, a record with both CT_Header and Man_Measure set returns
        ' CURRENT_TRANSFORMER.
        If MyData.CT_TestPlan IsNot Nothing OrElse MyData.CT_Header IsNot Nothing Then
            Return RESULT_TYPE.CURRENT_TRANSFORMER
        End If

        If MyData.VT_TestPlan IsNot Nothing OrElse MyData.VT_Header IsNot Nothing Then
            Return RESULT_TYPE.VOLTAGE_TRANSFORMER
        End If

        If MyData.PT_TestPlan IsNot Nothing OrElse MyData.PT_Header IsNot Nothing Then
            Return RESULT_TYPE.POWER_TRANSFORMER
        End If

        If MyData.CB_TestPlan IsNot Nothing OrElse MyData.CB_Header IsNot Nothing Then
            Return RESULT_TYPE.CIRCUIT_BREAKER
        End If

        If MyData.GG_TestPlan IsNot Nothing OrElse MyData.GG_Header IsNot Nothing Then
            Return RESULT_TYPE.GROUND_GRID
        End If

        ' Standalone sections are only considered after every group check has failed.
        If MyData.Man_Measure IsNot Nothing Then
            Return RESULT_TYPE.MANUAL_MEASURES
        End If

        ' A record whose only present section is Resistance is classified as GROUND_GRID.
        If MyData.Resistance IsNot Nothing Then
            Return RESULT_TYPE.GROUND_GRID
        End If

        If MyData.TAN_DELTAAUTO IsNot Nothing Then
            Return RESULT_TYPE.TANDELTA
        End If

        If MyData.REACTOR_TAN_DELTAAUTO IsNot Nothing Then
            Return RESULT_TYPE.REACTOR
        End If

        ' Reached only when every section tested above is Nothing.
        Return RESULT_TYPE.NOT_VALID

    End Function

End Module
End Namespace
