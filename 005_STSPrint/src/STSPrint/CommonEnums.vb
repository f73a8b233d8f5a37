' Declares the numeric option sets shared across the printing code for instrument settings, test
' pages, measurement ranges, attached devices and languages, and turns a polarity result into
' display text. Every enum except enum_STCSPLUS and STS_STCSTYPE_DEVICES takes implicit values
' counting up from zero in declaration order, so a member's number is its position and reordering
' shifts every later member. Trailing HOWMANY-style members therefore equal the count of members
' before them. GetPolarityString is the only executable code; it picks an entry from the
' MDMessages message table by polarity. Option Compare Text makes string = and Like comparisons in
' this file case-insensitive, though none appear here.
Option Compare Text
Namespace STSPrint
Public Module CommonEnums
#Region "SW info menu"
    Enum SWINFO_TEMPERATURE
        CELSIUS
        FAHRENHEIT
    End Enum
    Enum SWINFO_PHASE_NOTATION
        ABC_
        RST_
        RYB_
        UVW_
    End Enum
    Enum SWINFO_DATE_AND_TIME_FORMAT
        YEAR_MONTH_DAY
        MONTH_DAY_YEAR
        DAY_MONTH_YEAR
    End Enum
    Enum SWINFO_PF_VALUE
        PERCENTAGE
        ABSOLUTE
    End Enum
    Enum SWINFO_PF_NAMING
        PF
        DF
        TANDELTA
    End Enum
    ''' <summary>
    ''' Marked not CLS-compliant because member names start with an underscore, which CLS naming
    ''' rules disallow; the other enums carrying this attribute have it for the same reason.
    ''' </summary>
    <CLSCompliant(False)> _
    Enum SWINFO_LINEFREQ
        _16_7
        _50
        _60
    End Enum
    Enum SWINFO_PF_BANDWIDTH
        BAND_05HZ
        BAND_1HZ
        BAND_2HZ
        ''' <summary>
        ''' HOWMANY_ is 3, one past BAND_2HZ at 2; a band inserted above it raises that count.
        ''' </summary>
        HOWMANY_
    End Enum
#End Region
#Region "TAPS PT MENU"
    Enum PT_TAPTYPE
        NONE_
        MANUAL_
        OLTC_
        DETC_
    End Enum
    <CLSCompliant(False)> _
    Enum PT_TAPPHASE
        NONE_
        _3PHASE_
    End Enum
    Enum PT_RATIOTYPE
        HV_LV_
        HV_T_
    End Enum
    Enum enum_PTBUSHINGS
        BUSH_HVA_
        BUSH_HVB_
        BUSH_HVC_
        BUSH_HVN_
        BUSH_LVA_
        BUSH_LVB_
        BUSH_LVC_
        BUSH_LVN_
        BUSH_TA_
        BUSH_TB_
        BUSH_TC_
        BUSH_TN_
    End Enum
#End Region
#Region "FAST TESTS-TAPS PAGE"
    Enum TRANSFORMERTYPE
        NO_ATR_
        ATR_
        PT_
        CT_
        TD_3_PHASE_
        TAPS_
    End Enum
#End Region
    Enum POLARITY_
        OK_
        KO_
        NOT_VALID_
    End Enum
    Enum POL_DETECTION
        DETECTOR_
        IN_10A_
        IN_300V_
    End Enum
    Enum NOMINAL_VOLTAGE
        LN_
        LL_
        OD_
    End Enum
    Enum RATIO_TYPE
        RATIOV_
        RATIOELECTRONIC_
    End Enum
    Enum RAMP_TYPE
        AMPLITUDE_
        FREQUENCY_
    End Enum
    Enum EXTERNAL_V
        V_300V_
        V_3V_
    End Enum
    Enum BUX_FEEDBACK
        V_10V_
        V_3V_
    End Enum

#Region "CONF BINARY PAGE"

    Enum BINARY_STATUS
        NORM_OPEN_
        NORM_CLOSE_
    End Enum
    Enum BINARY_TRIP
        TRIP_
        RESET_
    End Enum
    <CLSCompliant(False)> _
    Enum BINARY_TYPE
        DRY_
        TTL5V_
        _24V_
        _48V_
        _110V_
    End Enum
#End Region
#Region "MANUAL MEASURE"
    ''' <summary>
    ''' OFF_ is 0, so a field of this type that was never assigned reads as OFF_.
    ''' </summary>
    Enum MANMEASURE_CALC
        OFF_
        TRIGGER_
        RATIO1_
        RATIO5_
        DIFF_
        AC_Z_
        AC_RX_
        DC_R_
        AC_P_
        AC_Q_
        AC_S_
        DC_P_
        RsLs_
        RpCp_
    End Enum
    Enum MANMEASURE_MEASURE
        INVAC300V_
        INVAC300V_DC_
        INVAC3V_
        INVAC3V_DC_
        OUTVAC_
        INIAC_
        INIDC_
        INVAC_
        INVDC_
        OUTIAC_
        OUTIAC_2KV_
        OUTIDC_
        FIN_VAC300V_
        FIN_VAC3V_
        FIN_IAC_
        FOUT_
        OUTIAC_3KA_
        REFERENCE
        OUT32AVARIAC
        OUT250VVARIAC
        OUT6A
        OUTV_TD_12KV_
        OUTI_TD_12KV_
        ''' <summary>
        ''' HOWMANY_ is 23, the number of measures above it; members added after it would break that
        ''' equality.
        ''' </summary>
        HOWMANY_
    End Enum
    Enum MANMEASURE_TRIGGER
        OFF_
        BINARY_
        SEL10A_MORETHAN_
        SEL10A_LESSTHAN_
        SEL10V_MORETHAN_
        SEL10V_LESSTHAN_
        SEL3V_MORETHAN_
        SEL3V_LESSTHAN_
        SEL300V_MORETHAN_
        SEL300V_LESSTHAN_
        SELOUTCURR_MORETHAN_
        SELOUTCURR_LESSTHAN_
        SELOUTVOLT_MORETHAN_
        SELOUTVOLT_LESSTHAN_
        OVERLOAD_
    End Enum
