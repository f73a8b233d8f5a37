' Holds module-wide constants, one-slot arrays of test record structures, and three lookup
' functions shared across the program. GetUCPnlNameFromModuleID turns a test module ID into the
' name of the panel that shows it, and GetModuleIDFromUCPnlName runs the other way. Many IDs share
' one panel name, so a round trip does not always give back the starting ID. GetResultType
' inspects a loaded database structure and picks one result category from whichever section it
' finds filled first. Option Compare Text makes the string Select Case in the reverse lookup
' ignore letter case.
Option Compare Text

Partial Public Module MD_STSPRO

#Region "Constants"

  ''' <summary>
  ''' The leading backslash means plain string concatenation onto a folder path yields a subfolder
  ''' named Results.
  ''' </summary>
  Public Const RESULTS_FOLDER = "\Results"
  Public Const RPT_FOLDER = "C:\xtest\TDMS\Reports"
  Public Const RPT_FILENAME = "Report_PADS.rpt"

  ''' <summary>
  ''' These are compile-time constants, so their values are inlined into every assembly that reads
  ''' them; changing one needs those assemblies rebuilt as well.
  ''' </summary>
  Public Const MAX_NUM_TAPS As Integer = 50
  Public Const MAX_NUM_BUSHINGS As Integer = 12

  ''' <summary>
  ''' &amp;HFA0 is 4000 in decimal.
  ''' </summary>
  Public Const MAX_PAGE_SAMPLES_BUFFER As Integer = &HFA0

  Public Const FW_VER_105 As Integer = 105
  Public Const FW_VER_106 As Integer = 106
  Public Const FW_VER_107 As Integer = 107
  Public Const FW_VER_108 As Integer = 108
  Public Const FW_VER_109 As Integer = 109
  Public Const FW_VER_110 As Integer = 110
  ''' <summary>
  ''' FW_VER holds 111, one above FW_VER_110, the highest of the numbered constants, so each
  ''' numbered version compares as lower than FW_VER.
  ''' </summary>
  Public Const FW_VER As Integer = 111

  ''' <summary>
  ''' Together with TEMPERATURE_MAX this spans -40 through 100, 141 integer values if both ends
  ''' count.
  ''' </summary>
  Public Const TEMPERATURE_MIN As Integer = -40
  Public Const TEMPERATURE_MAX As Integer = 100

#End Region 'Constants

#Region "Database Structures"

  ''' <summary>
  ''' Each array is declared with upper bound 0, so it starts with exactly one element at index 0.
  ''' As module fields they are a single copy shared by every caller, and holding more records needs
  ''' ReDim, with Preserve to keep existing contents.
  ''' </summary>
  Public ManMeasure(0) As STSPrint.structures.struct_MANMEASURE
  Public CTRatioI(0) As STSPrint.structures.struct_CT_RATIOI
  Public CTbss(0) As STSPrint.structures.struct_CT_BURDEN
  Public CTExc(0) As STSPrint.structures.struct_CT_EXCITATION
  Public CTWind(0) As STSPrint.structures.struct_CT_WINDING
  Public CTWith(0) As STSPrint.structures.struct_CT_WITHSTAND
  Public CTRatioV(0) As STSPrint.structures.struct_CT_RATIOV
  Public CTRogowski(0) As STSPrint.structures.struct_CT_ROGOWSKI
  Public CTLowPower(0) As STSPrint.structures.struct_CT_LOWPOWER
  Public CTPolarity(0) As STSPrint.structures.struct_POLARITY
  Public CTRatioIEC9(0) As STSPrint.structures.struct_CT_IEC9
  Public VTRatioIEC9(0) As STSPrint.structures.struct_VT_IEC9
  Public CTALF(0) As STSPrint.structures.struct_CT_ALF
  Public TanDeltaAuto(0) As STSPrint.structures.struct_TANDELTAAUTO
  Public VTRatio(0) As STSPrint.structures.struct_VT_RATIO
  ''' <summary>
  ''' Uses the same structure type as VTRatio, so both kinds of VT ratio result share one record
  ''' layout but live in separate arrays.
  ''' </summary>
  Public VTRatioElectronics(0) As STSPrint.structures.struct_VT_RATIO
  Public VTBurden(0) As STSPrint.structures.struct_VT_BURDEN
  Public PTRatio(0) As STSPrint.structures.struct_PT_RATIO
  Public PTVectorGroup(0) As STSPrint.structures.struct_PT_VECTORGROUP
  Public PTMagneticUnbalance(0) As STSPrint.structures.struct_PT_MAGNETICUNBALANCE
  Public PTWindingAuto(0) As STSPrint.structures.struct_PT_WINDINGAUTO
  Public PTShortZ(0) As STSPrint.structures.struct_PT_SHORTZ
  Public PTNoLoadI(0) As STSPrint.structures.struct_PT_NOLOADI
  Public RESresistance(0) As STSPrint.structures.struct_RESISTANCE
  Public GGSoil(0) As STSPrint.structures.struct_GGSOIL_RESISTIVITY
  Public GGEarth(0) As STSPrint.structures.struct_GGEARTH_RESISTANCE
  Public GGStepAndTouch(0) As STSPrint.structures.struct_STEPANDTOUCH
  Public GGLineImpedance(0) As STSPrint.structures.struct_LINEIMPEDANCE
  Public PTDemagnetizer(0) As STSPrint.structures.struct_PT_DEMAGNETIZER

