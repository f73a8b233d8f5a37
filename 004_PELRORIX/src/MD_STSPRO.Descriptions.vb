' Turns enum values from the STS PRO test structures and common enums into display strings. Most
' results are read by index from the message tables (MDMessages.Messages, Combos, UnitOfMeasures)
' and from Resources.PhaseNotation. Each function is a stateless Select Case or If lookup, so they
' can be called in any order. Depending on the function, a value that matches no case falls back
' to an empty string or to a fixed default entry. GetTDTypeDesc builds compound labels by calling
' GetTDWindingDesc and appending bushing and phase text. GetToolsetSN is the only function that
' reads the database structure and the environment preferences.
Option Compare Text

Imports STSPrint.MDDatabase
Imports STSPrint.MDDatabase.structDatabase

Partial Public Module MD_STSPRO
    '*****************************************************************************************************************************************************
    '
    '   MODULE DESCRIPTION: STS PRO Module
    '
    '   CREATION DATE: 02/10/2010
    '
    '*****************************************************************************************************************************************************

#Region "Module Constants"
    ' Maximum limits
    '
    ' Firmware version
    '
#End Region

#Region "STSPRO Dependencies"

    ''' <summary>
    ''' Function used to get the description string for Evaluated
    ''' </summary>
    ''' <param name="MyEvaluated">Evaluated value</param>
    ''' <returns>Description string</returns>
    Public Function GetEvaluatedDesc(ByVal MyEvaluated As structures.EVALUATED_) As String
        ' Four evaluation states map to fixed Messages entries. Any other value returns an empty
        ' string, so callers get a blank label rather than an exception.
        Select Case MyEvaluated
            Case structures.EVALUATED_.UNDETERMINED_
                Return (MDMessages.Messages(509))
            Case structures.EVALUATED_.OK_
                Return (MDMessages.Messages(200))
            Case structures.EVALUATED_.MIDDLE_
                Return (MDMessages.Messages(510))
            Case structures.EVALUATED_.KO_
                Return (MDMessages.Messages(511))
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Function used to get the description string for CC Output
    ''' </summary>
    ''' <param name="MyCCOutput">Clamp Sensor output value</param>
    ''' <returns>Description string</returns>
    Public Function GetCCOutputDesc(ByVal MyCCOutput As structures.CLAMP_OUTPUT) As String
        ' Only the three clamp output ranges have labels, taken from Combos entries 208 to 210.
        ' Any other value, including one added to the enum later, yields an empty string.
        Select Case MyCCOutput
            Case structures.CLAMP_OUTPUT.AC_300V_
                Return (MDMessages.Combos(208))
            Case structures.CLAMP_OUTPUT.AC_3V_
                Return (MDMessages.Combos(209))
            Case structures.CLAMP_OUTPUT.ACDC_10A_
                Return (MDMessages.Combos(210))
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Function used to get the description string for PT Material
    ''' </summary>
    ''' <param name="MyMaterial">Material value</param>
    ''' <returns>Description string</returns>
    Public Function GetMaterialDesc(ByVal MyMaterial As structures.PT_MATERIAL_) As String
        ' Only ALU_ is tested explicitly. Every other material value, including out-of-range ones,
        ' gets Combos(86), so a new material needs its own Case to get a distinct label.
        Select Case MyMaterial
            Case structures.PT_MATERIAL_.ALU_
                Return (MDMessages.Combos(85))
            Case Else
                Return (MDMessages.Combos(86))
        End Select
    End Function

    Public Function GetPTRatioTypeDesc(ByVal MyPTRatioType As CommonEnums.PT_RATIOTYPE) As String
        ' HV_LV_ and HV_T_ map to Combos 80 and 81. Any other ratio type returns an empty string.
        Select Case MyPTRatioType
            Case CommonEnums.PT_RATIOTYPE.HV_LV_
                Return (MDMessages.Combos(80))
            Case CommonEnums.PT_RATIOTYPE.HV_T_
                Return (MDMessages.Combos(81))
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
	''' get Phase description string
	''' </summary>
	''' <param name="MyPhase">Phase to be conidered</param>
	''' <returns>Phase string</returns>
	Public Function GetPhaseDesc(ByVal MyPhase As structures.PT_PHASE_) As String
		' PhaseNotation indexes 0, 1 and 2 stand for phases A, B and C. GetTDTypeDesc reuses the
		' same indexes for bushing labels, so reordering that resource changes both outputs.
		Select Case MyPhase
			Case structures.PT_PHASE_.PHASE_A : Return (Resources.PhaseNotation(0))
			Case structures.PT_PHASE_.PHASE_B : Return (Resources.PhaseNotation(1))
			Case structures.PT_PHASE_.PHASE_C : Return (Resources.PhaseNotation(2))
			Case Else : Return ""
		End Select
	End Function

    ''' <summary>
    ''' get machine description string
    ''' </summary>
    ''' <param name="ToolsetModel">machine code</param>
    ''' <returns>descripition sting</returns>
    ''' <remarks>No translation applied</remarks>
    Public Function GetToolsetDesc(ByVal ToolsetModel As CommonEnums.STSMODEL) As String
        ' Model names are literal strings rather than message-table lookups, so they read the same
        ' in every language. Any value not listed, including a default or zero model, returns "(No
        ' machine)".
        Select Case ToolsetModel
            Case CommonEnums.STSMODEL.STS5000_
                Return ("STS 5000")
            Case CommonEnums.STSMODEL.STS4000_
                Return ("STS 4000")
            Case CommonEnums.STSMODEL.STS3000_
                Return ("STS 3000")
            Case CommonEnums.STSMODEL.STS3000LIGHT_
                Return ("STS 3000 Light")
            Case CommonEnums.STSMODEL.EKAM_
                Return ("eKAM")
            Case CommonEnums.STSMODEL.TDX_
                Return ("TDX 5000")
            Case Else
                Return ("(No machine)")
        End Select
    End Function

    ''' <summary>
    ''' Function used to get the machine serial number
    ''' </summary>
    ''' <param name="MyData">Database structure</param>
    ''' <returns>machine serial number</returns>
    Public Function GetToolsetSN(ByVal MyData As STSPrint.MDDatabase.structDatabase) As String
        ' The Nothing test must come before the Length access below; otherwise a missing board
        ' array would throw NullReferenceException.
        If MyData.HwInfo.HW_XWB115xx Is Nothing Then
            Return (IniMngr.g_EnvironmentPref.HeaderInstrumentSN)
        End If

        ' Only the first board's BoardNum is used as the serial number. An empty array falls back
        ' to the header serial number from the environment preferences, as the Nothing case does.
        If MyData.HwInfo.HW_XWB115xx.Length > 0 Then
            Return (MyData.HwInfo.HW_XWB115xx(0).BoardNum)
        Else
            Return (IniMngr.g_EnvironmentPref.HeaderInstrumentSN)
        End If
    End Function

    Public Function GetTemperatureUOM(ByVal TempType As structures.TEMP_TYPE) As String
        ' Only CELSIUS_ is compared. Every other TEMP_TYPE value, not just the Fahrenheit one,
        ' gets UnitOfMeasures(13).
        If TempType = structures.TEMP_TYPE.CELSIUS_ Then
            Return (MDMessages.UnitOfMeasures(12))
        Else
            Return (MDMessages.UnitOfMeasures(13))
        End If
    End Function

    Public Function GetTDDesc(ByVal PF_Naming As CommonEnums.SWINFO_PF_NAMING) As String
        ' Chooses the label for the loss-factor quantity (tan delta, DF or PF) from the software
        ' naming setting. An unknown setting returns an empty string.
        Select Case PF_Naming
            Case CommonEnums.SWINFO_PF_NAMING.TANDELTA
                Return (MDMessages.Combos(154))
            Case CommonEnums.SWINFO_PF_NAMING.DF
                Return (MDMessages.Combos(97))
            Case CommonEnums.SWINFO_PF_NAMING.PF
                Return (MDMessages.Combos(96))
            Case Else
                Return ""
        End Select
    End Function

    Public Function GetTDUOM(ByVal PF_Value As CommonEnums.SWINFO_PF_VALUE) As String
        ' Absolute and unknown settings return a single space rather than an empty string, so text
        ' appended after the value still gets one space. PERCENTAGE returns "%".
        Select Case PF_Value
            Case CommonEnums.SWINFO_PF_VALUE.ABSOLUTE
                Return " "
            Case CommonEnums.SWINFO_PF_VALUE.PERCENTAGE
                Return "%"
            Case Else
                Return " "
        End Select
    End Function

    Public Function GetTDToleranceUOM(ByVal PF_Value As CommonEnums.SWINFO_PF_VALUE) As String
        ' The PF_Value argument is ignored. Every call returns "x", whatever the value setting.
        Return "x"
    End Function

    Public Function GetTDWindingDesc(ByVal winding As structures.enum_TDWINDING) As String
        ' Unknown windings fall back to Combos(102), the HV_ entry. GetTDTypeDesc also calls this
        ' function to prefix its transformer labels.
        Select Case winding
            Case structures.enum_TDWINDING.HV_
                Return (MDMessages.Combos(102))
            Case structures.enum_TDWINDING.LV_
                Return (MDMessages.Combos(103))
            Case structures.enum_TDWINDING.T_
                Return (MDMessages.Combos(104))
            Case Else
                Return (MDMessages.Combos(102))
        End Select
    End Function

    Public Function GetTDSweepDesc(ByVal sweep As structures.TDTESTSWEEP) As String
        ' The three sweep kinds map to Combos 116, 117 and 58, with FREQUENCY_ taking an entry
        ' outside the 116/117 pair. Unknown sweeps default to the NONE_ text.
        Select Case sweep
            Case structures.TDTESTSWEEP.NONE_
                Return (MDMessages.Combos(116))
            Case structures.TDTESTSWEEP.VOLTAGE_
                Return (MDMessages.Combos(117))
            Case structures.TDTESTSWEEP.FREQUENCY_
                Return (MDMessages.Combos(58))
            Case Else
                Return (MDMessages.Combos(116))
        End Select
    End Function

    Public Function GetTDModeDesc(ByVal mode As structures.enum_TDMODES) As String
        ' Several cases index Combos through module constants instead of literals, so changing
        ' those constants changes the labels returned here. Unknown modes fall back to Combos(99),
        ' the UST_A_ entry.
        Select Case mode
            Case structures.enum_TDMODES.GST_
                Return (MDMessages.Combos(FW_VER_106))
            Case structures.enum_TDMODES.GST_G_AB_
                Return (MDMessages.Combos(FW_VER_107))
            Case structures.enum_TDMODES.GST_G_A_
                Return (MDMessages.Combos(FW_VER_108))
            Case structures.enum_TDMODES.GST_G_B_
                Return (MDMessages.Combos(FW_VER_109))
            Case structures.enum_TDMODES.UST_A_
                Return (MDMessages.Combos(99))
            Case structures.enum_TDMODES.UST_B_
                Return (MDMessages.Combos(TEMPERATURE_MAX))
            Case structures.enum_TDMODES.UST_AB_
                Return (MDMessages.Combos(FW_VER_110))
            Case Else
                Return (MDMessages.Combos(99))
        End Select
    End Function

	''' <summary>
	''' Function used to get the description string for TDTEST.assettype
	''' </summary>
	''' <param name="mode">Model to be considered</param>
	''' <returns>Description string</returns>
	''' <remarks>Refer to Models definition inside the STSPRO.Strucutures class</remarks>
	Public Function GetTDTypeDesc(ByVal mode As structures.TDTESTTYPE) As String
        ' CUSTOM_ and any unmatched type both return Combos(FW_VER). Transformer cases are
        ' composed from three parts: winding text, then Messages(312) for a winding or
        ' Messages(313) for a bushing, then a phase suffix.
        Select Case mode
            Case structures.TDTESTTYPE.CUSTOM_
                Return (MDMessages.Combos(FW_VER))
            Case structures.TDTESTTYPE.CT_
                Return (MDMessages.Combos(112))
            Case structures.TDTESTTYPE.CB_
                Return (MDMessages.Combos(199))
            Case structures.TDTESTTYPE.VT_
                Return (MDMessages.Combos(114))
            Case structures.TDTESTTYPE.PT_HV_WINDING_
                ' Example: PT_HV_WINDING_ gives GetTDWindingDesc(HV_), then a space, then
                ' Messages(312). Because the winding text comes from Combos(102), a new
                ' translation there changes these labels too.
                Return (GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(312))
            Case structures.TDTESTTYPE.PT_LV_WINDING_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(312))
            Case structures.TDTESTTYPE.PT_T_WINDING_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(312))
            Case structures.TDTESTTYPE.PT_HV_BUSHING_R_
                ' HV bushings append the phase notation unchanged, with no numeric suffix.
                Return (GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(0))
            Case structures.TDTESTTYPE.PT_HV_BUSHING_S_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(1))
            Case structures.TDTESTTYPE.PT_HV_BUSHING_T_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(2))
            Case structures.TDTESTTYPE.PT_HV_BUSHING_N_
                ' The neutral bushing has no entry in PhaseNotation, so a literal "N" is appended
                ' instead. The LV and T neutrals below use "n1" and "n2" in the same way.
                Return (GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " N")
            Case structures.TDTESTTYPE.PT_LV_BUSHING_R_
                ' LV bushings lowercase the phase notation and append "1". For example, if
                ' PhaseNotation(0) were "R", the label would end in "r1".
                Return (GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(0)) & "1")
            Case structures.TDTESTTYPE.PT_LV_BUSHING_S_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(1)) & "1")
            Case structures.TDTESTTYPE.PT_LV_BUSHING_T_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(2)) & "1")
            Case structures.TDTESTTYPE.PT_LV_BUSHING_N_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " n1")
            Case structures.TDTESTTYPE.PT_T_BUSHING_R_
                ' T-winding bushings follow the LV pattern but append "2", so each winding's
                ' bushings stay distinct: uppercase with no suffix, then suffix 1, then suffix 2.
                Return (GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(0)) & "2")
            Case structures.TDTESTTYPE.PT_T_BUSHING_S_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(1)) & "2")
            Case structures.TDTESTTYPE.PT_T_BUSHING_T_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(2)) & "2")
            Case structures.TDTESTTYPE.PT_T_BUSHING_N_
                Return (GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " n2")
            ' Single-phase reactor tests use Combos 148 to 150. The phase-pair variants below use
            ' a separate range, 243 to 245.
            Case structures.TDTESTTYPE.REACTOR_A_
                Return (MDMessages.Combos(148))
            Case structures.TDTESTTYPE.REACTOR_B_
                Return (MDMessages.Combos(149))
            Case structures.TDTESTTYPE.REACTOR_C_
                Return (MDMessages.Combos(150))
            Case structures.TDTESTTYPE.REACTOR_AB_
                Return (MDMessages.Combos(243))
            Case structures.TDTESTTYPE.REACTOR_BC_
                Return (MDMessages.Combos(244))
            Case structures.TDTESTTYPE.REACTOR_CA_
                Return (MDMessages.Combos(245))
            ' The oil test maps to its own Combos entry and has no winding prefix.
            Case structures.TDTESTTYPE.PT_OIL_
                Return (MDMessages.Combos(90))
            Case Else
                Return (MDMessages.Combos(FW_VER))
        End Select
    End Function

#End Region

End Module