#End Region
#Region "MANUAL SEQUENCER"
    ''' <summary>
    ''' Same calculations as MANMEASURE_CALC but without TRIGGER_, so shared names differ in number:
    ''' RATIO1_ is 2 there and 1 here. A plain integer cast between the two enums lands on the wrong
    ''' member.
    ''' </summary>
    Enum MANSEQUENCER_CALC
        OFF_
        RATIO1_
        RATIO5_
        DIFF_
        AC_Z_
        AC_RX_
        DC_R_
        AC_P_
        AC_Q_
        AC_S_
        DC_P_
        RsLs_
        RpCp_
    End Enum
    ''' <summary>
    ''' Shorter than MANMEASURE_MEASURE because the DC and extra output variants are absent, so
    ''' INVAC3V_ is 1 here but 2 there; their values are not interchangeable.
    ''' </summary>
    Enum MANSEQUENCER_MEASURE
        INVAC300V_
        INVAC3V_
        OUTVAC_
        INIAC_
        INIDC_
        INVAC_
        INVDC_
        OUTIAC_
        OUTIDC_
        FIN_VAC300V_
        FIN_VAC3V_
        FIN_IAC_
        FOUT_
    End Enum
    Enum MANSEQUENCER_TRIGGER
        OFF_
        BINARY_
        IOUT_MORETHAN_
        IOUT_LESSTHAN_
        VAC_MORETHAN_
        VAC_LESSTHAN_
        OVERLOAD_
    End Enum
#End Region
#Region "RANGES"
    Enum RANGE_INPUTS
        OFF_
        ACDC_10A_
        AC_V1_300V_
        AC_V1_30V_
        AC_V1_3V_
        AC_V1_03V_
        AC_V2_3V_
        AC_V2_03V_
        AC_V2_003V_
        DC_10V_
        DC_1_
        DC_01V_
        DC_001_
    End Enum
    Enum RANGE_OUTPUTS
        OFF_
        AC_800A_
        AC_600A_
        AC_400A_
        AC_300A_
        AC_200A_
        DC_400A_
        DC_300A_
        DC_200A_
        DC_100A_
        DC_6A_
        AC_6A_
        AC_3A_
        AC_2kV_
        AC_1kV_
        AC_500V_
        AC_140V_
        AC_70V_
        DC_2WIRE
        EXT_3000A_
        EXT_2000A_
        TD_12KV_
        EXT_5000A_
        EXT_7000A_
        EXT_5000A_2
        EXT_5000A_4
        ''' <summary>
        ''' HOWMANY_ is 26, because OFF_ is 0 and EXT_5000A_4 is 25.
        ''' </summary>
        HOWMANY_
    End Enum
    Enum RANGE_STLG
        AC_11A_
        AC_22A_
        AC_35A_
        AC_55A_
        AC_105_
        AC_11OVER_
        AC_22OVER_
        AC_35OVER_
        AC_55OVER_
        AC_105OVER_
        BROKEN_
        ''' <summary>
        ''' BROKEN_ is 10, so HOWMANY_ is 11.
        ''' </summary>
        HOWMANY_
    End Enum
#End Region
#Region "WINDINGS"
    Enum GGSOIL_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
    End Enum
    Enum GGEARTH_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
    End Enum
    Enum GGEARTH_300VINPUT
        DIRECT_
        VIA_STLG_
    End Enum
    Enum STEPANDTOUCH_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
    End Enum
    Enum LINEIMPEDANCE_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
    End Enum
    Enum WINDINGS_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
        CURVE_CHART_OLTC_
        CURVE_RATIOS_
    End Enum
    Enum CTEXC_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
    End Enum
    Enum CTEXC_TEST_MODE
        TEST_CHART_
        TEST_TABLE_
    End Enum
    Enum CTROGOWSKI_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
    End Enum
#End Region 'windings

#Region "STS"
    Enum STS_EXTDEVICE
        NODEVICE_
        TD5000_
        STCS_
        BUX3000_
    End Enum

    Enum enum_STCSPLUS
        ''' <summary>
        ''' NOPORT is pinned at 0, so STCS and STDE follow as 1 and 2.
        ''' </summary>
        NOPORT = 0
        STCS
        STDE
    End Enum

    Enum STS_STCSTYPE_DEVICES
        ''' <summary>
        ''' Values are explicit and sparse: 2, 5, 6 and 7 have no name. Casting one of those
        ''' integers yields a value whose ToString is the bare number.
        ''' </summary>
        NO_STCS = -1
        STCS_BOOT = 0
        STCS_MAIN = 1
        STCSPLUS_BOOT = 3
        STCSPLUS_MAIN = 4
        STDE_MAIN = 8
        STDE_BOOT = 9
    End Enum

    Enum LANGUAGES
        ENGLISH
        ITALIAN
        GERMAN
        FRENCH
        SPANISH
        RUSSIAN
        CHINESE
        CHINESETRAD
        PORTUGUESE
        POLISH
        BRAZILIAN
        TURKISH
        KOREAN
        BULGARIAN
        CROATIAN
        ''' <summary>
        ''' HOWMANY is 15, one past CROATIAN at 14; a new language must go above it for that to
        ''' hold.
        ''' </summary>
        HOWMANY
    End Enum
    Enum STSMODEL
        NOMODEL_
        STS5000_
        STS4000_
        STS3000_
        STS3000LIGHT_
        EKAM_
        TDX_
    End Enum
    Enum VERSION
        None
    End Enum
    Enum TD_DIAGNOSTIC_ERROR
        Nessuno
    End Enum
