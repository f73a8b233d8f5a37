' Turns enumeration values from test and instrument data into the text that gets printed. Most of
' that text comes from indexed tables: MDMessages.Messages, Combos and UnitOfMeasures, plus
' Resources.PhaseNotation. Each function is an independent Select Case that only reads its
' argument. Values with no matching case fall back to an empty string, a default table entry or a
' fixed label, depending on the function. GetTDTypeDesc builds its labels by calling
' GetTDWindingDesc and appending more text, and GetToolsetSN reads hardware info before falling
' back to an environment preference.
Namespace STSPrint
Partial Public Module MD_STSPRO
#Region "CLAMP - MEASURE"

#End Region

#Region "CLAMP"

	''' <summary>
	''' Maps the four evaluation outcomes to Messages entries; any other value of the enum gets an
	''' empty string, so a new outcome prints as blank until a Case is added.
	''' </summary>
	Public Function GetEvaluatedDesc(ByVal MyEvaluated As structures.EVALUATED_) As String
        Select Case MyEvaluated
            Case structures.EVALUATED_.UNDETERMINED_
                Return MDMessages.Messages(509)
            Case structures.EVALUATED_.OK_
                Return MDMessages.Messages(200)
            Case structures.EVALUATED_.MIDDLE_
                Return MDMessages.Messages(510)
            Case structures.EVALUATED_.KO_
                Return MDMessages.Messages(511)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Covers three clamp output ranges; any other value returns an empty string.
    ''' </summary>
    Public Function GetCCOutputDesc(ByVal MyCCOutput As structures.CLAMP_OUTPUT) As String
        Select Case MyCCOutput
            Case structures.CLAMP_OUTPUT.AC_300V_
                Return MDMessages.Combos(208)
            Case structures.CLAMP_OUTPUT.AC_3V_
                Return MDMessages.Combos(209)
            Case structures.CLAMP_OUTPUT.ACDC_10A_
                Return MDMessages.Combos(210)
        End Select
        Return ""
    End Function

#End Region

#Region "TRANSFORMER"

    ''' <summary>
    ''' Only ALU_ has its own entry. Every other material, including values added to the enum later,
    ''' prints as Combos(86).
    ''' </summary>
    Public Function GetMaterialDesc(ByVal MyMaterial As structures.PT_MATERIAL_) As String
        Select Case MyMaterial
            Case structures.PT_MATERIAL_.ALU_
                Return MDMessages.Combos(85)
        End Select
        Return MDMessages.Combos(86)
    End Function

    ''' <summary>
    ''' Only the two ratio types listed get text; anything else yields an empty string.
    ''' </summary>
    Public Function GetPTRatioTypeDesc(ByVal MyPTRatioType As CommonEnums.PT_RATIOTYPE) As String
        Select Case MyPTRatioType
            Case CommonEnums.PT_RATIOTYPE.HV_LV_
                Return MDMessages.Combos(80)
            Case CommonEnums.PT_RATIOTYPE.HV_T_
                Return MDMessages.Combos(81)
        End Select
        Return ""
    End Function

#End Region

#Region "TRANSFORMER - PHASE"

    ''' <summary>
    ''' PHASE_A, PHASE_B and PHASE_C use PhaseNotation indices 0, 1 and 2. GetTDTypeDesc relies on
    ''' the same indices for bushing labels, so changing this mapping means changing both.
    ''' </summary>
    Public Function GetPhaseDesc(ByVal MyPhase As structures.PT_PHASE_) As String
        Select Case MyPhase
            Case structures.PT_PHASE_.PHASE_A
                Return Resources.PhaseNotation(0)
            Case structures.PT_PHASE_.PHASE_B
                Return Resources.PhaseNotation(1)
            Case structures.PT_PHASE_.PHASE_C
                Return Resources.PhaseNotation(2)
        End Select
        Return ""
    End Function

#End Region

