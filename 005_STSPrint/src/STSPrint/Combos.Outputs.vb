' Converts combo-box selection indices into enum values and class codes for CT, PT and VT
' settings, GGEarth and GGSoil ranges, binary inputs, line frequency, temperature, date format and
' bushing type, and fills or positions a few combos. Most functions are fixed Select Case tables,
' so their Case order must match the order in which the matching combo lists its items. When no
' Case matches, the function reaches End Function and returns its type's default value. The
' amplitude combo is the exception: ComboOutputsHIGHIACGetMask builds a per-module bit mask of
' allowed ranges from the module, the global g_EnvironmentPref.HW_ExtBUXType setting and the
' hardware model, and GetOutputHIGHIAC decodes an index by counting that mask's set bits. The Load
' and Set helpers rebuild or search a combo and keep the previous selection when it is still in
' range.
Imports PADS.DPFormLibrary
Imports STSPrint

Namespace STSPrint
Partial Public Module Combos

#Region "CT Combos"

    'IMPORTANT: the function called into frmCTMeasureCircuit; depends on correct order of the combo items.
    'IEC class   		  :   0.1, 0.2S, 0.2, 0.5S, 0.5, 1, 3, 5, 10, PS;
    '5P/n (n = 400 .. 5)		:   0.2EC, 0.2, 0.5, 1, 3, 5P400 .. 5P5;
    '20VA class (5P or 5P24) 	:   0.2EC, 0.2, 0.5, 1
    ''' <summary>
    ''' Looks up the class code stored for a combo index. The three handled standards read the same
    ''' table. Any other standard leaves the function without a Return and yields 0.
    ''' </summary>
    Public Function GetOutputProtectionClasses(ByVal idx As Integer, ByVal std As CommonEnums.CT_EXT_STANDARD) As Integer
        If std = CommonEnums.CT_EXT_STANDARD.IEC_BS_ Then
            ' The index is bounded only by the number of keys, so the table has to hold keys 0 to
            ' Count-1; an index at or past that count returns 0 without a lookup (with ten keys,
            ' idx 10 yields 0).
            If idx < htProtectionClass.Keys.Count Then
                Return CInt(htProtectionClass(idx))
            End If
            Return 0
        ElseIf std = CommonEnums.CT_EXT_STANDARD.ANSI30_ Or std = CommonEnums.CT_EXT_STANDARD.ANSI45_ Then
            If idx < htProtectionClass.Keys.Count Then
                Return CInt(htProtectionClass(idx))
            End If
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same shape as GetOutputProtectionClasses but reads htMeasuringClass. IEC_BS_, ANSI30_ and
    ''' ANSI45_ look up the code for idx, and an index at or beyond the key count gives 0. Any other
    ''' standard reaches End Function, which also returns 0.
    ''' </summary>
    Public Function GetOutputMeasuringClasses(ByVal idx As Integer, ByVal std As CommonEnums.CT_EXT_STANDARD) As Integer
        If std = CommonEnums.CT_EXT_STANDARD.IEC_BS_ Then
            If idx < htMeasuringClass.Keys.Count Then
                Return CInt(htMeasuringClass(idx))
            End If
            Return 0

        ElseIf std = CommonEnums.CT_EXT_STANDARD.ANSI30_ Or std = CommonEnums.CT_EXT_STANDARD.ANSI45_ Then
            If idx < htMeasuringClass.Keys.Count Then
                Return CInt(htMeasuringClass(idx))
            End If
            Return 0
        End If
    End Function

#End Region

#Region "PT Combos"
    '1) connection type
    '    0      A, B and C Phase 
    '    1      A to B Phase 
    '    2      B to C Phase 
    '   3      C to A Phase 
    Public Function GetOutputPTPhases(ByVal idx As Integer) As structures.PT_PHASE_
        ' Indices 0 to 5 map to the three single phases and then to the AB, BC and CA pairs; any
        ' other index returns the enum's default value.
        Select Case idx
            Case 0 : Return structures.PT_PHASE_.PHASE_A
            Case 1 : Return structures.PT_PHASE_.PHASE_B
            Case 2 : Return structures.PT_PHASE_.PHASE_C
            Case 3 : Return structures.PT_PHASE_.PHASE_AB
            Case 4 : Return structures.PT_PHASE_.PHASE_BC
            Case 5 : Return structures.PT_PHASE_.PHASE_CA
        End Select
    End Function

    '2) Standard
    '    0    IEEE/ANSI (C 57.13)-1993
    '    1    IEC-186:1993
    Public Function GetOutputStandard(ByVal idx As Integer) As CommonEnums.CT_EXT_STANDARD
        ' Index order is ANSI30_, ANSI45_, IEC_BS_, the same order GetMethodCTExcitation uses, so
        ' an index means the same standard in both; index 3 or more returns the default.
        Select Case idx
            Case 0 : Return CommonEnums.CT_EXT_STANDARD.ANSI30_
            Case 1 : Return CommonEnums.CT_EXT_STANDARD.ANSI45_
            Case 2 : Return CommonEnums.CT_EXT_STANDARD.IEC_BS_
        End Select
    End Function

    '3) winding group 1 primary
    '    0      D
    '    1      Y
    '    2      YN
    Public Function GetOutputGroupPrimary(ByVal idx As Integer) As GROUP_PRIMARY_
        ' Only D_, Y_ and YN_ are produced, and this is the kind of value that
        ' GetOutputGroupSecondary, GetOutputGroupTertiary and GetOutputGroupNumber take to choose
        ' their tables.
        Select Case idx
            Case 0 : Return GROUP_PRIMARY_.D_
            Case 1 : Return GROUP_PRIMARY_.Y_
            Case 2 : Return GROUP_PRIMARY_.YN_
        End Select
    End Function

    '5)   transformer number of phases
    '    0      1 phase 
    '    1      3 phase 
    Public Function GetOutputTrasfoNumPhases(ByVal idx As Integer) As structures.PT_PHASES
        ' 0 gives ONE_ and 1 gives THREE_, which is the phase argument GetOutputTrasfoType
        ' expects.
        Select Case idx
            Case 0 : Return structures.PT_PHASES.ONE_
            Case 1 : Return structures.PT_PHASES.THREE_
        End Select
    End Function

    '6)  transformer type
    '    0     two winding transformer 
    '    1     three winding transformer 
    '    2     two winding auto-transformer 
    '    3     three winding auto-transformer 
    Public Function GetOutputTrasfoType(ByVal idx As Integer, ByVal phase As structures.PT_PHASES) As structures.PT_TYPES
        ' Both phase branches hold the identical index table, so idx 2 gives AUTOTRASFO2WIND_ for
        ' ONE_ and THREE_ alike; a phase value outside these two returns the default for any idx.
        Select Case phase
            Case structures.PT_PHASES.ONE_
                Select Case idx
                    Case 0 : Return structures.PT_TYPES.TWOWINDING_
                    Case 1 : Return structures.PT_TYPES.THREEWINDING_
                    Case 2 : Return structures.PT_TYPES.AUTOTRASFO2WIND_
                    Case 3 : Return structures.PT_TYPES.AUTOTRASFO3WIND_
                End Select
            Case structures.PT_PHASES.THREE_
                Select Case idx
                    Case 0 : Return structures.PT_TYPES.TWOWINDING_
                    Case 1 : Return structures.PT_TYPES.THREEWINDING_
                    Case 2 : Return structures.PT_TYPES.AUTOTRASFO2WIND_
                    Case 3 : Return structures.PT_TYPES.AUTOTRASFO3WIND_
                End Select
        End Select
    End Function

    '1) X-AMPL
    '   0           70V
    '   1           140V
    '   2           500V
    '   3           3000A
    Public Function GetOutputRangeGGEarth(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        ' Four ranges, with EXT_3000A_ at index 3; GetOutputRangeGGSoil shares indices 0 to 2 but
        ' has no fourth entry.
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.AC_70V_
            Case 1 : Return CommonEnums.RANGE_OUTPUTS.AC_140V_
            Case 2 : Return CommonEnums.RANGE_OUTPUTS.AC_500V_
            Case 3 : Return CommonEnums.RANGE_OUTPUTS.EXT_3000A_
        End Select

    End Function

    '0                         300V by TLG6430/6531
    '1                         300 V via STLG
    Public Function GetOutputInputGGEarth(ByVal idx As Integer) As CommonEnums.GGEARTH_300VINPUT
        ' Index 0 selects DIRECT_ and 1 selects VIA_STLG_; no other index is handled.
        Select Case idx
            Case 0 : Return CommonEnums.GGEARTH_300VINPUT.DIRECT_
            Case 1 : Return CommonEnums.GGEARTH_300VINPUT.VIA_STLG_

        End Select
    End Function

    '1) X-AMPL
    '   0           70V
    '   1           140V
    '   2           500V
    Public Function GetOutputRangeGGSoil(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        ' Same first three entries as GetOutputRangeGGEarth, so an index chosen in either combo
        ' means the same voltage range.
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.AC_70V_
            Case 1 : Return CommonEnums.RANGE_OUTPUTS.AC_140V_
            Case 2 : Return CommonEnums.RANGE_OUTPUTS.AC_500V_
        End Select
    End Function

    '1) X-AMPL
    '0     400A
    Public Function GetOutputRangeHighIDC(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        ' Single-entry table: only index 0 yields DC_400A_.
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.DC_400A_
        End Select
    End Function

    '2    secondary measure type
    '    0   HV-LV
    '    1   HV-T
    Public Function GetOutputTrasfoRatioType(ByVal idx As Integer, ByVal PTType As structures.PT_TYPES) As CommonEnums.PT_RATIOTYPE
        ' The index is read only for the three-winding types. The two-winding and two-winding auto
        ' types return HV_LV_ whatever idx is. For the three-winding types, 0 gives HV_LV_ and any
        ' other value, even -1, gives HV_T_.
        Select Case PTType
            Case structures.PT_TYPES.TWOWINDING_, structures.PT_TYPES.AUTOTRASFO2WIND_
                Return CommonEnums.PT_RATIOTYPE.HV_LV_
            Case structures.PT_TYPES.THREEWINDING_, structures.PT_TYPES.AUTOTRASFO3WIND_
                If idx = 0 Then
                    Return CommonEnums.PT_RATIOTYPE.HV_LV_
                Else
                    Return CommonEnums.PT_RATIOTYPE.HV_T_
                End If
        End Select
    End Function
    'GRUPPO PRIMARIO 
    '0       D            0
    '1       Y            1
    '2       YN           2

    'GRUPPO SECONDARIO
    '0       d            0  
    '1       y            6  
    '2       yn           12 
    Public Function GetOutputGroupSecondary(ByVal idx As Integer, ByVal primary As GROUP_PRIMARY_) As GROUP_SECONDARY_
        ' The secondary list depends on the primary. After D_ or Y_ the list has five entries
        ' ending with z_ and zn_, but after YN_ it has only d_, y_ and yn_. So idx 3 returns z_
        ' for a Y_ primary but the default value for YN_.
        Select Case primary
            Case GROUP_PRIMARY_.D_, GROUP_PRIMARY_.Y_
                Select Case idx
                    Case 0 : Return GROUP_SECONDARY_.d_
                    Case 1 : Return GROUP_SECONDARY_.y_
                    Case 2 : Return GROUP_SECONDARY_.yn_
                    Case 3 : Return GROUP_SECONDARY_.z_
                    Case 4 : Return GROUP_SECONDARY_.zn_
                End Select

            Case GROUP_PRIMARY_.YN_
                Select Case idx
                    Case 0 : Return GROUP_SECONDARY_.d_
                    Case 1 : Return GROUP_SECONDARY_.y_
                    Case 2 : Return GROUP_SECONDARY_.yn_
                End Select
        End Select
    End Function

    '4    winding group tertiary      0 = d, 6 = y, 12 = yn 
    '    tertiary   winding type    0 = d, 6 = y, 12 = yn
    Public Function GetOutputGroupTertiary(ByVal idx As Integer, ByVal primary As GROUP_PRIMARY_) As GROUP_TERTIARY_
        ' Same primary-dependent tables as GetOutputGroupSecondary, returning the tertiary enum:
        ' five entries for D_ or Y_ and three for YN_.
        Select Case primary
            Case GROUP_PRIMARY_.D_, GROUP_PRIMARY_.Y_
                Select Case idx
                    Case 0 : Return GROUP_TERTIARY_.d_
                    Case 1 : Return GROUP_TERTIARY_.y_
                    Case 2 : Return GROUP_TERTIARY_.yn_
                    Case 3 : Return GROUP_TERTIARY_.z_
                    Case 4 : Return GROUP_TERTIARY_.zn_
                End Select

            Case GROUP_PRIMARY_.YN_
                Select Case idx
                    Case 0 : Return GROUP_TERTIARY_.d_
                    Case 1 : Return GROUP_TERTIARY_.y_
                    Case 2 : Return GROUP_TERTIARY_.yn_
                End Select
        End Select
    End Function

    '5    winding group number
    '    0      Yy0, Dd0/Zz0
    '    1       Yy6, Yd1, Yz11
    '    2      Dd6, Zd11

    <CLSCompliant(False)>
    Public Function GetOutputGroupNumber(ByVal idx As Integer, ByVal primary As GROUP_PRIMARY_, ByVal secondary As GROUP_SECONDARY_) As structures.GROUP_NUMBER_
        ' The clock number depends on the pair of winding kinds. A D_ primary with a d, z or zn
        ' secondary gets the even numbers 0 to 10. A D_ primary with y or yn, or a Y_/YN_ primary
        ' with d, z or zn, gets 1, 5, 7 and 11. A Y_/YN_ primary with y or yn gets only 0 and 6.
        Select Case primary
            Case GROUP_PRIMARY_.D_
                Select Case secondary
                    Case GROUP_SECONDARY_.d_, GROUP_SECONDARY_.z_, GROUP_SECONDARY_.zn_
                        Select Case idx
                            Case 0 : Return structures.GROUP_NUMBER_._0_
                            Case 1 : Return structures.GROUP_NUMBER_._2_
                            Case 2 : Return structures.GROUP_NUMBER_._4_
                            Case 3 : Return structures.GROUP_NUMBER_._6_
                            Case 4 : Return structures.GROUP_NUMBER_._8_
                            Case 5 : Return structures.GROUP_NUMBER_._10_
                        End Select
                    Case GROUP_SECONDARY_.y_, GROUP_SECONDARY_.yn_
                        Select Case idx
                            Case 0 : Return structures.GROUP_NUMBER_._1_
                            Case 1 : Return structures.GROUP_NUMBER_._5_
                            Case 2 : Return structures.GROUP_NUMBER_._7_
                            Case 3 : Return structures.GROUP_NUMBER_._11_
                        End Select
                End Select

            ' Example: primary Y_ with secondary d_ and idx 3 gives _11_, while the same idx with
            ' a y_ secondary falls outside the two-entry table and returns the default.
            Case GROUP_PRIMARY_.Y_, GROUP_PRIMARY_.YN_
                Select Case secondary
                    Case GROUP_SECONDARY_.d_, GROUP_SECONDARY_.z_, GROUP_SECONDARY_.zn_
                        Select Case idx
                            Case 0 : Return structures.GROUP_NUMBER_._1_
                            Case 1 : Return structures.GROUP_NUMBER_._5_
                            Case 2 : Return structures.GROUP_NUMBER_._7_
                            Case 3 : Return structures.GROUP_NUMBER_._11_
                        End Select
                    Case GROUP_SECONDARY_.y_, GROUP_SECONDARY_.yn_
                        Select Case idx
                            Case 0 : Return structures.GROUP_NUMBER_._0_
                            Case 1 : Return structures.GROUP_NUMBER_._6_
                        End Select
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Only index 0 is defined, fixed at AC_500V_.
    ''' </summary>
    Public Function GetOutputRangeCTRatioV(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.AC_500V_
        End Select

    End Function

    ''' <summary>
    ''' 0 maps to AC_2kV_ and 1 maps to TD_12KV_; other indices return the default.
    ''' </summary>
    Public Function GetOutputRangePTNoLoad(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.AC_2kV_
            Case 1 : Return CommonEnums.RANGE_OUTPUTS.TD_12KV_
        End Select
    End Function

    '8    High Voltage Current
    '    0       3kV or 2kV                   
    '    1       1kV                  
    '    2       500V
    Public Function GetOutputRangeHighVAC(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        ' Three entries in descending order: AC_2kV_, AC_1kV_, AC_500V_.
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.AC_2kV_
            Case 1 : Return CommonEnums.RANGE_OUTPUTS.AC_1kV_
            Case 2 : Return CommonEnums.RANGE_OUTPUTS.AC_500V_
        End Select
    End Function

    '9    Low Voltage Current
    '    0       70V                   
    '    1       140V                 
    Public Function GetOutputRangeLowVAC(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        ' Two entries: 0 is AC_70V_ and 1 is AC_140V_.
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.AC_70V_
            Case 1 : Return CommonEnums.RANGE_OUTPUTS.AC_140V_
        End Select
    End Function

#End Region

#Region "CT / VT / PT Extension"
    '0		ANSI 30_
    '1		ANSI 45_
    '2		IEC_BS_
    Public Function GetMethodCTExcitation(ByVal idx As Integer) As CommonEnums.CT_EXT_STANDARD
        ' Decodes the same three standards in the same order as GetOutputStandard.
        Select Case idx
            Case 0 : Return CommonEnums.CT_EXT_STANDARD.ANSI30_
            Case 1 : Return CommonEnums.CT_EXT_STANDARD.ANSI45_
            Case 2 : Return CommonEnums.CT_EXT_STANDARD.IEC_BS_

        End Select
    End Function

    '0		ANSI 30_
    '1		ANSI 45_
    Public Function GetOutputMaterial(ByVal idx As Integer) As CommonEnums.CT_EXT_STANDARD
        ' Covers only the two ANSI members, so index 2, which is IEC_BS_ in GetMethodCTExcitation,
        ' returns the default here.
        Select Case idx
            Case 0 : Return CommonEnums.CT_EXT_STANDARD.ANSI30_
            Case 1 : Return CommonEnums.CT_EXT_STANDARD.ANSI45_
        End Select
    End Function

    '1) X-AMPL
    '   0           6A
    '   1           3A  
    Public Function GetOutputRangeLowIAC(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        ' 0 is AC_6A_ and 1 is AC_3A_, larger current first.
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.AC_6A_
            Case 1 : Return CommonEnums.RANGE_OUTPUTS.AC_3A_

        End Select
    End Function

#End Region

#Region "Binary Changes"

    '0                    normally open
    '1                    normally close
    Public Function GetOutputBinaryStatus(ByVal idx As Integer) As CommonEnums.BINARY_STATUS
        ' Two states: 0 is NORM_OPEN_ and 1 is NORM_CLOSE_.
        Select Case idx
            Case 0 : Return CommonEnums.BINARY_STATUS.NORM_OPEN_
            Case 1 : Return CommonEnums.BINARY_STATUS.NORM_CLOSE_
        End Select
    End Function

    '0                    DRY
    '1                    TTL5V
    '2                    24V
    '3                    48V
    '4                    110V
    <CLSCompliant(False)>
    Public Function GetOutputBinaryType(ByVal idx As Integer) As CommonEnums.BINARY_TYPE
        ' Five input types in fixed order; the combo that supplies idx must list them in this
        ' order for the result to match the shown item.
        Select Case idx
            Case 0 : Return CommonEnums.BINARY_TYPE.DRY_
            Case 1 : Return CommonEnums.BINARY_TYPE.TTL5V_
            Case 2 : Return CommonEnums.BINARY_TYPE._24V_
            Case 3 : Return CommonEnums.BINARY_TYPE._48V_
            Case 4 : Return CommonEnums.BINARY_TYPE._110V_
        End Select
    End Function

#End Region

#Region "Line Frequency"

    ''' <summary>
    ''' Refills the combo with the three frequencies in the order GetOutputLineFrequency decodes
    ''' them, so the visible text and the decoded member agree.
    ''' </summary>
    Public Sub LoadComboLineFrequency(ByRef MyCombo As ComboBox)
        Dim oldIdx As Integer
        ' The index is saved before Clear, because clearing the items drops the selection.
        oldIdx = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add("16.7")
            .Add("50")
            .Add("60")
        End With
        ' The rebuilt list has three items, so a previous index of 0 to 2 survives and anything
        ' else, including -1 for no selection, falls back to 16.7 at index 0.
        If oldIdx > -1 And oldIdx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = oldIdx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    '0                 16.7HZ
    '1                 50HZ
    '2                 60HZ
    <CLSCompliant(False)>
    Public Function GetOutputLineFrequency(ByVal idx As Integer) As CommonEnums.SWINFO_LINEFREQ
        ' Decodes the item order set by LoadComboLineFrequency; SetComboLineFrequency also calls
        ' it while searching for an index.
        Select Case idx
            Case 0 : Return CommonEnums.SWINFO_LINEFREQ._16_7
            Case 1 : Return CommonEnums.SWINFO_LINEFREQ._50
            Case 2 : Return CommonEnums.SWINFO_LINEFREQ._60
        End Select
    End Function

    ''' <summary>
    ''' Six external ranges, three of them separate 5000A members. SetComboBUX searches this table
    ''' by index, so a BUX combo must list the ranges in this order.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetOutputBUX(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        Select Case idx
            Case 0 : Return CommonEnums.RANGE_OUTPUTS.EXT_2000A_
            Case 1 : Return CommonEnums.RANGE_OUTPUTS.EXT_3000A_
            Case 2 : Return CommonEnums.RANGE_OUTPUTS.EXT_5000A_
            Case 3 : Return CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
            Case 4 : Return CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
            Case 5 : Return CommonEnums.RANGE_OUTPUTS.EXT_7000A_

        End Select
    End Function

    '0                 16.7HZ
    '1                 50HZ
    '2                 60HZ
    <CLSCompliant(False)>
    Public Function GetOutputLineFrequencyValue(ByVal idx As CommonEnums.SWINFO_LINEFREQ) As Double
        ' Converts the frequency member to its number in Hz; a value outside the three members
        ' returns 0.0.
        Select Case idx
            Case CommonEnums.SWINFO_LINEFREQ._16_7
                Return 16.7
            Case CommonEnums.SWINFO_LINEFREQ._50
                Return 50
            Case CommonEnums.SWINFO_LINEFREQ._60
                Return 60
        End Select
    End Function

    ''' <summary>
    ''' Selects the combo item whose decoded frequency equals LineFrequency and reports whether one
    ''' was found. A missing or empty combo returns False, the Boolean default, and its selection is
    ''' left as it was.
    ''' </summary>
    Public Function SetComboLineFrequency(ByRef MyCombo As ComboBox, ByVal LineFrequency As CommonEnums.SWINFO_LINEFREQ) As Boolean
        Dim idx As Integer
        Dim found As Boolean = False

        If MyCombo Is Nothing Then Exit Function
        If MyCombo.Items.Count = 0 Then Exit Function

        'look for TIMEBASE on controls
        For idx = 0 To MyCombo.Items.Count - 1
            ' The search runs over the combo's item count, not the table size. With the three
            ' standard items it checks indices 0 to 2; _60 is found at idx 2, and Exit For leaves
            ' idx at 2 for the selection below.
            If GetOutputLineFrequency(idx) = LineFrequency Then
                found = True
                Exit For
            End If
        Next

        ' If nothing matches, the current selection is kept and False is returned.
        If found Then
            If idx < MyCombo.Items.Count Then
                MyCombo.SelectedIndex = idx
            End If
        End If
        Return found
    End Function

    ''' <summary>
    ''' Same search pattern as SetComboLineFrequency, using GetOutputBUX. EXT_5000A_2 matches at idx
    ''' 3 when the combo lists all six ranges, while a combo with only three items can match only
    ''' the first three entries.
    ''' </summary>
    Public Function SetComboBUX(ByRef MyCombo As ComboBox, ByVal BUX As CommonEnums.RANGE_OUTPUTS) As Boolean
        Dim idx As Integer
        Dim found As Boolean = False

        If MyCombo Is Nothing Then Exit Function
        If MyCombo.Items.Count = 0 Then Exit Function

        'look for TIMEBASE on controls
        For idx = 0 To MyCombo.Items.Count - 1
            ' Each combo position is decoded through the fixed BUX table, so the match depends on
            ' position, not on the item text.
            If GetOutputBUX(idx) = BUX Then
                found = True
                Exit For
            End If
        Next

        If found Then
            If idx < MyCombo.Items.Count Then
                MyCombo.SelectedIndex = idx
            End If
        End If
        Return found
    End Function

#End Region

#Region "Temperature in"

    '0		CELSIUS
    '1		FAHRENHEIT
    Public Function GetOutputTemperatureIn(ByVal idx As Integer) As CommonEnums.SWINFO_TEMPERATURE
        ' 0 is CELSIUS and 1 is FAHRENHEIT.
        Select Case idx
            Case 0 : Return CommonEnums.SWINFO_TEMPERATURE.CELSIUS
            Case 1 : Return CommonEnums.SWINFO_TEMPERATURE.FAHRENHEIT
        End Select
    End Function

#End Region

#Region "Date and Time Format"

    '0		YEAR_MONTH_DAY
    '1		MONTH_DAY_YEAR
    '2		DAY_MONTH_YEAR
    Public Function GetOutputDateTimeFormat(ByVal idx As Integer) As CommonEnums.SWINFO_DATE_AND_TIME_FORMAT
        ' Three orders: year-month-day, month-day-year and day-month-year at indices 0, 1 and 2.
        Select Case idx
            Case 0 : Return CommonEnums.SWINFO_DATE_AND_TIME_FORMAT.YEAR_MONTH_DAY
            Case 1 : Return CommonEnums.SWINFO_DATE_AND_TIME_FORMAT.MONTH_DAY_YEAR
            Case 2 : Return CommonEnums.SWINFO_DATE_AND_TIME_FORMAT.DAY_MONTH_YEAR
        End Select
    End Function

#End Region

#Region "Modules BUX"
    '0    POL DET
    '    0   DETECTOR
    Public Function GetOutputRangePolarityDetector(ByVal idx As Integer) As CommonEnums.POL_DETECTION
        ' Ignores idx: every index yields DETECTOR_.
        Return CommonEnums.POL_DETECTION.DETECTOR_
    End Function

    ''' <summary>
    ''' Turns a position in the filtered amplitude combo into a range value. The idx-th set bit of
    ''' the module's mask is the answer, and its bit number is cast straight to RANGE_OUTPUTS. The
    ''' position matches only if the combo lists the allowed ranges in ascending bit order.
    ''' </summary>
    Public Function GetOutputHIGHIAC(ByVal idx As Integer, ByVal ModuleID As structures.MODULE_ID, ByVal MyData As STSPrint.MDDatabase.structDatabase) As CommonEnums.RANGE_OUTPUTS
        Dim mask, i As Integer
        Dim i_out As Integer


        ' Reale valore della maschera alla apertura dell modulo
        mask = ComboOutputsHIGHIACGetMask(ModuleID, MyData)

        ' calcolo real_idx dall'idx della combo
        i_out = 0
        ' Scans bits 0 to 25, the highest bit any mask here sets, while i_out counts the set bits
        ' seen so far. For CT_VOLTAGE_WITHSTAND the mask has bits 13, 14 and 15, so idx 0 returns
        ' range 13 and idx 2 returns range 15.
        For i = 0 To 25
            If (mask And (2 ^ i)) = (2 ^ i) Then
                If idx = i_out Then
                    Return CType(i, CommonEnums.RANGE_OUTPUTS)

                End If
                i_out += 1
            End If
        Next

        ' Reached when idx is negative or not less than the number of set bits, such as idx 3 with
        ' that three-bit mask. Debug builds stop on the assert, and the caller receives OFF_.
        Debug.Assert(False, "HIGHIAC (from combo idx to real_idx) conversion error")
        Return CType(CommonEnums.RANGE_OUTPUTS.OFF_, CommonEnums.RANGE_OUTPUTS)

    End Function
    '0    Bushing  type
    '    0    Resin banded (RBP)
    '    1    Oil Impr. Paper (OIP)
    '    2    Resin Impr. Paper (RIP)
    Public Function GetOutputBushingType(ByVal idx As Integer) As structures.BUSHING_TYPE
        ' 0 is RBP_, 1 is OIP_ and 2 is RIP_.
        Select Case idx
            Case 0 : Return structures.BUSHING_TYPE.RBP_
            Case 1 : Return structures.BUSHING_TYPE.OIP_
            Case 2 : Return structures.BUSHING_TYPE.RIP_
        End Select
    End Function

    ''' <summary>
    ''' Builds the set of amplitude ranges a module allows, one bit per RANGE_OUTPUTS value. Fixed
    ''' bits come from the module case. Optional bits come from comparing the global HW_ExtBUXType
    ''' with one member per bit and, in the manual-measure case, from the hardware model in MyData.
    ''' </summary>
    Public Function ComboOutputsHIGHIACGetMask(ByVal ModuleId As structures.MODULE_ID, ByVal MyData As STSPrint.MDDatabase.structDatabase) As Integer

        Select Case ModuleId
            ' The manual-measure modules start from bits 0, 1, 6, 13, 14, 15, 16 and 17, which sum
            ' to 254019. If HW_ExtBUXType is DC_100A_, bit 19 is added to give 778307, so combo
            ' idx 8 becomes range 19 while idx 0 to 7 keep the base ranges.
            Case structures.MODULE_ID.MANUAL_MEASURE, structures.MODULE_ID.CT_MANUAL_MEASURE, structures.MODULE_ID.VT_MANUAL_MEASURE, structures.MODULE_ID.PT_MANUAL_MEASURE, structures.MODULE_ID.CB_MANUAL_MEASURE, structures.MODULE_ID.GG_MANUAL_MEASURE
                '0    X-AMPL
                '   19                1A_
                '   20				3000A_			
                '   21              70V_			
                '   22              140V_            
                '   23              500V_            
                '   24                6A_
                '   25                3A_
                ComboOutputsHIGHIACGetMask = (2 ^ 0 + 2 ^ 1 + 2 ^ 6 + 2 ^ 13 + 2 ^ 14 + 2 ^ 15 + 2 ^ 16 + 2 ^ 17)
                '	19 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.DC_100A_ Then
                    ' Bits are added with + rather than Or, which gives the same mask because the
                    ' base holds none of these optional bits. CInt turns the Double produced by ^
                    ' back into an Integer.
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 19))
                End If
                '	20 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_3000A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 20))
                End If
                '	21  ac 70V   
                If MyData.HwInfo.HW_Model = CommonEnums.STSMODEL.TDX_ Then   'STS_SIX    'BUG #468 UNA ANOMALIA CHE è STS SIX è STATO RISOLTO

                    ' Bit 21 depends on the hardware model in MyData, not on the booster setting,
                    ' so it can appear alongside one of the booster bits.
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 21))
                End If

                '	22 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_5000A_2 Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 22))
                End If
                '	23 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 23))
                End If
                '	24 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_7000A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 24))
                End If
                '	25 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.AC_3A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 25))
                End If
            ' Starts from bit 1 alone and adds booster bits 19, 20, 22, 24, 25 and 23, with no
            ' model check. The If blocks are independent, so putting 23 last does not change the
            ' mask.
            Case structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                '0    X-AMPL
                '   1                 10A
                '   19                1A_
                '   20				3000A_			
                '   21              70V_			
                '   22              140V_            
                '   23              500V_            
                '   24                6A_
                '   25                3A_
                ComboOutputsHIGHIACGetMask = 2 ^ 1
                '	19 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.DC_100A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 19))
                End If
                '	20 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_3000A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 20))
                End If
                '	22 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_5000A_2 Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 22))
                End If
                '	24 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_7000A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 24))
                End If
                '	25 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.AC_3A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 25))
                End If
                '	23 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 23))
                End If

            ' A single fixed bit gives a one-entry combo, where idx 0 maps to range 11.
            Case structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                '0    X-AMPL     5A					
                '   11                5A
                ComboOutputsHIGHIACGetMask = (2 ^ 11)

            ' Bit 0 only, the same mask as the Case Else default.
            Case structures.MODULE_ID.CT_EXCITATION_CURVE
                ComboOutputsHIGHIACGetMask = (2 ^ 0)

            ' Bit 10 only, so idx 0 is range 10.
            Case structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                '0    X-AMPL
                '    10		  1A
                ComboOutputsHIGHIACGetMask = (2 ^ 10)

            ' Three voltage bits: combo indices 0, 1 and 2 map to ranges 13, 14 and 15.
            Case structures.MODULE_ID.CT_VOLTAGE_WITHSTAND
                '0    X-AMPL
                '  13                300V_			
                ' 14              60V_
                '   15							    30V_          
                ComboOutputsHIGHIACGetMask = (2 ^ 13 + 2 ^ 14 + 2 ^ 15)
            ' Bit 1 only, with no booster additions.
            Case structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
                '	1 in Amplitude
                ComboOutputsHIGHIACGetMask = (2 ^ 1)

            ' Both modules share the three voltage bits 13, 14 and 15.
            Case structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, structures.MODULE_ID.PT_VECTORGROUP
                '0    X-AMPL
                '   13                300V
                '   14                60V
                '   15                30V
                ComboOutputsHIGHIACGetMask = (2 ^ 13 + 2 ^ 14 + 2 ^ 15)

            ' Bit 11 only, so idx 0 is range 11.
            Case structures.MODULE_ID.PT_DEMAGNETIZER
                '0    X-AMPL
                '   11                5A 
                ComboOutputsHIGHIACGetMask = (2 ^ 11)
                '	1 not exist in the amplitude

            Case structures.MODULE_ID.CT_ROGOWSKY_RATIO
                ' Adds the same booster bits on top of bit 1 as CT_RATIO_POLARITY_CURRENT_MODE, so
                ' both modules offer identical lists for a given HW_ExtBUXType.
                ComboOutputsHIGHIACGetMask = (2 ^ 1)
                '	19 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.DC_100A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 19))
                End If
                '	20 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_3000A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 20))
                End If
                '	22 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_5000A_2 Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 22))
                End If
                '	24 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_7000A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 24))
                End If
                '	25 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.AC_3A_ Then
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 25))
                End If
                '	23 custom
                If g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 Then
                    ' Bit 23 is added to the mask, so with EXT_5000A_4 bit 1 is still offered
                    ' alongside it.
                    ComboOutputsHIGHIACGetMask = CInt(ComboOutputsHIGHIACGetMask + (2 ^ 23))
                End If
            ' Bit 1 without the booster additions that the CT_ROGOWSKY_RATIO case applies.
            Case structures.MODULE_ID.CT_LOW_POWER_RATIO
                ComboOutputsHIGHIACGetMask = (2 ^ 1)

            ' Both VT ratio modules use the voltage bits 13, 14 and 15.
            Case structures.MODULE_ID.VT_RATIO, structures.MODULE_ID.VT_RATIO_ELECTRONICS
                '   13                300V
                '   14                60V
                '   15                30V
                ComboOutputsHIGHIACGetMask = (2 ^ 13 + 2 ^ 14 + 2 ^ 15)
            Case structures.MODULE_ID.VT_BURDEN
                ' Bits 16 and 17 only, so idx 0 gives range 16 and idx 1 gives range 17.
                ComboOutputsHIGHIACGetMask = (2 ^ 16 + 2 ^ 17)

            Case structures.MODULE_ID.VT_VOLTAGE_WITHSTAND
                '  13                300V
                '   14                60V
                '   15                30V
                ComboOutputsHIGHIACGetMask = (2 ^ 13 + 2 ^ 14 + 2 ^ 15)

            ' Single bit 13, a one-entry list.
            Case structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
                '   13                300V
                ComboOutputsHIGHIACGetMask = (2 ^ 13)

            ' Every tangent-delta module listed here gets bit 0 alone.
            Case structures.MODULE_ID.TANGENT_DELTAAUTO, structures.MODULE_ID.CT_TANGENT_DELTAAUTO, structures.MODULE_ID.VT_TANGENT_DELTAAUTO, structures.MODULE_ID.PT_TANGENT_DELTAAUTO, structures.MODULE_ID.CB_TANGENT_DELTAAUTO
                '	1 Impose X-AMPL 10 also for 10.000 pf
                ComboOutputsHIGHIACGetMask = (2 ^ 0)

            ' Bits 6 and 10: idx 0 maps to range 6 and idx 1 to range 10, because decoding runs in
            ' ascending bit order whatever order the terms are written in.
            Case structures.MODULE_ID.PT_WINDING_RESISTANCE
                '0    X-AMPL
                '    10		  1A
                ComboOutputsHIGHIACGetMask = 2 ^ 10 + 2 ^ 6

            Case structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                ' Bit 19 is fixed here rather than tied to HW_ExtBUXType, giving idx 0, 1 and 2
                ' the ranges 6, 10 and 19.
                ComboOutputsHIGHIACGetMask = 2 ^ 6 + 2 ^ 10 + 2 ^ 19

            ' Bit 15 only.
            Case structures.MODULE_ID.PT_RATIO
                '0    X-AMPL
                ComboOutputsHIGHIACGetMask = (2 ^ 15)

            ' Bits 15, 16 and 17, decoded as idx 0, 1 and 2 in ascending order.
            Case structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                '0    X-AMPL
                ComboOutputsHIGHIACGetMask = 2 ^ 17 + 2 ^ 16 + 2 ^ 15

            ' Bits 13 and 21 give a two-entry list: idx 0 maps to 13 and idx 1 maps to 21.
            Case structures.MODULE_ID.PT_NO_LOAD_CURRENT
                '0    X-AMPL
                '  13                300V
                '   21              70V
                ComboOutputsHIGHIACGetMask = (2 ^ 13 + 2 ^ 21)

            ' Both modules use the voltage bits 13, 14 and 15.
            Case structures.MODULE_ID.PT_VOLTAGE_WITHSTAND, structures.MODULE_ID.PT_MAGNETICUNBALANCE
                '  13                300V
                '   14                60V
                '   15                30V
                ComboOutputsHIGHIACGetMask = (2 ^ 13 + 2 ^ 14 + 2 ^ 15)

            Case Else
                ' Unlisted modules get bit 0, so their combo decodes idx 0 to range 0 and any
                ' other index goes to the assert path of GetOutputHIGHIAC.
                ComboOutputsHIGHIACGetMask = 2 ^ 0
        End Select

    End Function