#End Region
#Region "Line impedance"
    Enum LINEIMPEDANCE_MEASTYPE
        PHASE_AB_
        PHASE_BC_
        PHASE_CA_
        PHASE_ABC_ON
        PHASE_ABC_OFF_
        PHASE_ABC_GND_
        ''' <summary>
        ''' HOWMANY is 6 here, while the two result enums below end at 8.
        ''' </summary>
        HOWMANY
    End Enum
    Enum LINEIMPEDANCE_CALCMEASTYPE
        ZA_
        ZB_
        ZC_
        ZE_
        Z1_
        Z0_
        ZM_
        Z0M_
        HOWMANY
    End Enum
    Enum LINEIMPEDANCE_RESULTTYPE
        KE_
        RERL_
        XEXL_
        K0_
        KLM_
        RMRL_
        XMXL_
        K0M_
        HOWMANY
    End Enum
#End Region

    Enum CTROGOWSKI_MEASTYPE
        SINGLE_
        STABILITY_
        HOWMANY
    End Enum

    Enum enum_CTROGOWSKI_YAXIS
        V100ERR_
        FIVSEC_
    End Enum

#Region "DIFFERENTIAL CT"
    Enum CT_EXT_MEAS
        I_2KV_
        I_10AIN_
    End Enum
    Enum CT_EXT_STANDARD
        ANSI30_
        ANSI45_
        IEC_BS_
    End Enum
#End Region

    ''' <summary>
    ''' _NOPOW_ sits mid-list at 7, so the supplies after it continue from 8 rather than restarting.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Enum enum_SUPPLIES
        _15VPlus_VCm
        _15VMinus_Vcm
        _3V3
        _5VANminus
        _5VANHVminus
        _12V_Serv
        _12V_RELE
        _NOPOW_
        _15V_300
        _5V_300
        _15V_10V
        _5V_10V
        _30V_Bin
        _5V_10A
    End Enum
    Enum PTSHORTZ_TYPE
        HV_LV_
        LV_HV_
        HV_T_
        LV_T_
    End Enum


    Enum PTSHORTZ_MEASTYPE
        PERPHASE_A_
        PERPHASE_B_
        PERPHASE_C_
        THREEPHASE_A_
        THREEPHASE_B_
        THREEPHASE_C_
        ''' <summary>
        ''' HOWMANY is 6, covering the three per-phase and three three-phase entries.
        ''' </summary>
        HOWMANY
    End Enum

    Enum PTSHORTZ_CURVE_MODE
        CURVE_CHART_
        CURVE_TABLE_
    End Enum
    ''' <summary>
    ''' Maps each polarity to a fixed index in the shared message table: OK_ reads entry 94, KO_
    ''' entry 95 and NOT_VALID_ entry 249.
    ''' </summary>
    Function GetPolarityString(ByVal pol As POLARITY_) As String
        Select Case pol
            Case POLARITY_.KO_
                Return MDMessages.Messages.messages(95)
            Case POLARITY_.OK_
                Return MDMessages.Messages.messages(94)
            Case POLARITY_.NOT_VALID_
                Return MDMessages.Messages.messages(249)
            ' An integer outside 0 to 2 cast to POLARITY_, such as 3, ends up here and gets the
            ' same entry as KO_.
            Case Else
                Return MDMessages.Messages.messages(95)
        End Select
    End Function
#Region "Procedures"
#End Region
End Module
End Namespace