#Region "TOOLSET"

    ''' <summary>
    ''' Model names here are fixed literals rather than table lookups, so they are not translated;
    ''' an unmatched model prints "(No machine)".
    ''' </summary>
    Public Function GetToolsetDesc(ByVal ToolsetModel As CommonEnums.STSMODEL) As String
        Select Case ToolsetModel
            Case CommonEnums.STSMODEL.STS5000_
                Return "STS 5000"
            Case CommonEnums.STSMODEL.STS4000_
                Return "STS 4000"
            Case CommonEnums.STSMODEL.STS3000_
                Return "STS 3000"
            Case CommonEnums.STSMODEL.STS3000LIGHT_
                Return "STS 3000 Light"
            Case CommonEnums.STSMODEL.EKAM_
                Return "eKAM"
            Case CommonEnums.STSMODEL.TDX_
                Return "TDX 5000"
        End Select
        Return "(No machine)"
    End Function

    ''' <summary>
    ''' Prefers the BoardNum of the first entry in HW_XWB115xx. The environment preference serial is
    ''' used both when the array is Nothing and when it is empty. The Nothing test must come first
    ''' because reading Length on a Nothing array throws. For example, two boards give element 0's
    ''' BoardNum, and zero boards give HeaderInstrumentSN.
    ''' </summary>
    Public Function GetToolsetSN(ByVal MyData As MDDatabase.structDatabase) As String
        If MyData.HwInfo.HW_XWB115xx Is Nothing Then
            Return IniMngr.g_EnvironmentPref.HeaderInstrumentSN
        End If
        If MyData.HwInfo.HW_XWB115xx.Length > 0 Then
            Return MyData.HwInfo.HW_XWB115xx(0).BoardNum
        End If
        Return IniMngr.g_EnvironmentPref.HeaderInstrumentSN
    End Function

    ''' <summary>
    ''' Only CELSIUS_ selects UnitOfMeasures(12); every other TEMP_TYPE value, not just the second
    ''' member, returns index 13.
    ''' </summary>
    Public Function GetTemperatureUOM(ByVal TempType As structures.TEMP_TYPE) As String
        If TempType = structures.TEMP_TYPE.CELSIUS_ Then
            Return MDMessages.UnitOfMeasures(12)
        End If
        Return MDMessages.UnitOfMeasures(13)
    End Function

#End Region