#End Region

#Region "Taps"

    ''' <summary>
    ''' Fills 50 items labeled 1 to 50, so item k-1 stands for tap number k; the renaming overloads
    ''' rely on this.
    ''' </summary>
    Public Sub LoadComboTapsBase(ByRef MyCombo As ComboBox)
        Dim idx As Integer
        With MyCombo.Items
            .Clear()
            For idx = 0 To 49
                .Add(CStr(idx + 1))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the plain numbered list, then restores the previous selection if it is 0 to 49 and
    ''' otherwise selects the first tap.
    ''' </summary>
    Public Sub LoadComboTaps(ByRef MyCombo As ComboBox)
        Dim oldIdx As Integer
        oldIdx = MyCombo.SelectedIndex
        LoadComboTapsBase(MyCombo)
        If oldIdx > -1 And oldIdx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = oldIdx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds the numbered list, then replaces the label of each tap in the first header with its
    ''' name. Only header(0) is read, and a null or empty array leaves the numbers.
    ''' </summary>
    Public Sub LoadComboTaps(ByRef MyCombo As ComboBox, ByVal header() As STSPrint.structures.struct_CT_HEADER)
        Dim oldIdx As Integer
        oldIdx = MyCombo.SelectedIndex
        LoadComboTapsBase(MyCombo)

        If IsNothing(header) = False Then
            If header.Length > 0 Then
                Dim tap As STSPrint.structures.struct_CTTAP
                For Each tap In header(0).Taps
                    ' Tap numbers must lie in 1 to 50 to address an existing item. A named tap 3
                    ' replaces the label at index 2, and the item count stays 50.
                    MyCombo.Items(tap.Number - 1) = tap.Name
                Next
            End If
        End If

        ' Renaming does not change the list length, so a previous index of 0 to 49 is kept.
        If oldIdx > -1 And oldIdx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = oldIdx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' PT variant: names come from the first header's DETC or OLTC taps, whichever is present on
    ''' the requested winding side.
    ''' </summary>
    Public Sub LoadComboTaps(ByRef MyCombo As ComboBox, ByVal type As STSPrint.structures.PT_WINDING_SIDE, ByVal header() As STSPrint.structures.struct_PT_HEADER)
        Dim oldIdx As Integer
        oldIdx = MyCombo.SelectedIndex
        LoadComboTapsBase(MyCombo)


        If IsNothing(header) = False Then
            If header.Length > 0 Then
                ' DETC is checked first, so when both changers sit on this side only the DETC
                ' names are applied. OLTC names are used only when DETC is absent or on another
                ' side.
                If header(0).DETCpresent AndAlso header(0).DETCside = type Then
                    Dim tap As STSPrint.structures.struct_PTTAP
                    For Each tap In header(0).DETCtaps
                        MyCombo.Items(tap.Number - 1) = tap.Name
                    Next

                ElseIf header(0).OLTCpresent AndAlso header(0).OLTCside = type Then
                    Dim tap As STSPrint.structures.struct_PTTAP
                    For Each tap In header(0).OLTCtaps
                        ' Uses the same mapping of 1-based tap Number to 0-based item index as the
                        ' CT overload.
                        MyCombo.Items(tap.Number - 1) = tap.Name
                    Next
                End If
            End If
        End If

        If oldIdx > -1 And oldIdx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = oldIdx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

#End Region

End Module
End Namespace