#End Region 'Database Structures

#Region "Functions"

  ''' <summary>
  ''' Maps a test module ID to the name of the panel that displays it. Several IDs share one panel:
  ''' all six manual-measure IDs give ucManMeasures, the five tangent-delta IDs give ucTANDeltaAuto,
  ''' and the plain, CB and GG resistance IDs give ucResistance. Any ID not listed falls to Case
  ''' Else and returns an empty string, not Nothing.
  ''' </summary>
  Public Function GetUCPnlNameFromModuleID(ByVal ModuleID As structures.MODULE_ID) As String
    Select Case ModuleID
      Case structures.MODULE_ID.MANUAL_MEASURE
        Return "ucManMeasures"
      Case structures.MODULE_ID.RESISTANCE
        Return "ucResistance"
      Case structures.MODULE_ID.TANGENT_DELTAAUTO
        Return "ucTANDeltaAuto"
      Case structures.MODULE_ID.CT_HEADER
        Return "ucCTHeader"
      Case structures.MODULE_ID.CT_MANUAL_MEASURE
        Return "ucManMeasures"
      Case structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
        Return "ucCTRatioI"
      Case structures.MODULE_ID.CT_RATIO_POLARITY_IEC9
        Return "ucCTRatioIEC9"
      Case structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE
        Return "ucCTBurdenSS"
      Case structures.MODULE_ID.CT_EXCITATION_CURVE
        Return "ucCTExcitation"
      Case structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
        Return "ucCTWinding"
      Case structures.MODULE_ID.CT_VOLTAGE_WITHSTAND
        Return "ucCTWithstand"
      Case structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
        Return "ucCTPolarity"
      Case structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
        Return "ucCTRatioV"
      Case structures.MODULE_ID.CT_ROGOWSKY_RATIO
        Return "ucCTRogowski"
      Case structures.MODULE_ID.CT_LOW_POWER_RATIO
        Return "ucCTLowPower"
      Case structures.MODULE_ID.CT_TANGENT_DELTAAUTO
        Return "ucTANDeltaAuto"
      Case structures.MODULE_ID.CT_ALF
        Return "ucCTALF"
      Case structures.MODULE_ID.VT_HEADER
        Return "ucVTHeader"
      Case structures.MODULE_ID.VT_MANUAL_MEASURE
        Return "ucManMeasures"
      Case structures.MODULE_ID.VT_RATIO
        Return "ucVTRatio"
      Case structures.MODULE_ID.VT_BURDEN
        Return "ucVTBurden"
      Case structures.MODULE_ID.VT_RATIO_ELECTRONICS
        ' VT_RATIO_ELECTRONICS reuses the VT_RATIO panel.
        Return "ucVTRatio"
      Case structures.MODULE_ID.VT_RATIO_POLARITY_IEC9
        Return "ucVTRatioIEC9"
      Case structures.MODULE_ID.VT_VOLTAGE_WITHSTAND
        Return "ucVTWithstand"
      Case structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
        ' VT polarity reuses the CT polarity panel.
        Return "ucCTPolarity"
      Case structures.MODULE_ID.VT_TANGENT_DELTAAUTO
        Return "ucTANDeltaAuto"
      Case structures.MODULE_ID.PT_HEADER
        Return "ucPTHeader"
      Case structures.MODULE_ID.PT_MANUAL_MEASURE
        Return "ucManMeasures"
      Case structures.MODULE_ID.PT_RATIO
        Return "ucPTRatioTap"
      Case structures.MODULE_ID.PT_WINDING_RESISTANCE
        Return "ucPTWinding"
      Case structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO
        Return "ucPTWindingAuto"
      Case structures.MODULE_ID.PT_VOLTAGE_WITHSTAND
        ' PT withstand reuses the VT withstand panel, not the CT one.
        Return "ucVTWithstand"
      Case structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
        Return "ucPTShortZ"
      Case structures.MODULE_ID.PT_NO_LOAD_CURRENT
        Return "ucPTNoLoadI"
      Case structures.MODULE_ID.PT_TANGENT_DELTAAUTO
        Return "ucTANDeltaAuto"
      Case structures.MODULE_ID.PT_DEMAGNETIZER
        Return "ucPTDemagnetizer"
      Case structures.MODULE_ID.PT_VECTORGROUP
        Return "ucPTVectorGroup"
      Case structures.MODULE_ID.PT_MAGNETICUNBALANCE
        ' This name starts with a capital U; the reverse lookup lists both spellings, and Option
        ' Compare Text would match either one.
        Return "UcPTMagneticUnbalance"
      Case structures.MODULE_ID.CB_HEADER
        Return "ucCBHeader"
      Case structures.MODULE_ID.CB_MANUAL_MEASURE
        Return "ucManMeasures"
      Case structures.MODULE_ID.CB_RESISTANCE
        Return "ucResistance"
      Case structures.MODULE_ID.CB_TANGENT_DELTAAUTO
        Return "ucTANDeltaAuto"
      Case structures.MODULE_ID.GG_HEADER
        Return "ucGGHeader"
      Case structures.MODULE_ID.GG_MANUAL_MEASURE
        Return "ucManMeasures"
      Case structures.MODULE_ID.GG_RESISTANCE
        Return "ucResistance"
      Case structures.MODULE_ID.GG_SOILRESISTIVITY
        Return "ucGGSoilResistivity"
      Case structures.MODULE_ID.GG_EARTHRESISTANCE
        Return "ucGGEarthResistance"
      Case structures.MODULE_ID.STEP_AND_TOUCH
        Return "ucStepAndTouch"
      Case structures.MODULE_ID.LINE_IMPEDANCE
        Return "ucGGLineImpedance"
      Case Else
        ' An empty return passed to GetModuleIDFromUCPnlName comes back as MANUAL_MEASURE through
        ' its Case Else.
        Return ""
    End Select
  End Function

  ''' <summary>
  ''' Reverse of GetUCPnlNameFromModuleID. Select Case takes the first Case whose text matches, so a
  ''' name shared by several IDs returns the first ID listed for it: ucManMeasures gives
  ''' MANUAL_MEASURE, ucTANDeltaAuto gives TANGENT_DELTAAUTO, ucCTPolarity gives
  ''' CT_POLARITY_BY_IMPULSES. For example CT_TANGENT_DELTAAUTO goes out as ucTANDeltaAuto and comes
  ''' back as TANGENT_DELTAAUTO, so a caller needing the exact ID must keep it itself.
  ''' </summary>
  Public Function GetModuleIDFromUCPnlName(ByVal UCName As String) As structures.MODULE_ID
    Try
      ' Under Option Compare Text, ucvtratio or UCVTRATIO match the ucVTRatio case just as the
      ' exact spelling does.
      Select Case UCName
        Case "ucManMeasures"
          Return structures.MODULE_ID.MANUAL_MEASURE
        Case "ucResistance"
          Return structures.MODULE_ID.RESISTANCE
        Case "ucTANDeltaAuto"
          Return structures.MODULE_ID.TANGENT_DELTAAUTO
        Case "ucCTHeader"
          Return structures.MODULE_ID.CT_HEADER
        Case "ucManMeasures"
          Return structures.MODULE_ID.CT_MANUAL_MEASURE
        Case "ucCTRatioI"
          Return structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
        Case "ucCTRatioIEC9"
          Return structures.MODULE_ID.CT_RATIO_POLARITY_IEC9
        Case "ucVTRatioIEC9"
          Return structures.MODULE_ID.VT_RATIO_POLARITY_IEC9
        Case "ucCTBurdenSS"
          Return structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE
        Case "ucCTExcitation"
          Return structures.MODULE_ID.CT_EXCITATION_CURVE
        Case "ucCTWinding"
          Return structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
        Case "ucCTWithstand"
          Return structures.MODULE_ID.CT_VOLTAGE_WITHSTAND
        Case "ucCTPolarity"
          Return structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
        Case "ucCTRatioV"
          Return structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
        Case "ucCTALF"
          Return structures.MODULE_ID.CT_ALF
        Case "ucCTRogowski"
          Return structures.MODULE_ID.CT_ROGOWSKY_RATIO
        Case "ucCTLowPower"
          Return structures.MODULE_ID.CT_LOW_POWER_RATIO
        Case "ucTANDeltaAuto"
          Return structures.MODULE_ID.CT_TANGENT_DELTAAUTO
        Case "ucVTHeader"
          Return structures.MODULE_ID.VT_HEADER
        Case "ucManMeasures"
          Return structures.MODULE_ID.VT_MANUAL_MEASURE
        Case "ucVTRatio"
          Return structures.MODULE_ID.VT_RATIO
        Case "ucVTBurden"
          Return structures.MODULE_ID.VT_BURDEN
        Case "ucVTRatio"
          Return structures.MODULE_ID.VT_RATIO_ELECTRONICS
        ' The forward lookup sends PT_VOLTAGE_WITHSTAND to ucVTWithstand, so that ID comes back
        ' here as VT_VOLTAGE_WITHSTAND.
        Case "ucVTWithstand"
          Return structures.MODULE_ID.VT_VOLTAGE_WITHSTAND
        Case "ucCTPolarity"
          Return structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
        Case "ucTANDeltaAuto"
          Return structures.MODULE_ID.VT_TANGENT_DELTAAUTO
        Case "ucPTHeader"
          Return structures.MODULE_ID.PT_HEADER
        Case "ucManMeasures"
          Return structures.MODULE_ID.PT_MANUAL_MEASURE
        Case "ucPTRatioTap"
          Return structures.MODULE_ID.PT_RATIO
        Case "ucPTWinding"
          Return structures.MODULE_ID.PT_WINDING_RESISTANCE
        Case "ucPTWindingAuto"
          Return structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO
        Case "ucCTWithstand"
          Return structures.MODULE_ID.PT_VOLTAGE_WITHSTAND
        Case "ucPTShortZ"
          Return structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
        Case "ucPTNoLoadI"
          Return structures.MODULE_ID.PT_NO_LOAD_CURRENT
        Case "ucPTVectorGroup"
          Return structures.MODULE_ID.PT_VECTORGROUP
        ' Both capitalisations are listed; with text comparison either spelling lands on this
        ' case.
        Case "ucPTMagneticUnbalance", "UcPTMagneticUnbalance"
          Return structures.MODULE_ID.PT_MAGNETICUNBALANCE
        Case "ucPTDemagnetizer"
          Return structures.MODULE_ID.PT_DEMAGNETIZER
        Case "ucGGHeader"
          Return structures.MODULE_ID.GG_HEADER
        Case "ucGGEarthResistance"
          Return structures.MODULE_ID.GG_EARTHRESISTANCE
        Case "UcGGSoilResistivity", "ucGGSoilResistivity"
          Return structures.MODULE_ID.GG_SOILRESISTIVITY
        Case "ucStepAndTouch"
          Return structures.MODULE_ID.STEP_AND_TOUCH
        Case "ucGGLineImpedance"
          Return structures.MODULE_ID.LINE_IMPEDANCE
        Case "ucTANDeltaAuto"
          Return structures.MODULE_ID.CB_TANGENT_DELTAAUTO
        Case "ucTANDeltaAuto"
          Return structures.MODULE_ID.PT_TANGENT_DELTAAUTO
        Case "ucCBHeader"
          Return structures.MODULE_ID.CB_HEADER
        Case "ucManMeasures"
          Return structures.MODULE_ID.CB_MANUAL_MEASURE
        Case "ucResistance"
          Return structures.MODULE_ID.CB_RESISTANCE
        Case "ucTANDeltaAuto"
          Return structures.MODULE_ID.CB_TANGENT_DELTAAUTO
        ' Any unlisted name, including an empty string or Nothing, returns MANUAL_MEASURE, the
        ' same value the Catch block gives, so the result alone does not show whether the name was
        ' recognised.
        Case Else
          Return structures.MODULE_ID.MANUAL_MEASURE
      End Select
    Catch ex As Exception
      Return structures.MODULE_ID.MANUAL_MEASURE
    End Try
  End Function

  ''' <summary>
  ''' Chooses the result category from which sections of the database structure are set, testing
  ''' them in a fixed order and returning on the first one that is not Nothing. A structure holding
  ''' both CT and PT data, for example, is reported as CURRENT_TRANSFORMER. Reordering the ElseIf
  ''' chain changes the category of any structure with more than one section set.
  ''' </summary>
  Public Function GetResultType(ByVal MyData As STSPrint.MDDatabase.structDatabase) As RESULT_TYPE
    ' For each equipment family, either the test plan or the header alone is enough to select it.
    If MyData.CT_TestPlan IsNot Nothing OrElse MyData.CT_Header IsNot Nothing Then
      Return RESULT_TYPE.CURRENT_TRANSFORMER
    ElseIf MyData.VT_TestPlan IsNot Nothing OrElse MyData.VT_Header IsNot Nothing Then
      Return RESULT_TYPE.VOLTAGE_TRANSFORMER
    ElseIf MyData.PT_TestPlan IsNot Nothing OrElse MyData.PT_Header IsNot Nothing Then
      Return RESULT_TYPE.POWER_TRANSFORMER
    ElseIf MyData.CB_TestPlan IsNot Nothing OrElse MyData.CB_Header IsNot Nothing Then
      Return RESULT_TYPE.CIRCUIT_BREAKER
    ElseIf MyData.GG_TestPlan IsNot Nothing OrElse MyData.GG_Header IsNot Nothing Then
      Return RESULT_TYPE.GROUND_GRID
    ElseIf MyData.Man_Measure IsNot Nothing Then
      Return RESULT_TYPE.MANUAL_MEASURES
    ElseIf MyData.Resistance IsNot Nothing Then
      Return RESULT_TYPE.GROUND_GRID
    ElseIf MyData.TAN_DELTAAUTO IsNot Nothing Then
      Return RESULT_TYPE.TANDELTA
    ElseIf MyData.REACTOR_TAN_DELTAAUTO IsNot Nothing Then
      Return RESULT_TYPE.REACTOR
    Else
      Return RESULT_TYPE.NOT_VALID
    End If
  End Function

#End Region 'Functions

End Module