#Region "TAN DELTA"

    ''' <summary>
    ''' Selects the label for the loss-factor quantity from three naming options; an unmatched
    ''' option returns an empty string.
    ''' </summary>
    Public Function GetTDDesc(ByVal PF_Naming As CommonEnums.SWINFO_PF_NAMING) As String
        Select Case PF_Naming
            Case CommonEnums.SWINFO_PF_NAMING.TANDELTA
                Return MDMessages.Combos(154)
            Case CommonEnums.SWINFO_PF_NAMING.DF
                Return MDMessages.Combos(97)
            Case CommonEnums.SWINFO_PF_NAMING.PF
                Return MDMessages.Combos(96)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' ABSOLUTE and unmatched values both return a single space rather than an empty string; only
    ''' PERCENTAGE returns "%".
    ''' </summary>
    Public Function GetTDUOM(ByVal PF_Value As CommonEnums.SWINFO_PF_VALUE) As String
        Select Case PF_Value
            Case CommonEnums.SWINFO_PF_VALUE.ABSOLUTE
                Return " "
            Case CommonEnums.SWINFO_PF_VALUE.PERCENTAGE
                Return "%"
        End Select
        Return " "
    End Function

    ''' <summary>
    ''' The parameter is ignored: the result is "x" whatever PF_Value holds.
    ''' </summary>
    Public Function GetTDToleranceUOM(ByVal PF_Value As CommonEnums.SWINFO_PF_VALUE) As String
        Return "x"
    End Function

    ''' <summary>
    ''' Case Else reuses the HV_ text, so unknown windings print as HV and this function never
    ''' returns an empty string for them.
    ''' </summary>
    Public Function GetTDWindingDesc(ByVal winding As structures.enum_TDWINDING) As String
        Select Case winding
            Case structures.enum_TDWINDING.HV_
                Return MDMessages.Combos(102)
            Case structures.enum_TDWINDING.LV_
                Return MDMessages.Combos(103)
            Case structures.enum_TDWINDING.T_
                Return MDMessages.Combos(104)
            Case Else
                Return MDMessages.Combos(102)
        End Select
    End Function

    ''' <summary>
    ''' Unknown sweep values print the same text as NONE_, Combos(116).
    ''' </summary>
    Public Function GetTDSweepDesc(ByVal sweep As structures.TDTESTSWEEP) As String
        Select Case sweep
            Case structures.TDTESTSWEEP.NONE_
                Return MDMessages.Combos(116)
            Case structures.TDTESTSWEEP.VOLTAGE_
                Return MDMessages.Combos(117)
            Case structures.TDTESTSWEEP.FREQUENCY_
                Return MDMessages.Combos(58)
            Case Else
                Return MDMessages.Combos(116)
        End Select
    End Function

    ''' <summary>
    ''' Seven modes map to Combos entries; any unmatched mode falls back to the UST_A_ text,
    ''' Combos(99).
    ''' </summary>
    Public Function GetTDModeDesc(ByVal mode As structures.enum_TDMODES) As String
        Select Case mode
            Case structures.enum_TDMODES.GST_
                Return MDMessages.Combos(106)
            Case structures.enum_TDMODES.GST_G_AB_
                Return MDMessages.Combos(107)
            Case structures.enum_TDMODES.GST_G_A_
                Return MDMessages.Combos(108)
            Case structures.enum_TDMODES.GST_G_B_
                Return MDMessages.Combos(109)
            Case structures.enum_TDMODES.UST_A_
                Return MDMessages.Combos(99)
            Case structures.enum_TDMODES.UST_B_
                Return MDMessages.Combos(100)
            Case structures.enum_TDMODES.UST_AB_
                Return MDMessages.Combos(110)
            Case Else
                Return MDMessages.Combos(99)
        End Select
    End Function

    ''' <summary>
    ''' Plain test types come straight from Combos, while PT winding and bushing types are assembled
    ''' from GetTDWindingDesc output plus Messages(312) or Messages(313). For example,
    ''' PT_LV_BUSHING_S_ becomes Combos(103) &amp; " " &amp; Messages(313) &amp; " " &amp;
    ''' LCase(PhaseNotation(1)) &amp; "1". Any unmatched type prints as CUSTOM_, Combos(111).
    ''' </summary>
    Public Function GetTDTypeDesc(ByVal mode As structures.TDTESTTYPE) As String
        Select Case mode
            Case structures.TDTESTTYPE.CUSTOM_
                Return MDMessages.Combos(111)
            Case structures.TDTESTTYPE.CT_
                Return MDMessages.Combos(112)
            Case structures.TDTESTTYPE.CB_
                Return MDMessages.Combos(199)
            Case structures.TDTESTTYPE.VT_
                Return MDMessages.Combos(114)
            Case structures.TDTESTTYPE.PT_HV_WINDING_
                ' Winding tests use the winding text followed by Messages(312), with no phase
                ' part.
                Return GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(312)
            Case structures.TDTESTTYPE.PT_LV_WINDING_
                Return GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(312)
            Case structures.TDTESTTYPE.PT_T_WINDING_
                Return GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(312)
            Case structures.TDTESTTYPE.PT_HV_BUSHING_R_
                ' HV bushings take the phase notation unchanged with no numeric suffix. The
                ' neutral uses a literal "N" because PhaseNotation has no neutral entry at the
                ' indices used here.
                Return GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(0)
            Case structures.TDTESTTYPE.PT_HV_BUSHING_S_
                Return GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(1)
            Case structures.TDTESTTYPE.PT_HV_BUSHING_T_
                Return GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(2)
            Case structures.TDTESTTYPE.PT_HV_BUSHING_N_
                Return GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " N"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_R_
                ' LV bushings lower-case the phase notation and append "1"; their neutral is the
                ' literal "n1".
                Return GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(0)) & "1"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_S_
                Return GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(1)) & "1"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_T_
                Return GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(2)) & "1"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_N_
                Return GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " n1"
            Case structures.TDTESTTYPE.PT_T_BUSHING_R_
                ' T-winding bushings follow the LV pattern with suffix "2" and a neutral of "n2",
                ' so each of the three windings gets its own terminal naming.
                Return GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(0)) & "2"
            Case structures.TDTESTTYPE.PT_T_BUSHING_S_
                Return GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(1)) & "2"
            Case structures.TDTESTTYPE.PT_T_BUSHING_T_
                Return GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(2)) & "2"
            Case structures.TDTESTTYPE.PT_T_BUSHING_N_
                Return GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " n2"
            ' Reactor phases and phase pairs use separate Combos entries, not the PhaseNotation
            ' composition used for the PT bushings.
            Case structures.TDTESTTYPE.REACTOR_A_
                Return MDMessages.Combos(148)
            Case structures.TDTESTTYPE.REACTOR_B_
                Return MDMessages.Combos(149)
            Case structures.TDTESTTYPE.REACTOR_C_
                Return MDMessages.Combos(150)
            Case structures.TDTESTTYPE.REACTOR_AB_
                Return MDMessages.Combos(243)
            Case structures.TDTESTTYPE.REACTOR_BC_
                Return MDMessages.Combos(244)
            Case structures.TDTESTTYPE.REACTOR_CA_
                Return MDMessages.Combos(245)
            Case structures.TDTESTTYPE.PT_OIL_
                Return MDMessages.Combos(90)
            Case Else
                Return MDMessages.Combos(111)
        End Select
    End Function

#End Region

End Module
End Namespace
