Option Compare Text
Option Explicit On

''' <summary>
''' Dim inside a Structure declares a Public field, so XmlSerializer writes every field under its
''' own name unless an Xml attribute names it otherwise. XmlSerializer writes enum members by name,
''' so renaming a field or an enum member changes the stored XML. Reordering enum members changes
''' their integer values instead.
''' </summary>
Namespace STSPrint
''' <summary>
''' Holds the program's shared data model as value-type structures and enums: instrument settings
''' and hardware state, a test plan, and the settings, measurements and results of each kind of
''' test, plus a few module-level instances and label helpers. Structures that carry an OrdinalKey
''' implement IComparable by comparing that key alone, so arrays of them sort into key order. Those
''' with a Clone method build a new instance by copying fields, or whole parts through their own
''' Clone. Array fields are copied with Array.Clone, which copies the elements but shares any arrays
''' nested inside them, so how deep a copy goes differs from type to type. Many fields carry
''' XmlSerializer attributes that fix element names, which makes field and enum names part of the
''' stored file format. struct_Testplan's key methods need the key array allocated first, and
''' structExecMsg needs SetCodes before SetMessage.
''' </summary>
Public Module structures
#Region "Common Structures"
    'vb6 -> structextinst
    Public Structure ratio
        ''' <summary>
        ''' ratio has no methods and only two value-type fields, so a plain assignment gives a full
        ''' copy that shares nothing with the original. A new instance starts with value 0.0 and
        ''' index 0.
        ''' </summary>
        Dim value As Double
        Dim index As Integer
    End Structure

    ''' <summary>
    ''' Validity of the result
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum VALIDITY_
        ''' <summary>
        ''' These are the only two members, VALID_ at 0 and NOT_VALID_ at 1. An enum field does not
        ''' restrict what it stores, so an Integer outside 0 and 1 cast into Validity is kept as is
        ''' and matches neither name.
        ''' </summary>
        VALID_ = 0 'valid
        NOT_VALID_
    End Enum

    ''' <summary>
    ''' Pass/fail of the result
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PASSFAIL_
        ''' <summary>
        ''' PASS_ is 1 and FAIL_ is 2 by position. EVALUATED_ puts OK_ at 1, MIDDLE_ at 2 and KO_ at
        ''' 3, so converting a PASSFAIL_ into EVALUATED_ by its number turns PASS_ into OK_ but
        ''' turns FAIL_ into MIDDLE_, not KO_.
        ''' </summary>
        UNDETERMINED_ = 0 'pass/fail of the result
        PASS_
        FAIL_
    End Enum

    ''' <summary>
    ''' Result structure, gives the opportunity to know if a result is valid, and
    ''' if is passed or failed.
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure Result
        ''' <summary>
        ''' Both VALIDITY_ and PASSFAIL_ put VALID_ and UNDETERMINED_ at 0. A Result that was never
        ''' assigned therefore reads as valid with undetermined pass/fail.
        ''' </summary>
        Dim Validity As VALIDITY_
        Dim PassFail As PASSFAIL_
    End Structure

    ''' <summary>
    ''' XmlRoot names the root element only when this structure is the top object given to
    ''' XmlSerializer. Each compensation table is written under its own list element name.
    ''' </summary>
    <Xml.Serialization.XmlRoot("BELLATRO_STS_TDCOMPENSATIONS_DB")> Public Structure structTDCompensations
        <Xml.Serialization.XmlArray("RBPCompensationList")> <Xml.Serialization.XmlArrayItem("RBPCompensation")> Dim RBP As struct_Compensations
        <Xml.Serialization.XmlArray("RIPCompensationList")> <Xml.Serialization.XmlArrayItem("RIPCompensation")> Dim RIP As struct_Compensations
        <Xml.Serialization.XmlArray("OIPCompensationList")> <Xml.Serialization.XmlArrayItem("OIPCompensation")> Dim OIP As struct_Compensations
        <Xml.Serialization.XmlArray("WindingCompensationList")> <Xml.Serialization.XmlArrayItem("WindingCompensation")> Dim Winding As struct_Compensations
    End Structure

    Public Structure structDatabaseIEC61850
        ''' <summary>
        ''' fSampling, NumSamples, FFT_512 and RMSValue are independent numbers. Nothing in this
        ''' structure computes any of them from Samples or checks that they agree with it, so
        ''' NumSamples can differ from the length of Samples.
        ''' </summary>
        Dim fSampling As Double
        ''' <summary>
        ''' The date and the time are kept as two separate strings rather than one DateTime. Their
        ''' text format is whatever the code that fills them writes, and both are Nothing in a new
        ''' instance.
        ''' </summary>
        Dim LogDate As String
        Dim LogTime As String
        Dim NumSamples As Integer
        Dim FFT_512 As Double
        Dim RMSValue As Double
        ''' <summary>
        ''' Samples is an array reference, so assigning one structDatabaseIEC61850 to another leaves
        ''' both pointing at the same array, and a write through either shows in both. A new
        ''' instance holds Nothing here, so the array has to be allocated before any element is
        ''' written.
        ''' </summary>
        Dim Samples() As Double
    End Structure

    Public Structure StandardOutput
        ''' <summary>
        ''' StandardOutput holds five Doubles and nothing else. Assigning it copies every value, and
        ''' a new one starts with all five at 0.0.
        ''' </summary>
        Dim Amplitude As Double
        Dim Frequency As Double
        Dim Gradient As Double
        Dim Phase As Double
        Dim Offset As Double
    End Structure

    Public Enum enumLIMITS_MODE
        ''' <summary>
        ''' Both struct_CURVE_LIMITS and struct_COMPENSATION_LIMITS use this enum. INTERPOLATE_ is
        ''' 0, so a limit entry whose mode was never set reads as INTERPOLATE_, not LIMIT_.
        ''' </summary>
        INTERPOLATE_ = 0
        LIMIT_
    End Enum

    Public Structure struct_CURVE_LIMITS
        ''' <summary>
        ''' Each curve limit pairs a value with a frequency and a mode. Nothing here sorts entries
        ''' by freq or rejects two entries with the same freq.
        ''' </summary>
        Dim value As Double
        Dim freq As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    Public Structure struct_COMPENSATION_LIMITS
        ''' <summary>
        ''' This has the same three-field layout as struct_CURVE_LIMITS, with temp where that one
        ''' has freq. struct_Compensations holds an array of these, so one compensation table is a
        ''' list of value, temp and mode triples.
        ''' </summary>
        Dim value As Double
        Dim temp As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    Public Structure struct_Compensations
        ''' <summary>
        ''' limits is Nothing in a new struct_Compensations. XmlSerializer writes the array as a
        ''' CompensationList element holding one Compensation element per entry. Each entry has
        ''' value, temp and mode child elements, and mode is written by its member name.
        ''' </summary>
        <Xml.Serialization.XmlArray("CompensationList")> <Xml.Serialization.XmlArrayItem("Compensation")> Dim limits() As struct_COMPENSATION_LIMITS
    End Structure

    Public Enum TDTESTTYPE
        ''' <summary>
        ''' Values follow position, from CUSTOM_ at 0 to REACTOR_CA_ at 25, so the enum has 26
        ''' members. Each bushing group takes four consecutive values in R, S, T, N order. For
        ''' example, PT_HV_BUSHING_R_ to PT_HV_BUSHING_N_ are 7 to 10, and the LV group starts at
        ''' 11.
        ''' </summary>
        CUSTOM_ = 0
        CT_
        VT_
        CB_
        PT_HV_WINDING_
        PT_LV_WINDING_
        PT_T_WINDING_
        PT_HV_BUSHING_R_
        PT_HV_BUSHING_S_
        PT_HV_BUSHING_T_
        PT_HV_BUSHING_N_
        PT_LV_BUSHING_R_
        PT_LV_BUSHING_S_
        PT_LV_BUSHING_T_
        PT_LV_BUSHING_N_
        PT_T_BUSHING_R_
        PT_T_BUSHING_S_
        PT_T_BUSHING_T_
        PT_T_BUSHING_N_
        PT_OIL_
        REACTOR_A_
        REACTOR_B_
        REACTOR_C_
        REACTOR_AB_
        REACTOR_BC_
        REACTOR_CA_
    End Enum
    Public Enum TDTYPE
        L_ = 0
        C_
    End Enum

    Public Enum TDCAPACITANCE
        ''' <summary>
        ''' Values run from CUSTOM_ at 0 to LARGECAP_ at 29, so there are 30 members. PT_OIL_ here
        ''' is 27, while TDTESTTYPE.PT_OIL_ is 19. A TDCAPACITANCE and a TDTESTTYPE that share a
        ''' member name do not share its number, so converting between them through an Integer does
        ''' not keep the name.
        ''' </summary>
        CUSTOM_ = 0
        CT_C1_
        CT_C2_
        VT_C_
        CB_A_
        CB_B_
        PT_WINDING_CH_
        PT_WINDING_CHL_
        PT_WINDING_CH_CHL_
        PT_WINDING_CHT_
        PT_WINDING_CH_CHT_
        PT_WINDING_CHL_CHT_
        PT_WINDING_CH_CHL_CHT_
        PT_WINDING_CL_
        PT_WINDING_CL_CHL_
        PT_WINDING_CLT_
        PT_WINDING_CL_CLT_
        PT_WINDING_CHL_CLT_
        PT_WINDING_CL_CHL_CLT_
        PT_WINDING_CT_
        PT_WINDING_CT_CHT_
        PT_WINDING_CT_CLT_
        PT_WINDING_CHT_CLT_
        PT_WINDING_CT_CHT_CLT_
        PT_BUSHING_C1_
        PT_BUSHING_C2_
        PT_BUSHING_HOTCOLLAR_
        PT_OIL_
        REACT_C_
        LARGECAP_
    End Enum

    Public Enum TDTESTSWEEP
        ''' <summary>
        ''' NONE_ is 0, so a struct_TDTestsAuto whose Sweep was never set reads as NONE_. VOLTAGE_
        ''' and FREQUENCY_ follow at 1 and 2.
        ''' </summary>
        NONE_ = 0
        VOLTAGE_
        FREQUENCY_
    End Enum

    Public Enum TD_CURVE_MODE
        ''' <summary>
        ''' CURVE_CHART_ is 0 and CURVE_TABLE_ is 1. A new struct_TANDELTAAUTO therefore holds
        ''' GraphMode CURVE_CHART_ until it is set.
        ''' </summary>
        CURVE_CHART_ = 0
        CURVE_TABLE_
    End Enum

    Public Enum enum_TDDOUBLEMEASURE
        ''' <summary>
        ''' NOTEST_ is 0 here, as it is in enum_TDMEASURE1 and enum_TDMEASURE2, so in all three
        ''' enums an unset value means NOTEST_. The other two members take 1 and 2.
        ''' </summary>
        NOTEST_ = 0
        QTEST_STEST_
        Z_FI_
    End Enum

    Public Enum enum_TDGRAPH_YAXIS
        ''' <summary>
        ''' CAPACITANCE_ is 0, so a new struct_TANDELTAAUTO holds GraphYAxis CAPACITANCE_ until it
        ''' is set.
        ''' </summary>
        CAPACITANCE_ = 0
        TANDELTA_
    End Enum

    Public Enum enum_TDMEASURE1
        NOTEST_ = 0
        TANDELTA_
        QF_
        COSFI_
        ''' <summary>
        ''' HOWMANY_ is last, so its value equals the number of members before it, here 4. New
        ''' members go above it to keep that true.
        ''' </summary>
        HOWMANY_
    End Enum

    Public Enum enum_TDMEASURE2
        NOTEST_ = 0
        PTEST_
        PQ_10kV_
        ''' <summary>
        ''' HOWMANY_ equals the member count before it, 3.
        ''' </summary>
        HOWMANY_
    End Enum

    Public Enum enum_TDMODES
        UST_A_ = 0
        UST_B_
        GST_
        GST_G_AB_
        GST_G_A_
        GST_G_B_
        UST_AB_
        CALIB_
        ''' <summary>
        ''' HOWMANY_ equals the number of modes before it, 8.
        ''' </summary>
        HOWMANY_
    End Enum

    Public Enum enum_TDWINDING
        ''' <summary>
        ''' HV_, LV_ and T_ take 0, 1 and 2 here, the same names and values as in PT_WINDING_SIDE
        ''' and PTMAGNETICBALANCE_WINDING. Converting between these three enums through an Integer
        ''' therefore keeps the member name.
        ''' </summary>
        HV_ = 0
        LV_
        T_
    End Enum

    Public Enum enum_INDUCTORS
        ''' <summary>
        ''' Values are one less than the count in the name: ONE_ is 0 and FOUR_ is 3. A new
        ''' struct_TANDELTAAUTO therefore has NumInductors ONE_.
        ''' </summary>
        ONE_ = 0
        TWO_
        THREE_
        FOUR_
    End Enum

    Public Enum BUSHING_TYPE
        ''' <summary>
        ''' The order here is RBP_ 0, OIP_ 1, RIP_ 2. structTDCompensations declares its tables as
        ''' RBP, RIP, OIP, so the enum order and the field order differ, and neither gives an index
        ''' into the other.
        ''' </summary>
        RBP_ = 0
        OIP_
        RIP_
    End Enum

    Public Enum BUSHINGS_
        ''' <summary>
        ''' The 12 members come in blocks of four per side, each in A, B, C, N order: HV_ takes 0 to
        ''' 3, LV_ takes 4 to 7 and T_ takes 8 to 11.
        ''' </summary>
        HV_A_ = 0
        HV_B_
        HV_C_
        HV_N_
        LV_A_
        LV_B_
        LV_C_
        LV_N_
        T_A_
        T_B_
        T_C_
        T_N_
    End Enum

    ''' <summary>
    ''' An identifier cannot start with a digit, hence the leading underscore. A name that starts
    ''' with an underscore is not CLS-compliant, so the enum is marked CLSCompliant(False). Every
    ''' public field of this type needs the same mark.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Enum CHANNELS
        _10A = 0
        _10V
        _3V_AC
        _300V_AC
        _800A_AC
        _400A_DC
        _5A_ON2KV
        _2KV_AC
        _VARIAC_32A
        _VARIAC_250V
        _6A
        _3KA
        ''' <summary>
        ''' HOWMANY has the value 12, one past _3KA. New channels go above it.
        ''' </summary>
        HOWMANY
    End Enum

    Public Structure struct_numprop
        ''' <summary>
        ''' The three step sizes, the bounds and precision are independent fields. Nothing here
        ''' checks that min is below max or that stepfine, stepmedium and steplarge grow in that
        ''' order, and a new instance has all six at zero.
        ''' </summary>
        Dim stepfine As Double
        Dim stepmedium As Double
        Dim steplarge As Double
        Dim min As Double
        Dim max As Double
        Dim precision As Integer
    End Structure

    Public Structure struct_stepinfo
        ''' <summary>
        ''' struct_stepinfo holds 19 struct_numprop fields of six values each, 114 numbers in all.
        ''' Every one of them is a value type, so assigning a struct_stepinfo copies all of them.
        ''' </summary>
        Dim Frequency As struct_numprop
        Dim Angle As struct_numprop
        Dim Time As struct_numprop
        Dim Temperature As struct_numprop
        Dim Resistance As struct_numprop
        Dim HighVAC As struct_numprop
        Dim HighIAC As struct_numprop
        Dim HighIDC As struct_numprop
        Dim LowIAC As struct_numprop
        Dim LowIDC As struct_numprop
        Dim LowVAC70 As struct_numprop
        Dim LowVAC140 As struct_numprop
        Dim LowVDC As struct_numprop
        Dim PowerFactor As struct_numprop
        Dim Burden As struct_numprop
        Dim HighVACTanDelta As struct_numprop
        Dim Capacitance As struct_numprop
        Dim DissipationFactor As struct_numprop
        Dim BoosterIAC As struct_numprop
    End Structure

    Public Structure struct_tpinfo
        ''' <summary>
        ''' A new struct_tpinfo has loaded False, tplabel Nothing and both Integers at 0. Nothing
        ''' here keeps tpstepidx below tpnumsteps.
        ''' </summary>
        Dim loaded As Boolean
        Dim tplabel As String
        Dim tpstepidx As Integer
        Dim tpnumsteps As Integer
    End Structure

    Public Structure struct_ctvalues
        ''' <summary>
        ''' These are two plain Doubles, so a copy is independent and a new instance holds 0.0 in
        ''' both.
        ''' </summary>
        Dim v As Double
        Dim i As Double
    End Structure
#End Region

#Region "Common Enums"

    Public Structure structchannel
        ''' <summary>
        ''' channel is an array reference. The module-level m_measurelist holds elements of this
        ''' type, so copying an element out of m_measurelist copies valid but still shares that
        ''' element's channel array with the list.
        ''' </summary>
        Dim valid As Boolean
        Dim channel() As STSPrint.structures.structChannelDef
    End Structure
    Public Structure structChannelDef
        ''' <summary>
        ''' rms, angle, real and imag are four separate Doubles. Nothing here derives real and imag
        ''' from rms and angle or keeps the two forms in step, so each pair is only as consistent as
        ''' the code that writes it.
        ''' </summary>
        Dim rms As Double
        Dim angle As Double
        Dim real As Double
        Dim imag As Double
    End Structure

    <CLSCompliant(False)> _
    Public Enum CT_IEC_PROTECTION_CLASSES
        ''' <summary>
        ''' There are 16 members, _2P_ at 0 through _TPZ_ at 15. The four CT class enums all start
        ''' at 0, and struct_CT_HEADER.Class_ is a plain Integer, so a stored class number alone
        ''' does not say which of these enums it belongs to.
        ''' </summary>
        _2P_ = 0
        _3P_
        _4P_
        _5P_
        _10P_
        _2PR_
        _3PR_
        _5PR_
        _6PR_
        _10PR_
        _PS_
        _PX_
        _TPS_
        _TPX_
        _TPY_
        _TPZ_
    End Enum

    <CLSCompliant(False)> _
    Public Enum CT_IEC_MEASURING_CLASSES
        ''' <summary>
        ''' There are eight members, _01_ at 0 through _5_ at 7. The number in each name is not the
        ''' member's value, for example _1_ is 5.
        ''' </summary>
        _01_ = 0
        _02_
        _02S_
        _05_
        _05S_
        _1_
        _3_
        _5_
    End Enum

    <CLSCompliant(False)> _
    Public Enum CT_ANSI_MEASURING_CLASSES
        ''' <summary>
        ''' There are five members, _015_ at 0 through _12_ at 4.
        ''' </summary>
        _015_ = 0
        _015S_
        _03_
        _06_
        _12_
    End Enum

    <CLSCompliant(False)> _
    Public Enum CT_ANSI_PROTECTION_CLASSES
        ''' <summary>
        ''' There are four members, _C_ at 0 through _X_ at 3.
        ''' </summary>
        _C_ = 0
        _K_
        _T_
        _X_
    End Enum

    Public Enum CT_TYPE
        ''' <summary>
        ''' MEASURING_ is 0, so a new struct_CT_HEADER has CTType MEASURING_ until it is set.
        ''' </summary>
        MEASURING_ = 0
        PROTECTION_
    End Enum

    Public Enum CT_PHASE_
        ''' <summary>
        ''' VT, CT and CB headers use this enum, and so does GetPhaseName. PHASE_A, PHASE_B and
        ''' PHASE_C have the same names and values 0 to 2 as the first three members of PT_PHASE_.
        ''' </summary>
        PHASE_A = 0
        PHASE_B
        PHASE_C
    End Enum

    Public Structure struct_GG_TOLERANCES
        ''' <summary>
        ''' ChkResistance pairs with TolResistance, and ChkAll has no Tol partner. All three fields
        ''' are value types, so assigning the structure copies it fully.
        ''' </summary>
        Dim ChkAll As Boolean
        Dim ChkResistance As Boolean
        Dim TolResistance As Double
    End Structure

    Public Structure struct_CB_TOLERANCES
        ''' <summary>
        ''' These seven fields are ChkAll plus three Chk and Tol pairs for resistance, capacitance
        ''' and DF.
        ''' </summary>
        Dim ChkAll As Boolean
        Dim ChkResistance As Boolean
        Dim TolResistance As Double
        Dim ChkCapacitance As Boolean
        Dim TolCapacitance As Double
        Dim ChkDF As Boolean
        Dim TolDF As Double
    End Structure

    Public Structure struct_CT_TOLERANCES
        ''' <summary>
        ''' These 17 fields form Chk and Tol pairs, but ChkBurdenVA, ChkKneeV, ChkKneeI and
        ''' ChkResistance have no Tol partner, and neither does ChkAll. A new instance has every
        ''' flag False and every tolerance 0.0.
        ''' </summary>
        Dim ChkAll As Boolean
        Dim ChkRatio As Boolean
        Dim TolRatio As Double
        Dim ChkBurdenVA As Boolean
        Dim ChkBurdenCosFi As Boolean
        Dim TolBurdenCosFi As Double
        Dim ChkClamp As Boolean
        Dim TolClamp As Double
        Dim ChkPolarity As Boolean
        Dim TolPolarity As Double
        Dim ChkKneeV As Boolean
        Dim ChkKneeI As Boolean
        Dim ChkResistance As Boolean
        Dim ChkCapacitance As Boolean
        Dim TolCapacitance As Double
        Dim ChkDF As Boolean
        Dim TolDF As Double
    End Structure

    Public Structure struct_VT_TOLERANCES
        ''' <summary>
        ''' This has the same layout as struct_CT_TOLERANCES without the knee and resistance flags,
        ''' 14 fields in all.
        ''' </summary>
        Dim ChkAll As Boolean
        Dim ChkRatio As Boolean
        Dim TolRatio As Double
        Dim ChkBurdenVA As Boolean
        Dim ChkBurdenCosFi As Boolean
        Dim TolBurdenCosFi As Double
        Dim ChkClamp As Boolean
        Dim TolClamp As Double
        Dim ChkPolarity As Boolean
        Dim TolPolarity As Double
        Dim ChkCapacitance As Boolean
        Dim TolCapacitance As Double
        Dim ChkDF As Boolean
        Dim TolDF As Double
    End Structure

    Public Enum PT_PHASES
        ''' <summary>
        ''' ONE_ is 0 and THREE_ is 1, so the stored number is not the phase count its name gives. A
        ''' new PT_CONFIGURATION has PTPhase ONE_.
        ''' </summary>
        ONE_ = 0
        THREE_
    End Enum

    Public Enum PT_PHASE_
        ''' <summary>
        ''' The three single phases take 0 to 2 and the pairs AB, BC and CA take 3 to 5. The first
        ''' three match CT_PHASE_ in name and value.
        ''' </summary>
        PHASE_A = 0
        PHASE_B
        PHASE_C
        PHASE_AB
        PHASE_BC
        PHASE_CA
    End Enum

    Public Enum PT_TYPES
        ''' <summary>
        ''' There are four members, TWOWINDING_ at 0 through AUTOTRASFO3WIND_ at 3. A new
        ''' PT_CONFIGURATION therefore has PTType TWOWINDING_.
        ''' </summary>
        TWOWINDING_ = 0
        THREEWINDING_
        AUTOTRASFO2WIND_
        AUTOTRASFO3WIND_
    End Enum

    Public Enum PT_WINDING_SIDE
        ''' <summary>
        ''' struct_TAP_CHANGER.side, the OLTC and DETC sides of struct_PT_HEADER, and the no-load,
        ''' demagnetizer and automatic winding tests use this enum. HV_ is 0, so each of those
        ''' fields starts at HV_.
        ''' </summary>
        HV_ = 0
        LV_
        T_
    End Enum

    Public Enum PT_MATERIAL_
        ''' <summary>
        ''' ALU_ is 0, so it is the value of any Material field that was never assigned.
        ''' </summary>
        ALU_ = 0
        CU_
    End Enum

    Public Enum TEMP_TYPE
        ''' <summary>
        ''' FAHRENHEIT_ is 0, so any TempType field that was never set reads as Fahrenheit.
        ''' </summary>
        FAHRENHEIT_ = 0
        CELSIUS_
    End Enum

    Public Structure struct_TransformerGroup
        ''' <summary>
        ''' NumberSecondary and NumberTertiary use GROUP_NUMBER_, whose members hold 0 to 11. A new
        ''' structure therefore has both numbers at _0_.
        ''' </summary>
        Dim Primary As Combos.GROUP_PRIMARY_
        Dim Secondary As Combos.GROUP_SECONDARY_
        Dim Tertiary As Combos.GROUP_TERTIARY_
        ''' <summary>
        ''' GROUP_NUMBER_ is marked non-compliant, so each field of that type carries
        ''' CLSCompliant(False) as well.
        ''' </summary>
        <CLSCompliant(False)> Dim NumberSecondary As GROUP_NUMBER_
        <CLSCompliant(False)> Dim NumberTertiary As GROUP_NUMBER_
    End Structure

    ''' <summary>
    ''' The structure contains GROUP_NUMBER_ fields through VectorGroup. It and every field typed as
    ''' PT_CONFIGURATION are marked CLSCompliant(False) for that reason.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Structure PT_CONFIGURATION
        Implements ICloneable

        Dim PTPhase As PT_PHASES
        Dim PTOnePhase As PT_PHASE_
        Dim PTType As PT_TYPES
        Dim NominalPower As Double
        Dim PrimaryVoltage As Double
        Dim SecondaryVoltage As Double
        Dim TertiaryVoltage As Double
        Dim VectorGroup As struct_TransformerGroup

        ''' <summary>
        ''' Copies every field one by one. All fields are value types, so the result equals a plain
        ''' assignment. The copy is returned boxed as Object and must be unboxed with DirectCast.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.PT_CONFIGURATION
            With temp
                .PTPhase = Me.PTPhase
                .PTOnePhase = Me.PTOnePhase
                .PTType = Me.PTType
                .NominalPower = Me.NominalPower
                .PrimaryVoltage = Me.PrimaryVoltage
                .SecondaryVoltage = Me.SecondaryVoltage
                .TertiaryVoltage = Me.TertiaryVoltage
                ' struct_TransformerGroup has exactly these five fields, so copying them one by
                ' one gives the same result as assigning VectorGroup whole.
                .VectorGroup.Primary = Me.VectorGroup.Primary
                .VectorGroup.Secondary = Me.VectorGroup.Secondary
                .VectorGroup.Tertiary = Me.VectorGroup.Tertiary
                .VectorGroup.NumberSecondary = Me.VectorGroup.NumberSecondary
                .VectorGroup.NumberTertiary = Me.VectorGroup.NumberTertiary
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_RESISTANCE_Results
        ''' <summary>
        ''' Each *_Results structure from here on holds only Result fields, one or more per test.
        ''' Assigning one copies every Result inside it, so a Clone method that copies
        ''' ResultValidity whole and one that copies it field by field give the same copy.
        ''' </summary>
        Dim Resistance As Result
    End Structure

    Public Structure struct_PT_WINDING_results
        Dim Resistance As Result
    End Structure

    Public Structure struct_CT_WINDING_results
        Dim Resistance As Result
    End Structure

    Public Structure struct_CT_WITHSTAND_results
        Dim Current As Result
    End Structure

    Public Structure struct_CTPOL_Results
        Dim Polarity As Result
    End Structure
    Public Structure struct_CT_EXCITATION_Results
        Dim KneeVoltage As Result
        Dim KneeCurrent As Result
    End Structure
    Public Structure struct_CT_RATIOI_Results
        Dim Ratio As Result
        Dim Polarity As Result
        Dim Burden As Result
        Dim PowerFactor As Result
    End Structure
    Public Structure struct_CT_RATIOV_Results
        Dim Ratio As Result
        Dim Polarity As Result
    End Structure
    Public Structure struct_CT_BSS_Results
        Dim Burden As Result
        Dim PowerFactor As Result
    End Structure
    Public Structure struct_CT_ROGOWSKI_Results
        Dim VoltageError As Result
        Dim Polarity As Result
    End Structure
    Public Structure struct_CT_IEC9_Results
        Dim Ratio As Result
        Dim Polarity As Result
    End Structure
    Public Structure struct_CT_LOWPOWER_Results
        Dim Ratio As Result
        Dim Polarity As Result
    End Structure

    Public Structure struct_VT_RATIO_Results
        Dim Ratio As Result
        Dim Polarity As Result
    End Structure

    Public Structure struct_VT_BURDEN_Results
        Dim Burden As Result
        Dim PowerFactor As Result
    End Structure

    Public Structure struct_PT_RATIO_Results
        Dim Ratio As Result
        Dim Polarity As Result
    End Structure

    Public Structure struct_GGEARTH_Results
        Dim EartRes As Result
    End Structure

    Public Structure struct_GGSOIL_Results
        Dim SoilRes As Result
    End Structure

    Public Structure struct_STEPANDTOUCH_Results
        Dim StepAndTouchRes As Result
    End Structure

    Public Enum EXECUTION_
        ''' <summary>
        ''' NOT_EXECUTED_ is 0, so a new struct_TestEval starts as not executed. Its evaluated field
        ''' starts as EVALUATED_.UNDETERMINED_.
        ''' </summary>
        NOT_EXECUTED_ = 0
        EXECUTING_
        EXECUTED_
        UNDETERMINED_
    End Enum
    Public Enum EVALUATED_
        UNDETERMINED_ = 0 'pass/fail of a single element of a test
        OK_
        MIDDLE_
        KO_
    End Enum

    Public Structure struct_TestEval
        ''' <summary>
        ''' struct_TestEval holds two strings, two enums and a DateTime. Strings are immutable, so
        ''' assigning a whole struct_TestEval gives a copy that no later edit of the original can
        ''' reach. The five-line Evaluation copies in the Clone methods below have the same effect
        ''' as that single assignment.
        ''' </summary>
        Dim automaticnote As String   'automatic note to add to the file report
        Dim usernote As String   'user note to add to the file report
        Dim evaluated As EVALUATED_
        Dim execution As EXECUTION_
        ''' <summary>
        ''' data is a DateTime, so a new struct_TestEval holds DateTime.MinValue here, not Nothing.
        ''' </summary>
        Dim data As DateTime
    End Structure

    Public Enum enum_EVALUATE
        ''' <summary>
        ''' The four OPT_ members take the values 0 to 3 in the same order as the EVALUATED_
        ''' members, and OK_ starts at 4.
        ''' </summary>
        OPT_UNDETERMINED_ = 0 'pass/fail of a single element of a test
        OPT_OK_
        OPT_MIDDLE_
        OPT_KO_
        OK_
        CANCEL_
        AUTOMATICNOTES_
        USERNOTES_
        ''' <summary>
        ''' HOWMANY_ is 8, one past USERNOTES_.
        ''' </summary>
        HOWMANY_
    End Enum

    Public Enum enum_MESSAGEBOX
        ''' <summary>
        ''' HOWMANY_ is 3, the number of button members before it.
        ''' </summary>
        BTN1_ = 0
        BTN2_
        BTN3_
        HOWMANY_
    End Enum

    Public Enum MESSAGEBOX_IMAGE_INDEX
        ''' <summary>
        ''' The four members take 0 to 3 in the order shown, and WARNING_ is the value of an unset
        ''' field.
        ''' </summary>
        WARNING_ = 0
        INFO_
        CRITICAL_
        LIFETHREAT_
    End Enum

    Public Enum TAP_IMAGE_INDEX
        ''' <summary>
        ''' The value encodes two flags: a header adds 2 and a TP adds 1. NOHEADER_NOTP_ is 0,
        ''' NOHEADER_TP_ is 1, HEADER_NOTP_ is 2 and HEADER_TP_ is 3, so the header flag and the TP
        ''' flag together give 2 + 1 = 3.
        ''' </summary>
        NOHEADER_NOTP_ = 0
        NOHEADER_TP_
        HEADER_NOTP_
        HEADER_TP_
    End Enum

    Public Enum NETWORK_IP_CONF
        ''' <summary>
        ''' DHCP is 0, so a default struct_NetworkIP is in DHCP mode with every address, subnet and
        ''' gateway part at 0.
        ''' </summary>
        DHCP = 0
        FIXEDIP
        ''' <summary>
        ''' HOWMANY is 2, one past FIXEDIP.
        ''' </summary>
        HOWMANY
    End Enum
    Public Structure struct_NetworkIP
        Implements ICloneable

        Dim Configuration As NETWORK_IP_CONF
        ''' <summary>
        ''' Each address part is a plain Integer. Nothing in this structure keeps it within 0 to
        ''' 255.
        ''' </summary>
        Dim IP1 As Integer
        Dim IP2 As Integer
        Dim IP3 As Integer
        Dim IP4 As Integer
        Dim Subnet1 As Integer
        Dim Subnet2 As Integer
        Dim Subnet3 As Integer
        Dim Subnet4 As Integer
        Dim Gateway1 As Integer
        Dim Gateway2 As Integer
        Dim Gateway3 As Integer
        Dim Gateway4 As Integer

        ''' <summary>
        ''' All 13 fields are copied, in a different order from their declaration. Every field is an
        ''' Integer or an enum, so the result equals a plain assignment of the structure.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_NetworkIP
            With temp
                .Configuration = Me.Configuration
                .Gateway1 = Me.Gateway1
                .Gateway2 = Me.Gateway2
                .Gateway3 = Me.Gateway3
                .Gateway4 = Me.Gateway4
                .IP1 = Me.IP1
                .IP2 = Me.IP2
                .IP3 = Me.IP3
                .IP4 = Me.IP4
                .Subnet1 = Me.Subnet1
                .Subnet2 = Me.Subnet2
                .Subnet3 = Me.Subnet3
                .Subnet4 = Me.Subnet4
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_complex
        ''' <summary>
        ''' value and phase are plain Doubles. struct_measures carries four of these, so each
        ''' measure row stores eight Doubles of this kind.
        ''' </summary>
        Dim value As Double
        Dim phase As Double
    End Structure

#End Region

#Region "Settings"
    'vb6 -> setautm
    Public Structure struct_board
        Implements ICloneable

        Dim BoardNum As String
        Dim Operator_ As String
        Dim PCBRev As String
        Dim PCBMod As String

        ''' <summary>
        ''' All four fields are strings and all four are copied. Strings are immutable, so this
        ''' gives the same result as assigning the structure, and the original and the copy cannot
        ''' affect each other.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_board
            With temp
                .BoardNum = Me.BoardNum
                .Operator_ = Me.Operator_
                .PCBMod = Me.PCBMod
                .PCBRev = Me.PCBRev
            End With

            Return temp
        End Function
    End Structure
    '//////////////////////////////////////////////////////////////////////
    '//                                                                  //
    '//  The following Structures are used in the SETTINGS Dialog Form   //
    '//                                                                  //
    '//////////////////////////////////////////////////////////////////////
    'vb6 -> setautm
    Public Structure struct_HWINFO
        Implements ICloneable

        Dim HW_Model As Integer
        Dim HW_FW As Integer
        Dim HW_Variac As Integer
        Dim HW_FPGA0 As Integer
        Dim HW_FPGA1 As Integer
        Dim HW_ExtBUX As Boolean
        Dim HW_ExtTD5000 As Boolean
        Dim HW_ExtSTCS As Boolean
        Dim HW_TimeOn As Integer
        Dim HW_TimeGen As Integer
        Dim HW_RemotePresent As Boolean
        Dim HW_RemotePressed As Boolean
        ''' <summary>
        ''' HW_XWB115xx is Nothing in a new instance. XmlSerializer writes it as an HWInfoBoardList
        ''' element with one HWInfoBoard element per board, each holding BoardNum, Operator_, PCBRev
        ''' and PCBMod.
        ''' </summary>
        <Xml.Serialization.XmlArray("HWInfoBoardList")> <Xml.Serialization.XmlArrayItem("HWInfoBoard")> Dim HW_XWB115xx() As struct_board
        Dim HW_ExtBUXType As RANGE_OUTPUTS
        Dim HW_ExtSTCSType As STS_STCSTYPE_DEVICES
        Dim HW_ExtSTCSFW As Integer

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_HWINFO
            With temp
                .HW_ExtBUX = Me.HW_ExtBUX
                .HW_ExtSTCS = Me.HW_ExtSTCS
                .HW_ExtTD5000 = Me.HW_ExtTD5000
                .HW_FPGA0 = Me.HW_FPGA0
                .HW_FPGA1 = Me.HW_FPGA1
                .HW_FW = Me.HW_FW
                .HW_Model = Me.HW_Model
                .HW_Variac = Me.HW_Variac
                .HW_TimeGen = Me.HW_TimeGen
                .HW_TimeOn = Me.HW_TimeOn
                .HW_RemotePresent = Me.HW_RemotePresent
                .HW_RemotePressed = Me.HW_RemotePressed
                ' Calling Clone on a Nothing array would throw, so the test comes first, and a
                ' Nothing array stays Nothing in the copy. The same guard appears before each
                ' Array.Clone in this module except the five bushing arrays of struct_PT_HEADER.
                If (Me.HW_XWB115xx Is Nothing) Then
                    .HW_XWB115xx = Nothing
                Else
                    ' struct_board holds only strings, which are immutable, so the cloned array is
                    ' fully independent.
                    .HW_XWB115xx = DirectCast(Me.HW_XWB115xx.Clone(), struct_board())
                End If
                .HW_ExtBUXType = Me.HW_ExtBUXType
                .HW_ExtSTCSType = Me.HW_ExtSTCSType
                .HW_ExtSTCSFW = Me.HW_ExtSTCSFW

            End With
            Return temp
        End Function
    End Structure
    'vb6 -> setautm
    Public Structure struct_HWDIAG
        Implements ICloneable

        ''' <summary>
        ''' The 27 DIAG_ readings are plain Integers. With VARIAC_Errors and DSP_Error1 the
        ''' structure has 29 fields.
        ''' </summary>
        Dim DIAG_T_XWB11510 As Integer
        Dim DIAG_T_Heatsink As Integer
        Dim DIAG_T_Vacuum As Integer
        Dim DIAG_T_Diode1 As Integer
        Dim DIAG_T_Diode2 As Integer
        Dim DIAG_T_Rectifier As Integer
        Dim DIAG_T_Trasfo As Integer
        Dim DIAG_T_VAR_Trasfo As Integer
        Dim DIAG_T_VAR_Heatsink As Integer
        Dim DIAG_T_VAR_ProbeA As Integer
        Dim DIAG_T_VAR_ProbeB As Integer
        Dim DIAG_V_Voltage As Integer
        Dim DIAG_V_Vmax As Integer
        Dim DIAG_V_Vmin As Integer
        Dim DIAG_V_Current As Integer
        Dim DIAG_V_Deep As Integer
        Dim DIAG_V_Swell As Integer
        Dim DIAG_V_Frequency As Integer
        Dim DIAG_V_Angle_PHN As Integer
        Dim DIAG_V_VAR_12V As Integer
        Dim DIAG_V_VAR_VPFC As Integer
        Dim DIAG_V_VAR_IPFC As Integer
        Dim DIAG_V_VAR_Vout As Integer
        Dim DIAG_V_VAR_Iout As Integer
        Dim DIAG_V_Trasfo_Vin As Integer
        Dim DIAG_V_Trasfo_Iin As Integer
        Dim DIAG_V_Supply As Integer
        <Xml.Serialization.XmlArray("VariacErrorList")> <Xml.Serialization.XmlArrayItem("VariacError")> Dim VARIAC_Errors() As Byte
        ''' <summary>
        ''' UInt16 is not a CLS type, which is why this field is marked non-compliant.
        ''' </summary>
        <CLSCompliant(False)> Dim DSP_Error1 As UInt16 '0->15 b15 undefined

        ''' <summary>
        ''' Clone copies all 29 fields: the 27 Integers one by one, VARIAC_Errors as a new array and
        ''' DSP_Error1 by value.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_HWDIAG
            With temp
                .DIAG_T_XWB11510 = Me.DIAG_T_XWB11510
                .DIAG_T_Heatsink = Me.DIAG_T_Heatsink
                .DIAG_T_Vacuum = Me.DIAG_T_Vacuum
                .DIAG_T_Diode1 = Me.DIAG_T_Diode1
                .DIAG_T_Diode2 = Me.DIAG_T_Diode2
                .DIAG_T_Rectifier = Me.DIAG_T_Rectifier
                .DIAG_T_Trasfo = Me.DIAG_T_Trasfo
                .DIAG_T_VAR_Trasfo = Me.DIAG_T_VAR_Trasfo
                .DIAG_T_VAR_Heatsink = Me.DIAG_T_VAR_Heatsink
                .DIAG_T_VAR_ProbeA = Me.DIAG_T_VAR_ProbeA
                .DIAG_T_VAR_ProbeB = Me.DIAG_T_VAR_ProbeB
                .DIAG_V_Voltage = Me.DIAG_V_Voltage
                .DIAG_V_Vmax = Me.DIAG_V_Vmax
                .DIAG_V_Vmin = Me.DIAG_V_Vmin
                .DIAG_V_Current = Me.DIAG_V_Current
                .DIAG_V_Deep = Me.DIAG_V_Deep
                .DIAG_V_Swell = Me.DIAG_V_Swell
                .DIAG_V_Frequency = Me.DIAG_V_Frequency
                .DIAG_V_Angle_PHN = Me.DIAG_V_Angle_PHN
                .DIAG_V_VAR_12V = Me.DIAG_V_VAR_12V
                .DIAG_V_VAR_VPFC = Me.DIAG_V_VAR_VPFC
                .DIAG_V_VAR_IPFC = Me.DIAG_V_VAR_IPFC
                .DIAG_V_VAR_Vout = Me.DIAG_V_VAR_Vout
                .DIAG_V_VAR_Iout = Me.DIAG_V_VAR_Iout
                .DIAG_V_Trasfo_Vin = Me.DIAG_V_Trasfo_Vin
                .DIAG_V_Trasfo_Iin = Me.DIAG_V_Trasfo_Iin
                .DIAG_V_Supply = Me.DIAG_V_Supply
                If (Me.VARIAC_Errors Is Nothing) Then
                    .VARIAC_Errors = Nothing
                Else
                    ' The copied byte array is independent of the original.
                    .VARIAC_Errors = DirectCast(Me.VARIAC_Errors.Clone(), Byte())
                End If
                .DSP_Error1 = Me.DSP_Error1
            End With
            Return temp
        End Function
    End Structure
    'vb6 -> setautm
    Public Structure struct_SWInfo
        Implements ICloneable

        Dim SW_Version As Integer
        Dim DB_Version As Integer
        Dim SW_Language As LANGUAGES
        <CLSCompliant(False)> Dim SW_LineFrequency As SWINFO_LINEFREQ
        Dim SW_PhaseNotation As SWINFO_PHASE_NOTATION
        Dim SW_WarningSafetyButton As Boolean
        Dim SW_WarningBuzzer As Boolean
        Dim SW_WarningSiren As Boolean
        Dim SW_WarningLight As Boolean
        Dim SW_PFNaming As SWINFO_PF_NAMING
        Dim SW_PFValue As SWINFO_PF_VALUE
        Dim SW_PFNoiseReduction As Integer
        Dim SW_PFGroundShield As Boolean
        Dim SW_PFWarningSafetyButton As Boolean
        Dim SW_PFWarningBuzzer As Boolean
        Dim SW_PFWarningSiren As Boolean
        Dim SW_PFWarningLight As Boolean
        Dim SW_PFBandwidth As SWINFO_PF_BANDWIDTH
        Dim SW_TemperatureIn As SWINFO_TEMPERATURE
        Dim SW_DateFormat As SWINFO_DATE_AND_TIME_FORMAT
        Dim SW_DateTime As DateTime
        Dim SW_Network As struct_NetworkIP
        Dim SW_LogInfo As Boolean
        Dim SW_LogWarning As Boolean
        Dim SW_LogErrors As Boolean
        Dim SW_LogTrace As Boolean
        Dim SW_LogDiagnostics As Boolean
        Dim SW_LogFile As String
        Dim SW_LogText As String
        Dim SW_WindingMinTime As Integer

        ''' <summary>
        ''' All 30 fields are copied one by one. SW_Network is assigned whole, and SW_LogFile and
        ''' SW_LogText are immutable strings, so the copy shares nothing the original can change.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_SWInfo
            With temp
                .SW_Version = Me.SW_Version
                .DB_Version = Me.DB_Version
                .SW_Language = Me.SW_Language
                .SW_LineFrequency = Me.SW_LineFrequency
                .SW_PhaseNotation = Me.SW_PhaseNotation
                .SW_WarningSafetyButton = Me.SW_WarningSafetyButton
                .SW_WarningBuzzer = Me.SW_WarningBuzzer
                .SW_WarningLight = Me.SW_WarningLight
                .SW_WarningSiren = Me.SW_WarningSiren
                .SW_PFNaming = Me.SW_PFNaming
                .SW_PFValue = Me.SW_PFValue
                .SW_PFNoiseReduction = Me.SW_PFNoiseReduction
                .SW_PFGroundShield = Me.SW_PFGroundShield
                .SW_PFWarningSafetyButton = Me.SW_PFWarningSafetyButton
                .SW_PFWarningBuzzer = Me.SW_PFWarningBuzzer
                .SW_PFWarningLight = Me.SW_PFWarningLight
                .SW_PFWarningSiren = Me.SW_PFWarningSiren
                .SW_PFBandwidth = Me.SW_PFBandwidth
                .SW_TemperatureIn = Me.SW_TemperatureIn
                .SW_DateFormat = Me.SW_DateFormat
                .SW_DateTime = Me.SW_DateTime
                ' struct_NetworkIP holds only Integers and an enum, so this assignment already
                ' gives an independent copy, the same one its own Clone would return.
                .SW_Network = Me.SW_Network
                .SW_LogInfo = Me.SW_LogInfo
                .SW_LogWarning = Me.SW_LogWarning
                .SW_LogErrors = Me.SW_LogErrors
                .SW_LogTrace = Me.SW_LogTrace
                .SW_LogDiagnostics = Me.SW_LogDiagnostics
                .SW_LogFile = Me.SW_LogFile
                .SW_LogText = Me.SW_LogText
                .SW_WindingMinTime = Me.SW_WindingMinTime
            End With
            Return temp
        End Function
    End Structure
    'vb6 -> setautm
    Public Structure struct_SETTINGS
        Implements ICloneable

        ''' <summary>
        ''' The three parts are held by value. A plain assignment of a struct_SETTINGS still shares
        ''' the HW_XWB115xx and VARIAC_Errors arrays between the two copies, because only their
        ''' references are copied.
        ''' </summary>
        Dim HWInfo As structures.struct_HWINFO
        Dim HWDiag As structures.struct_HWDIAG
        Dim SWInfo As structures.struct_SWInfo

        ''' <summary>
        ''' Each part is copied through its own Clone, so the copy gets new HW_XWB115xx and
        ''' VARIAC_Errors arrays instead of sharing them with the original.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_SETTINGS
            temp.HWInfo = DirectCast(Me.HWInfo.Clone(), struct_HWINFO)
            temp.HWDiag = DirectCast(Me.HWDiag.Clone(), struct_HWDIAG)
            temp.SWInfo = DirectCast(Me.SWInfo.Clone(), struct_SWInfo)
            Return temp
        End Function
    End Structure
#End Region

#Region "TestModules"

    Public Enum MODULE_ID
        ''' <summary>
        ''' The 50 members take values by position, from MANUAL_MEASURE at 0 to PT_MAGNETICUNBALANCE
        ''' at 49. Inserting a member anywhere but the end shifts every later value, for example
        ''' PT_DEMAGNETIZER from 44.
        ''' </summary>
        MANUAL_MEASURE = 0
        RESISTANCE
        TANGENT_DELTAAUTO
        CT_HEADER
        CT_MANUAL_MEASURE
        CT_RATIO_POLARITY_CURRENT_MODE
        CT_BURDEN_SECONDARY_SIDE
        CT_EXCITATION_CURVE
        CT_WINDING_OR_BURDEN_RESISTANCE
        CT_VOLTAGE_WITHSTAND
        CT_POLARITY_BY_IMPULSES
        CT_RATIO_POLARITY_VOLTAGE_MODE
        CT_ROGOWSKY_RATIO
        CT_LOW_POWER_RATIO
        CT_TANGENT_DELTAAUTO
        VT_HEADER
        VT_MANUAL_MEASURE
        VT_RATIO
        VT_BURDEN
        VT_RATIO_ELECTRONICS
        VT_VOLTAGE_WITHSTAND
        VT_POLARITY_BY_IMPULSES
        VT_TANGENT_DELTAAUTO
        PT_HEADER
        PT_MANUAL_MEASURE
        PT_RATIO
        PT_WINDING_RESISTANCE
        PT_WINDING_RESISTANCE_AUTO
        PT_VOLTAGE_WITHSTAND
        PT_SHORT_CIRCUIT_IMPEDANCE
        PT_NO_LOAD_CURRENT
        PT_TANGENT_DELTAAUTO
        PT_VECTORGROUP
        CB_HEADER
        CB_MANUAL_MEASURE
        CB_RESISTANCE
        CB_TANGENT_DELTAAUTO
        GG_HEADER
        GG_MANUAL_MEASURE
        GG_RESISTANCE
        GG_EARTHRESISTANCE
        GG_SOILRESISTIVITY
        STEP_AND_TOUCH
        LINE_IMPEDANCE
        PT_DEMAGNETIZER
        CT_RATIO_POLARITY_IEC9
        VT_RATIO_POLARITY_IEC9
        CT_ALF
        VT_WINDING_OR_BURDEN_RESISTANCE
        PT_MAGNETICUNBALANCE
    End Enum
    Public Enum OBJECT_TYPE
        ''' <summary>
        ''' The seven members run NOTYPE_ 0, CT_ 1, VT_ 2, PT_ 3, CB_ 4, REACTOR_ 5, GG_ 6.
        ''' TDTESTTYPE also has CT_ and VT_ at 1 and 2 but CB_ at 3, so the two enums agree only on
        ''' their first three values.
        ''' </summary>
        NOTYPE_ = 0
        CT_
        VT_
        PT_
        CB_
        REACTOR_
        GG_
    End Enum

    Public Structure struct_cycles
        ''' <summary>
        ''' A new cycle has Executed NOT_EXECUTED_, CycleType SHOT_ and every number at 0. RampType
        ''' is a plain Integer rather than CYCLETYPE, so its values have no names in this module.
        ''' </summary>
        Dim Executed As EXECUTION_
        Dim Number As Integer
        Dim CycleType As CYCLETYPE
        Dim RampType As Integer
        Dim OutputRange As RANGE_OUTPUTS
        Dim Output As Double
        Dim Gradient As Double
        Dim Frequency As Double
        Dim Trigger As MANSEQUENCER_TRIGGER
        Dim TriggerThreshold As Double
        Dim Time As Double
        Dim HoldPrevious As Boolean
    End Structure

    Public Enum CYCLETYPE
        ''' <summary>
        ''' SHOT_ is 0 and RAMP_ is 1. struct_MANSEQUENCER also keeps CycleShot and CycleRamp as two
        ''' separate Booleans, and nothing here ties them to the CycleType of each cycle.
        ''' </summary>
        SHOT_ = 0
        RAMP_
    End Enum

    ''' <summary>
    ''' A new structure has OrdinalKey set to Nothing. It must be given an array, even an empty one,
    ''' before AddOrdinalKey, RemoveOrdinalKey or ContainsOrdinalKey is called.
    ''' </summary>
    Public Structure struct_Testplan
        Dim rowid As Integer
        ''' <summary>
        ''' testtype defaults to MODULE_ID.MANUAL_MEASURE, value 0, so a plan entry whose type was
        ''' never set reads as MANUAL_MEASURE.
        ''' </summary>
        Dim testtype As MODULE_ID
        ''' <summary>
        ''' The keys are plain Integers, the same type as the OrdinalKey field of the test
        ''' structures below. XmlSerializer writes them as an OrdinalKeysList element with one
        ''' OrdinalKey element per key.
        ''' </summary>
        <Xml.Serialization.XmlArray("OrdinalKeysList"), Xml.Serialization.XmlArrayItem("OrdinalKey")> Dim OrdinalKey() As Integer

        ''' <summary>
        ''' Appends one key at the end and does not check for duplicates. Call ContainsOrdinalKey
        ''' first where a key must appear only once. OrdinalKey must already hold an array, and an
        ''' empty one is fine, because GetUpperBound on Nothing throws. CInt throws
        ''' InvalidCastException when the argument cannot become an Integer. A Double is rounded to
        ''' even, so 2.5 is stored as 2. Example: {3, 5} plus 8 gives {3, 5, 8}.
        ''' </summary>
        Sub AddOrdinalKey(ByVal OK As Object)
            ' ReDim Preserve allocates a new array one element longer and copies the old keys into
            ' it. Each add therefore costs time in proportion to the current length.
            ReDim Preserve OrdinalKey(OrdinalKey.GetUpperBound(0) + 1)
            ' After the ReDim, UBound is the index that was just created, so the key fills the new
            ' last slot. With an empty array, ReDim Preserve OrdinalKey(0) makes one slot and the
            ' key lands at index 0.
            OrdinalKey(UBound(OrdinalKey)) = CInt(OK)
        End Sub

        ''' <summary>
        ''' Removes the first element equal to OK by copying the last element into its slot and then
        ''' shrinking the array by one, so the remaining keys do not keep their order. Example: {4,
        ''' 7, 9} with OK = 4 becomes {9, 7}. Only the first match is removed when a key appears
        ''' more than once. OrdinalKey must not be Nothing.
        ''' </summary>
        Sub RemoveOrdinalKey(ByVal OK As Object)
            ' i is declared outside the loop so its value survives it. After a full pass with no
            ' match, i equals the upper bound plus one, and the test after the loop uses that to
            ' tell a hit from a miss. For example, {4, 7, 9} with OK = 5 leaves i = 3 and nothing
            ' is removed, and an empty array leaves i = 0 against an upper bound of -1.
            Dim i As Integer
            For i = OrdinalKey.GetLowerBound(0) To OrdinalKey.GetUpperBound(0)
                ' OK is passed as Object, so this equality is late bound and is resolved at run
                ' time for each element. ContainsOrdinalKey takes an Integer instead, so its
                ' comparison is fixed when the code is compiled.
                If OrdinalKey(i) = OK Then
                    ' The match is overwritten rather than shifted down. When the match is itself
                    ' the last element, this copy changes nothing and the ReDim below drops it.
                    OrdinalKey(i) = OrdinalKey(UBound(OrdinalKey))

                    Exit For
                End If
            Next
            ' Shrinking a one-element array to an upper bound of -1 leaves a zero-length array,
            ' not Nothing. AddOrdinalKey and ContainsOrdinalKey still work on it afterwards.
            If i <= OrdinalKey.GetUpperBound(0) Then
                ' After the copy, the last slot holds a duplicate of the key moved into the gap,
                ' so dropping that slot leaves each remaining key once. For example, removing 4
                ' from {4, 7, 9} first gives {9, 7, 9}, and the shrink then gives {9, 7}.
                ReDim Preserve OrdinalKey(OrdinalKey.GetUpperBound(0) - 1)
            End If
        End Sub

        ''' <summary>
        ''' Linear scan that returns on the first match. An empty array returns False, and a Nothing
        ''' array throws.
        ''' </summary>
        Public Function ContainsOrdinalKey(ByVal OK As Integer) As Boolean
            Dim i As Integer
            ' For i = 0 To -1 does not run, so an empty array falls straight through to Return
            ' False. Only the first matching position matters, because the method returns as soon
            ' as it finds one.
            For i = OrdinalKey.GetLowerBound(0) To OrdinalKey.GetUpperBound(0)
                If OrdinalKey(i) = OK Then
                    Return True
                End If
            Next
            Return False
        End Function
    End Structure

    Public Structure struct_OPENSAVE
        Implements ICloneable

        Dim Filename As String

        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' The only field is one immutable string, so this copy equals assigning the structure.
            Dim temp As New structures.struct_OPENSAVE
            With temp
                .Filename = Me.Filename
            End With
            Return temp

        End Function
    End Structure

    Public Structure struct_UPGRADE_FILE
        ''' <summary>
        ''' A new entry has FileNumber 0, FileSelected False, and FilePath and FileBuffer Nothing.
        ''' FileBuffer is filled separately from FilePath, and nothing here keeps the two in step.
        ''' </summary>
        Dim FileNumber As Integer
        Dim FileSelected As Boolean
        Dim FilePath As String
        <CLSCompliant(False)> Dim SWPDESC As Upgrade.st_SWPDESC
        Dim ToolsetVersion As Integer
        Dim FileBuffer() As Byte
    End Structure

    Public Structure struct_UPGRADE
        Implements ICloneable

        Dim DiskType As OPENSAVE_DISK_
        Dim FileList() As struct_UPGRADE_FILE

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_UPGRADE
            With temp
                ' DiskType is an enum and copies by value. Only FileList needs the Nothing check
                ' that follows.
                .DiskType = Me.DiskType
                If (Me.FileList Is Nothing) Then
                    .FileList = Nothing
                Else
                    ' The new array holds copies of each struct_UPGRADE_FILE, but the FileBuffer
                    ' byte array inside each element is the same object as in the original.
                    .FileList = DirectCast(Me.FileList.Clone(), struct_UPGRADE_FILE())
                End If

            End With
            Return temp
        End Function

    End Structure

    Public Enum OPENSAVE_DISK_
        ''' <summary>
        ''' LOCAL is 0, so a default struct_UPGRADE has DiskType LOCAL.
        ''' </summary>
        LOCAL
        USB
    End Enum


    Public Enum OPENSAVE_ORDERSTYLE_
        ''' <summary>
        ''' No values are written, so SUB_LINE_SN_DATE is 0 and DATE_SUB_LINE_SN is 1. An unset
        ''' field of this type reads as SUB_LINE_SN_DATE.
        ''' </summary>
        SUB_LINE_SN_DATE
        DATE_SUB_LINE_SN
    End Enum

    <CLSCompliant(False)> _
    Public Enum GROUP_NUMBER_
        ''' <summary>
        ''' No values are given, so each member's value equals the number in its name, 0 to 11.
        ''' Inserting or reordering members breaks that match.
        ''' </summary>
        _0_
        _1_
        _2_
        _3_
        _4_
        _5_
        _6_
        _7_
        _8_
        _9_
        _10_
        _11_
    End Enum

    Public Enum enum_TRASFOTYPE
        ''' <summary>
        ''' TRADITIONAL_ is 0, so a new CT or VT header has TrasfoType TRADITIONAL_. HOWMANY_ is 2.
        ''' </summary>
        TRADITIONAL_ = 0
        IEC61850_9_
        HOWMANY_
    End Enum

    Public Structure struct_IEC61850_9
        Implements ICloneable

        Dim Number As Integer
        ''' <summary>
        ''' Both MAC addresses and svID are kept as strings, and nothing here checks their content.
        ''' Number, Stream, AppID and AdapterID are plain Integers.
        ''' </summary>
        Dim MACAddressSender As String
        Dim MACAddressDestination As String
        Dim svID As String
        Dim Stream As Integer
        Dim AppID As Integer
        Dim AdapterID As Integer

        ''' <summary>
        ''' All seven fields are copied. They are Integers and immutable strings, so the result
        ''' equals a plain assignment of the structure.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_IEC61850_9
            With temp
                .Number = Me.Number
                .MACAddressSender = Me.MACAddressSender
                .MACAddressDestination = Me.MACAddressDestination
                .svID = Me.svID
                .Stream = Me.Stream
                .AppID = Me.AppID
                .AdapterID = Me.AdapterID
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_MANSETTINGS
        ''' <summary>
        ''' Output, TestFeedback, Trigger and BinaryStatus are enum-like fields typed elsewhere.
        ''' Every field here is copied by value on assignment unless its own type is a reference
        ''' type.
        ''' </summary>
        Dim Output As RANGE_OUTPUTS
        Dim TestFeedback As BUX_FEEDBACK
        Dim Frequency As Double
        Dim SyncV1AC As Boolean
        Dim OutputValue As Double
        Dim Trigger As MANMEASURE_TRIGGER
        Dim TriggerThreshold As Double
        Dim BinaryStatus As BINARY_STATUS
        <CLSCompliant(False)> Dim BinaryType As BINARY_TYPE
        Dim TriggerTime As Double
        Dim SwitchOff As Boolean
        Dim TriggerResult As Double
        ''' <summary>
        ''' The five *Start fields mirror Trigger, TriggerThreshold, BinaryStatus, BinaryType and
        ''' TriggerTime field for field, so the structure holds two separate trigger sets side by
        ''' side.
        ''' </summary>
        Dim TriggerStart As MANMEASURE_TRIGGER
        Dim TriggerThresholdStart As Double
        Dim BinaryStatusStart As BINARY_STATUS
        <CLSCompliant(False)> Dim BinaryTypeStart As BINARY_TYPE
        Dim TriggerTimeStart As Double
    End Structure

    Public Structure struct_measures
        Dim Number As Integer
        ''' <summary>
        ''' Each measure row carries its own copy of a whole struct_MANSETTINGS. Changing
        ''' struct_MANMEASURE.TestSettings afterwards does not alter rows already stored in
        ''' Measures.
        ''' </summary>
        Dim TestSettings As struct_MANSETTINGS
        ''' <summary>
        ''' TriggerResult appears both here and inside TestSettings. Nothing in this module keeps
        ''' the two values equal.
        ''' </summary>
        Dim TriggerResult As Double
        Dim Meas1 As struct_complex
        Dim Meas2 As struct_complex
        Dim Calc1 As struct_complex
        Dim Calc2 As struct_complex
    End Structure

    ''' <summary>
    ''' Test settings to identify a manual measure
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_MANMEASURE
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim isLoaded As Boolean
        Dim TestSettings As struct_MANSETTINGS
        Dim Meas1 As MANMEASURE_MEASURE
        Dim Meas2 As MANMEASURE_MEASURE
        Dim Calc1 As MANMEASURE_CALC
        Dim Calc2 As MANMEASURE_CALC
        <Xml.Serialization.XmlArray("ManualMeasureList"), Xml.Serialization.XmlArrayItem("ManualMeasure")> Dim Measures() As struct_measures

        ''' <summary>
        ''' Orders by OrdinalKey alone, so any sort that uses IComparable puts these in ascending
        ''' OrdinalKey order. Entries with the same key compare equal, and Array.Sort does not keep
        ''' their original order. obj must be a boxed struct_MANMEASURE, otherwise DirectCast throws
        ''' InvalidCastException.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_MANMEASURE).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_MANMEASURE
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .isLoaded = Me.isLoaded
                ' The TestSettings copy is split around the Measures block. These eleven
                ' assignments and the six after Measures together cover all 17 fields of
                ' struct_MANSETTINGS.
                .TestSettings.Output = Me.TestSettings.Output
                .TestSettings.Frequency = Me.TestSettings.Frequency
                .TestSettings.SyncV1AC = Me.TestSettings.SyncV1AC
                .TestSettings.OutputValue = Me.TestSettings.OutputValue
                .TestSettings.Trigger = Me.TestSettings.Trigger
                .TestSettings.TriggerThreshold = Me.TestSettings.TriggerThreshold
                .TestSettings.BinaryStatus = Me.TestSettings.BinaryStatus
                .TestSettings.BinaryType = Me.TestSettings.BinaryType
                .TestSettings.TriggerTime = Me.TestSettings.TriggerTime
                .TestSettings.SwitchOff = Me.TestSettings.SwitchOff
                .TestSettings.TriggerResult = Me.TestSettings.TriggerResult
                .Meas1 = Me.Meas1
                .Meas2 = Me.Meas2
                .Calc1 = Me.Calc1
                .Calc2 = Me.Calc2
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    ' struct_measures holds only value fields, so the cloned array is independent
                    ' of the original.
                    .Measures = DirectCast(Me.Measures.Clone(), structures.struct_measures())
                End If
                ' These six assignments finish the TestSettings copy. With the eleven above, they
                ' give the same result as assigning TestSettings whole.
                .TestSettings.TriggerStart = Me.TestSettings.TriggerStart
                .TestSettings.TriggerThresholdStart = Me.TestSettings.TriggerThresholdStart
                .TestSettings.BinaryStatusStart = Me.TestSettings.BinaryStatusStart
                .TestSettings.BinaryTypeStart = Me.TestSettings.BinaryTypeStart
                .TestSettings.TriggerTimeStart = Me.TestSettings.TriggerTimeStart
                .TestSettings.TestFeedback = Me.TestSettings.TestFeedback
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CTEXC_TestPoints
        Dim Evaluation As struct_TestEval
        ''' <summary>
        ''' TestPoints and ChartPoints of struct_CT_EXCITATION both use this type, so a row can move
        ''' between them by plain assignment. Each point carries its own Evaluation.
        ''' </summary>
        Dim Number As Integer
        Dim Voltage As Double
        Dim VMis As Double
        Dim INom As Double
        Dim IMis As Double
        Dim Err100 As Double
    End Structure

    Public Structure struct_CT_EXCITATION
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim TestMode As CTEXC_TEST_MODE
        Dim GraphMode As CTEXC_CURVE_MODE
        Dim TableMode As CTEXC_CURVE_MODE
        Dim DrawAll As Boolean
        ''' <summary>
        ''' Tap is a plain Integer. Nothing here ties it to the entries of struct_CT_HEADER.Taps.
        ''' </summary>
        Dim Tap As Integer
        Dim NomIKnee As Double
        Dim NomVKnee As Double
        Dim NomMethod As CT_EXT_STANDARD
        Dim TestVoltage As Double
        Dim TestFrequency As Double
        Dim TestVmax As Double
        Dim TestImax As Double
        Dim PreviousTestVoltage As Double
        Dim MeasVoltage As Double
        Dim MeasCurrent As Double
        ''' <summary>
        ''' CurrentKnee is a single struct_CT_RESKNEE, while ResKnee below holds a list of them. The
        ''' two are separate fields, and nothing here keeps CurrentKnee equal to any list entry.
        ''' </summary>
        Dim CurrentKnee As struct_CT_RESKNEE
        ''' <summary>
        ''' Each series is one Double array and becomes one XValues element inside XValuesList. The
        ''' same holds for YValues.
        ''' </summary>
        <Xml.Serialization.XmlArray("XValuesList"), Xml.Serialization.XmlArrayItem("XValues")> Dim XValues As System.Collections.Generic.List(Of Double())
        <Xml.Serialization.XmlArray("YValuesList"), Xml.Serialization.XmlArrayItem("YValues")> Dim YValues As System.Collections.Generic.List(Of Double())
        <Xml.Serialization.XmlArray("ResKneeList"), Xml.Serialization.XmlArrayItem("ResKnee")> Dim ResKnee As System.Collections.Generic.List(Of struct_CT_RESKNEE)
        ''' <summary>
        ''' IndexPoint and IndexSeries are plain Integers. Nothing in this structure keeps them
        ''' within the bounds of TestPoints, XValues or YValues.
        ''' </summary>
        Dim IndexPoint As Integer
        Dim IndexSeries As Integer
        <Xml.Serialization.XmlArray("TestPointList"), Xml.Serialization.XmlArrayItem("TestPoint")> Dim TestPoints() As struct_CTEXC_TestPoints
        ''' <summary>
        ''' The two attributes are listed in the opposite order to the other fields. Their order
        ''' does not matter, so ChartPoints is written as ChartPointList with ChartPoint items.
        ''' </summary>
        <Xml.Serialization.XmlArrayItem("ChartPoint"), Xml.Serialization.XmlArray("ChartPointList")> Dim ChartPoints() As struct_CTEXC_TestPoints
        Dim ResErr100 As Boolean
        Dim ResultValidity As struct_CT_EXCITATION_Results

        ''' <summary>
        ''' Same OrdinalKey ordering as the other test structures. obj must be a
        ''' struct_CT_EXCITATION.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_EXCITATION).OrdinalKey)
        End Function

        ''' <summary>
        ''' Sizes the series at position idxColl to howmany points. When either list is Nothing,
        ''' both lists are rebuilt from scratch with idxColl + 1 entries. Every entry before idxColl
        ''' is a one-element array, and entry idxColl has howmany elements. Example: idxColl = 2 and
        ''' howmany = 5 give three entries of lengths 1, 1 and 5 in each list. howmany = 0 gives a
        ''' zero-length array. idxColl must be 0 or more. A negative value on this branch leaves
        ''' both lists Nothing, and on the other branch it makes Item throw.
        ''' </summary>
        Public Sub RedimXYValues(ByVal idxColl As Integer, ByVal howmany As Integer)
            Dim value() As Double
            Dim index As Integer = 0
            ' Or evaluates both tests. If only one list is Nothing, the other list is still
            ' replaced by a new one, and its old series are lost.
            If XValues Is Nothing Or YValues Is Nothing Then
                ' The first pass always has index 0, so both lists are created before the first
                ' Add. With idxColl = 0 the loop runs once, and the only entry gets howmany
                ' elements.
                For index = 0 To idxColl
                    If index < idxColl Then
                        ' ReDim without Preserve allocates a fresh array on every pass. Entries in
                        ' XValues therefore never share storage with each other.
                        ReDim value(0)
                    Else
                        ReDim value(howmany - 1)
                    End If
                    If index = 0 Then
                        XValues = New System.Collections.Generic.List(Of Double())
                    End If
                    XValues.Add(value)
                    If index = 0 Then
                        YValues = New System.Collections.Generic.List(Of Double())
                    End If
                    ' YValues gets its own copy of the array, so writing a point through
                    ' XValues(i) does not change YValues(i).
                    YValues.Add(DirectCast(value.Clone(), Double()))
                Next index
            Else
                ' XValues and YValues are each resized or extended on this path in the same way.
                ' ReDim Preserve keeps existing points up to the new length and
                ' drops any beyond it. For example, an 8-point series cut to 5 keeps its first 5
                ' points.
                If (idxColl < XValues.Count) Then
                    value = XValues.Item(idxColl)
                    ReDim Preserve value(howmany - 1)
                    ' ReDim Preserve produces a new array, so the resized array has to be stored
                    ' back into the list. Without this store the list would keep the old length.
                    XValues.Item(idxColl) = value
                Else
                    ' When idxColl is at or past Count, a single array is appended. It therefore
                    ' lands at index Count, which equals idxColl only when idxColl = Count.
                    ReDim value(howmany - 1)
                    XValues.Add(value)
                End If
                ' YValues is checked against its own Count. If the two lists have different
                ' lengths, the same idxColl can take the resize path in one list and the append
                ' path in the other.
                If (idxColl < YValues.Count) Then
                    value = YValues.Item(idxColl)
                    ReDim Preserve value(howmany - 1)
                    YValues.Item(idxColl) = value
                Else
                    ReDim value(howmany - 1)
                    YValues.Add(value)
                End If
            End If
        End Sub
        ''' <summary>
        ''' The result has its own lists, but not its own series. Each Double() inside XValues and
        ''' YValues is the same array object as in the original, so editing a point in one changes
        ''' the other.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_EXCITATION
            ' The lists are created before the With block so the loops can Add to them. A Nothing
            ' source list then overwrites the new list with Nothing, so the copy keeps Nothing
            ' where the original had Nothing.
            temp.XValues = New System.Collections.Generic.List(Of Double())
            temp.YValues = New System.Collections.Generic.List(Of Double())
            temp.ResKnee = New System.Collections.Generic.List(Of struct_CT_RESKNEE)
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .TestMode = Me.TestMode
                .GraphMode = Me.GraphMode
                .TableMode = Me.TableMode
                .DrawAll = Me.DrawAll
                .Tap = Me.Tap
                .NomIKnee = Me.NomIKnee
                .NomVKnee = Me.NomVKnee
                .NomMethod = Me.NomMethod
                .TestVmax = Me.TestVmax
                .TestImax = Me.TestImax
                .TestFrequency = Me.TestFrequency
                .MeasVoltage = Me.MeasVoltage
                .MeasCurrent = Me.MeasCurrent
                .TestVoltage = Me.TestVoltage
                .PreviousTestVoltage = Me.PreviousTestVoltage
                Dim i As Integer
                If (Me.XValues Is Nothing) Then
                    .XValues = Nothing
                Else
                    ' The loop runs zero times for an empty source list. An empty list is
                    ' therefore copied as an empty list, not as Nothing.
                    For i = 0 To (Me.XValues.Count - 1)
                        .XValues.Add(Me.XValues.Item(i))
                    Next i
                End If
                If (Me.YValues Is Nothing) Then
                    .YValues = Nothing
                Else
                    For i = 0 To (Me.YValues.Count - 1)
                        .YValues.Add(Me.YValues.Item(i))
                    Next i
                End If
                If (Me.ResKnee Is Nothing) Then
                    .ResKnee = Nothing
                Else
                    For i = 0 To (Me.ResKnee.Count - 1)
                        ' struct_CT_RESKNEE holds only value fields, so each Add stores an
                        ' independent copy.
                        .ResKnee.Add(Me.ResKnee.Item(i))
                    Next i
                End If
                ' struct_CT_RESKNEE.Clone copies its four fields and returns them boxed. The copy
                ' is then unboxed with DirectCast into CurrentKnee.
                Dim objknee As Object = Me.CurrentKnee.Clone()
                Dim tmpValue As New structures.struct_CT_RESKNEE
                If objknee Is Nothing Then
                    .CurrentKnee = tmpValue
                Else
                    .CurrentKnee = DirectCast(objknee, structures.struct_CT_RESKNEE)
                End If

                If (Me.TestPoints Is Nothing) Then
                    .TestPoints = Nothing
                Else
                    ' Array.Clone copies each struct_CTEXC_TestPoints element by value. Its only
                    ' reference fields are the immutable note strings, so the copy is independent.
                    .TestPoints = DirectCast(Me.TestPoints.Clone(), struct_CTEXC_TestPoints())
                End If
                If (Me.ChartPoints Is Nothing) Then
                    .ChartPoints = Nothing
                Else
                    .ChartPoints = DirectCast(Me.ChartPoints.Clone(), struct_CTEXC_TestPoints())
                End If
                .ResErr100 = Me.ResErr100
                .IndexPoint = Me.IndexPoint
                .IndexSeries = Me.IndexSeries
                ' struct_CT_EXCITATION_Results has exactly these two Result fields, so this pair
                ' of assignments equals copying ResultValidity whole.
                .ResultValidity.KneeCurrent = Me.ResultValidity.KneeCurrent
                .ResultValidity.KneeVoltage = Me.ResultValidity.KneeVoltage
            End With
            Return temp
        End Function
    End Structure

    Public Enum enum_GGEARTH_YAXIS
        ''' <summary>
        ''' RMIS_ is 0, so a new struct_GGEARTH_RESISTANCE has GraphYAxis RMIS_. FI_ and ZMIS_ take
        ''' 1 and 2.
        ''' </summary>
        RMIS_ = 0
        FI_
        ZMIS_
    End Enum
    Public Structure struct_GGEARTH
        ''' <summary>
        ''' Z, R and X are three separate Doubles. Nothing here computes one from the others or from
        ''' VMeas, IMeas and IPhase, so each is only as consistent as the code that fills it.
        ''' </summary>
        Dim Number As Integer
        Dim Distance As Double
        Dim Voltage As Double
        Dim Frequency As Double
        Dim VMeas As Double
        Dim IMeas As Double
        Dim IPhase As Double
        Dim Z As Double
        Dim R As Double
        Dim X As Double
        Dim Evaluate As struct_TestEval
    End Structure

    Public Structure struct_GGSOIL
        Dim Number As Integer
        ''' <summary>
        ''' This has the same layout as struct_GGEARTH plus a Location string and Rho. Each point
        ''' carries its own Evaluate.
        ''' </summary>
        Dim Location As String
        Dim Distance As Double
        Dim Voltage As Double
        Dim Frequency As Double
        Dim VMeas As Double
        Dim IMeas As Double
        Dim IPhase As Double
        Dim Rho As Double
        Dim Z As Double
        Dim R As Double
        Dim X As Double
        Dim Evaluate As struct_TestEval
    End Structure

    Public Structure struct_SANDT
        Dim Number As Integer
        Dim Description As String
        Dim Range As RANGE_OUTPUTS
        ''' <summary>
        ''' The XML element is TestV while the field is MaxV. Removing the attribute would write
        ''' MaxV instead, and existing files would no longer fill this field.
        ''' </summary>
        <Xml.Serialization.XmlElement("TestV")> Dim MaxV As Double
        ''' <summary>
        ''' TestI and TestF carry no attribute, so they are written under their own names, next to
        ''' the TestV element that holds MaxV.
        ''' </summary>
        Dim TestI As Double
        Dim TestF As Double
        Dim GenType As enum_STEPANDTOUCH_GENMODE
        Dim CoordX As Double
        Dim CoordY As Double
        ''' <summary>
        ''' Only the 1k set has attributes, and they drop the suffix: Vpos, Vneg, Vzero, VperkA and
        ''' VperIg. The 2k and Open sets are written under their own field names.
        ''' </summary>
        <Xml.Serialization.XmlElement("Vpos")> Dim Vpos1k As Double
        <Xml.Serialization.XmlElement("Vneg")> Dim Vneg1k As Double
        <Xml.Serialization.XmlElement("Vzero")> Dim Vzero1k As Double
        <Xml.Serialization.XmlElement("VperkA")> Dim VperkA1k As Double
        <Xml.Serialization.XmlElement("VperIg")> Dim VperIg1k As Double
        Dim Vpos2k As Double
        Dim Vneg2k As Double
        Dim Vzero2k As Double
        Dim VperkA2k As Double
        Dim VperIg2k As Double
        Dim VposOpen As Double
        Dim VnegOpen As Double
        Dim VzeroOpen As Double
        Dim VperkAOpen As Double
        Dim VperIgOpen As Double
        ''' <summary>
        ''' Ipos and Ineg are kept per point, and struct_STEPANDTOUCH also has MeasIpos and
        ''' MeasIneg. Nothing in this module links the point values to those totals.
        ''' </summary>
        Dim Ipos As Double
        Dim Ineg As Double
        Dim Evaluate As struct_TestEval
    End Structure
    Public Enum enum_StepAndTouch_Standards
        ''' <summary>
        ''' NONE_ is 0, so an unset Standard reads as NONE_. HOWMANY_ is 4, one past CENELEC637_.
        ''' </summary>
        NONE_ = 0
        EN50522_
        IEEE80_
        CENELEC637_
        HOWMANY_
    End Enum
    Public Enum enum_StepAndTouch_TestResistances
        ''' <summary>
        ''' R1K_, R2K_ and OPEN_ take 0 to 2, in the same order as the 1k, 2k and Open field sets of
        ''' struct_SANDT. HOWMANY_ is 3.
        ''' </summary>
        R1K_ = 0
        R2K_
        OPEN_
        HOWMANY_
    End Enum
    Public Enum enum_STEPANDTOUCH_GENMODE
        ''' <summary>
        ''' MANUAL_ is 0, so both struct_SANDT.GenType and struct_STEPANDTOUCH.GenerationMode start
        ''' as MANUAL_.
        ''' </summary>
        MANUAL_ = 0
        AUTO_IN300V_
        MANUAL_SINUSOID_
    End Enum
    Public Enum enum_STEPANDTOUCH_TESTTYPE
        ''' <summary>
        ''' STEP_ is 0 and TOUCH_ is 1. struct_STEPANDTOUCH keeps step and touch points in two
        ''' separate arrays whatever TestType holds.
        ''' </summary>
        STEP_ = 0
        TOUCH_
    End Enum

    Public Structure struct_GGEARTH_RESISTANCE
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim TestRange As RANGE_OUTPUTS
        Dim Input300V As GGEARTH_300VINPUT
        ''' <summary>
        ''' Stored in XML as TestVoltage, not under the field name MaxVoltage.
        ''' </summary>
        <Xml.Serialization.XmlElement("TestVoltage")> Dim MaxVoltage As Double
        Dim TestCurrent As Double
        Dim TestFrequency As Double
        Dim NomResistance As Double
        Dim ResDistance As Double
        Dim ResResistance As Double
        Dim ResError100 As Double
        Dim ResultValidity As struct_GGEARTH_Results
        Dim GraphMode As GGEARTH_CURVE_MODE
        Dim GraphYAxis As enum_GGEARTH_YAXIS
        <Xml.Serialization.XmlArray("GGEarthResistanceList"), Xml.Serialization.XmlArrayItem("GGEarthResistance")> Dim TestPoints() As struct_GGEARTH

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            ' Integer.CompareTo returns a negative number, zero or a positive number and cannot
            ' overflow, which subtracting two keys could do near the Integer limits.
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_GGEARTH_RESISTANCE).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_GGEARTH_RESISTANCE
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .TestRange = Me.TestRange
                .Input300V = Me.Input300V
                .MaxVoltage = Me.MaxVoltage
                .TestCurrent = Me.TestCurrent
                .TestFrequency = Me.TestFrequency
                .NomResistance = Me.NomResistance
                .ResDistance = Me.ResDistance
                .ResResistance = Me.ResResistance
                .ResError100 = Me.ResError100
                ' struct_GGEARTH_Results holds a single Result, so assigning it whole copies
                ' everything in it.
                .ResultValidity = Me.ResultValidity
                .GraphMode = Me.GraphMode
                .GraphYAxis = Me.GraphYAxis
                If (Me.TestPoints Is Nothing) Then
                    .TestPoints = Nothing
                Else
                    ' struct_GGEARTH holds only numbers and a struct_TestEval, so the cloned array
                    ' shares nothing the original can change.
                    .TestPoints = DirectCast(Me.TestPoints.Clone(), structures.struct_GGEARTH())
                End If
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_GGSOIL_RESISTIVITY
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim TestRange As RANGE_OUTPUTS
        Dim TestVoltage As Double
        Dim TestFrequency As Double
        Dim ResResistivity As Double
        <Xml.Serialization.XmlArray("GGSoilResistivityList"), Xml.Serialization.XmlArrayItem("GGSoilResistivity")> Dim TestPoints() As struct_GGSOIL

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_GGSOIL_RESISTIVITY).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_GGSOIL_RESISTIVITY
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .TestRange = Me.TestRange
                .TestVoltage = Me.TestVoltage
                .TestFrequency = Me.TestFrequency
                .ResResistivity = Me.ResResistivity
                If (Me.TestPoints Is Nothing) Then
                    .TestPoints = Nothing
                Else
                    ' struct_GGSOIL holds numbers, an immutable Location string and a
                    ' struct_TestEval, so this cloned array is independent of the original.
                    .TestPoints = DirectCast(Me.TestPoints.Clone(), structures.struct_GGSOIL())
                End If
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_STEPANDTOUCH
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim TestRange As RANGE_OUTPUTS
        ''' <summary>
        ''' Stored in XML as TestVoltage, not under the field name MaxVoltage.
        ''' </summary>
        <Xml.Serialization.XmlElement("TestVoltage")> Dim MaxVoltage As Double
        Dim TestCurrent As Double
        Dim TestFrequency As Double
        Dim NomFaultCurrent As Double
        Dim NomClearanceTime As Double
        Dim NomParallelR As Double
        Dim GenerationMode As enum_STEPANDTOUCH_GENMODE
        Dim Standard As enum_StepAndTouch_Standards
        Dim TestResistance As enum_StepAndTouch_TestResistances
        Dim TestType As enum_STEPANDTOUCH_TESTTYPE
        ''' <summary>
        ''' Step and touch points are written under separate list names, StepList with StepTest
        ''' items and TouchList with TouchTest items, although both hold struct_SANDT.
        ''' </summary>
        <Xml.Serialization.XmlArray("StepList"), Xml.Serialization.XmlArrayItem("StepTest")> Dim TestPointsStep() As struct_SANDT
        <Xml.Serialization.XmlArray("TouchList"), Xml.Serialization.XmlArrayItem("TouchTest")> Dim TestPointsTouch() As struct_SANDT
        Dim MeasIpos As Double
        Dim MeasIneg As Double

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_STEPANDTOUCH).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_STEPANDTOUCH
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .TestRange = Me.TestRange
                .MaxVoltage = Me.MaxVoltage
                .TestCurrent = Me.TestCurrent
                .TestFrequency = Me.TestFrequency
                .NomFaultCurrent = Me.NomFaultCurrent
                .NomClearanceTime = Me.NomClearanceTime
                .NomParallelR = Me.NomParallelR
                .GenerationMode = Me.GenerationMode
                .Standard = Me.Standard
                .TestResistance = Me.TestResistance
                .TestType = Me.TestType
                If (Me.TestPointsStep Is Nothing) Then
                    .TestPointsStep = Nothing
                Else
                    ' struct_SANDT holds only value fields and strings, so both point arrays are
                    ' independent copies.
                    .TestPointsStep = DirectCast(Me.TestPointsStep.Clone(), structures.struct_SANDT())
                End If
                If (Me.TestPointsTouch Is Nothing) Then
                    .TestPointsTouch = Nothing
                Else
                    .TestPointsTouch = DirectCast(Me.TestPointsTouch.Clone(), structures.struct_SANDT())
                End If
                .MeasIpos = Me.MeasIpos
                .MeasIneg = Me.MeasIneg
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_PT_VECTORGROUP
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        ''' <summary>
        ''' HV_LV_ is 0, so a new vector group test has VectorGroupType HV_LV_.
        ''' </summary>
        Dim VectorGroupType As PTVECTORGROUP_WINDING
        Dim Evaluation As struct_TestEval
        Dim Evaluation2 As struct_TestEval
        Dim NeutralPrimary As Boolean
        Dim NeutralSecondary As Boolean
        Dim SetTurnRatio As Boolean
        Dim NomTurnRatio As Double
        Dim STCSPresent As Boolean
        Dim TestRange As RANGE_OUTPUTS
        Dim TestV As Double
        Dim TestFrequency As Double
        Dim TestType As PTVECTORGROUP_TYPE
        Dim MeasGenVRS1 As Double
        Dim MeasMeasVRS1 As Double
        Dim MeasMeasVRS1Fi As Double
        Dim MeasGenVRS2 As Double
        Dim MeasMeasVRT2 As Double
        Dim MeasMeasVRT2Fi As Double
        Dim ResKb As Double
        Dim ResKc As Double
        Dim ResRho As Double
        Dim ResKa As Double
        Dim ResPhaseDisplacement As Integer
        Dim ResConnection As String

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_VECTORGROUP).OrdinalKey)
        End Function

        ''' <summary>
        ''' All 25 fields are copied, both evaluations field by field. Every field is a value type
        ''' or an immutable string, so the result equals a plain assignment.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PT_VECTORGROUP
            With temp
                .OrdinalKey = Me.OrdinalKey
                .VectorGroupType = Me.VectorGroupType
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .Evaluation2.evaluated = Me.Evaluation2.evaluated
                .Evaluation2.execution = Me.Evaluation2.execution
                .Evaluation2.usernote = Me.Evaluation2.usernote
                .Evaluation2.automaticnote = Me.Evaluation2.automaticnote
                .Evaluation2.data = Me.Evaluation2.data
                .NeutralPrimary = Me.NeutralPrimary
                .NeutralSecondary = Me.NeutralSecondary
                .SetTurnRatio = Me.SetTurnRatio
                .NomTurnRatio = Me.NomTurnRatio
                .STCSPresent = Me.STCSPresent
                .TestRange = Me.TestRange
                .TestV = Me.TestV
                .TestFrequency = Me.TestFrequency
                .TestType = Me.TestType
                .MeasGenVRS1 = Me.MeasGenVRS1
                .MeasGenVRS2 = Me.MeasGenVRS2
                .MeasMeasVRS1 = Me.MeasMeasVRS1
                .MeasMeasVRS1Fi = Me.MeasMeasVRS1Fi
                .MeasMeasVRT2 = Me.MeasMeasVRT2
                .MeasMeasVRT2Fi = Me.MeasMeasVRT2Fi
                .ResKb = Me.ResKb
                .ResKc = Me.ResKc
                .ResRho = Me.ResRho
                .ResKa = Me.ResKa
                .ResPhaseDisplacement = Me.ResPhaseDisplacement
                .ResConnection = Me.ResConnection
            End With

            Return temp
        End Function

    End Structure
    Public Enum PTVECTORGROUP_WINDING
        ''' <summary>
        ''' HOWMANY_ is 2, the number of members before it.
        ''' </summary>
        HV_LV_ = 0
        HV_T_
        HOWMANY_
    End Enum
    Public Enum PTVECTORGROUP_TYPE
        ''' <summary>
        ''' HOWMANY_ is 2, one past SECOND_.
        ''' </summary>
        FIRST_ = 0
        SECOND_
        HOWMANY_
    End Enum


    Public Structure struct_PT_MAGNETICUNBALANCE
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim WindingSide As PTMAGNETICBALANCE_WINDING
        <CLSCompliant(False)> Dim ptConfiguration As PT_CONFIGURATION
        Dim SetUnbalance As Boolean
        Dim NomUnbalance As Double
        Dim STCSPresent As Boolean
        Dim TestRange As RANGE_OUTPUTS
        Dim TestV As Double
        Dim TestFrequency As Double
        ''' <summary>
        ''' TestType and MeasureType share one enum type but are stored separately, and nothing here
        ''' keeps them equal.
        ''' </summary>
        Dim TestType As PTMAGNETICUNBALANCE_TYPE
        Dim MeasureType As PTMAGNETICUNBALANCE_TYPE
        <Xml.Serialization.XmlArray("PTUnbalanceMeasureList"), Xml.Serialization.XmlArrayItem("PTUnbalanceMeasure")> Dim Measures() As struct_PT_MAGNETICUNBALANCE_measures

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_MAGNETICUNBALANCE).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PT_MAGNETICUNBALANCE
            With temp
                .OrdinalKey = Me.OrdinalKey
                .WindingSide = Me.WindingSide
                ' struct_PT_NOLOADI and struct_PT_RATIO assign ptConfiguration directly instead.
                ' Both routes give the same copy.
                Dim obj = Me.ptConfiguration.Clone()
                Dim tmpVal As New structures.PT_CONFIGURATION
                If (obj Is Nothing) Then
                    .ptConfiguration = tmpVal
                Else
                    .ptConfiguration = DirectCast(obj, structures.PT_CONFIGURATION)
                End If

                .SetUnbalance = Me.SetUnbalance
                .NomUnbalance = Me.NomUnbalance
                .STCSPresent = Me.STCSPresent
                .TestRange = Me.TestRange
                .TestV = Me.TestV
                .TestFrequency = Me.TestFrequency
                .TestType = Me.TestType
                .MeasureType = Me.MeasureType
                If Not (Me.Measures Is Nothing) Then
                    ' struct_PT_MAGNETICUNBALANCE_measures holds numbers and three struct_TestEval
                    ' values, so the cloned array is independent. Here the test is written with
                    ' Not, and Nothing is handled in the Else branch.
                    .Measures = DirectCast(Me.Measures.Clone(), struct_PT_MAGNETICUNBALANCE_measures())
                Else
                    .Measures = Nothing
                End If
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_PT_MAGNETICUNBALANCE_measures
        Implements ICloneable

        Dim number As Integer
        Dim execution1 As struct_TestEval
        Dim execution2 As struct_TestEval
        Dim testvoltage As Double
        Dim testfrequency As Double
        Dim measvtest1 As Double
        Dim measvtest2 As Double
        Dim measv1 As Double
        Dim measv2 As Double
        Dim measv1unbalance As Double
        Dim measv2unbalance As Double
        Dim unbalance As Double
        Dim unbalance100 As Double
        Dim evaluation As struct_TestEval

        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' All 14 fields are copied, and each is a value type, so the result equals a plain
            ' assignment.
            Dim temp As New structures.struct_PT_MAGNETICUNBALANCE_measures
            With temp
                .number = Me.number
                .execution1 = Me.execution1
                .execution2 = Me.execution2
                .testvoltage = Me.testvoltage
                .testfrequency = Me.testfrequency
                .measvtest1 = Me.measvtest1
                .measvtest2 = Me.measvtest2
                .measv1 = Me.measv1
                .measv2 = Me.measv2
                .measv1unbalance = Me.measv1unbalance
                .measv2unbalance = Me.measv2unbalance
                .unbalance = Me.unbalance
                .unbalance100 = Me.unbalance100
                .evaluation = Me.evaluation
            End With
            Return temp
        End Function
    End Structure

    Public Enum PTMAGNETICUNBALANCE_TYPE
        ''' <summary>
        ''' FIRST_ to THIRD_ take 0 to 2, and HOWMANY_ is 3.
        ''' </summary>
        FIRST_ = 0
        SECOND_
        THIRD_
        HOWMANY_
    End Enum
    Public Enum PTMAGNETICBALANCE_WINDING
        ''' <summary>
        ''' HV_, LV_ and T_ have the same values as in PT_WINDING_SIDE. HOWMANY_ is 3.
        ''' </summary>
        HV_ = 0
        LV_
        T_
        HOWMANY_
    End Enum

    Public Structure struct_CT_ALF_Results
        ''' <summary>
        ''' tapnr and tapname are stored per result. Nothing here checks them against the taps of
        ''' the CT header.
        ''' </summary>
        Dim tapnr As Integer
        Dim tapname As String
        Dim burdenR As Double
        Dim windingR As Double
        Dim alfCalc As Double
    End Structure

    Public Structure struct_CT_ALF
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim NomISecondary As Double
        Dim NomVARating As Double
        Dim NomALF As Double
        ''' <summary>
        ''' AlfResults has no XML attribute. XmlSerializer therefore writes it under the field name,
        ''' with each item under the default element name, which is the type name
        ''' struct_CT_ALF_Results.
        ''' </summary>
        Dim AlfResults() As struct_CT_ALF_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_ALF).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_ALF
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .NomISecondary = Me.NomISecondary
                .NomVARating = Me.NomVARating
                .NomALF = Me.NomALF

                If (Me.AlfResults Is Nothing) Then
                    .AlfResults = Nothing
                Else
                    ' struct_CT_ALF_Results holds numbers and an immutable string, so the cloned
                    ' array is independent of the original.
                    .AlfResults = DirectCast(Me.AlfResults.Clone(), struct_CT_ALF_Results())
                End If

            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_PT_NOLOADI
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim WindingSide As PT_WINDING_SIDE
        Dim Tap As Integer
        <CLSCompliant(False)> Dim ptConfiguration As PT_CONFIGURATION
        ''' <summary>
        ''' NominalV and ReferenceV are separate values, and SetReference is a separate flag.
        ''' Nothing here derives ReferenceV from NominalV.
        ''' </summary>
        Dim NominalV As Double
        Dim SetReference As Boolean
        Dim ReferenceV As Double
        Dim OutputRange As RANGE_OUTPUTS
        Dim TestVoltage As Double
        Dim TestFrequency As Double
        Dim TDMode As enum_TDMODES
        <CLSCompliant(False)> Dim TapChanger As PT_TAP_CHANGER
        <Xml.Serialization.XmlArray("PTNoLoadMeasureList"), Xml.Serialization.XmlArrayItem("PTNoLoadMeasure")> Dim Measures() As struct_noloadmeasures

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_NOLOADI).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New struct_PT_NOLOADI
            With temp
                .OrdinalKey = Me.OrdinalKey
                .WindingSide = Me.WindingSide
                .Tap = Me.Tap
                .NominalV = Me.NominalV
                ' ptConfiguration is assigned whole, which for PT_CONFIGURATION gives the same
                ' copy as its Clone.
                .ptConfiguration = Me.ptConfiguration
                .SetReference = Me.SetReference
                .ReferenceV = Me.ReferenceV
                .OutputRange = Me.OutputRange
                .TestVoltage = Me.TestVoltage
                .TestFrequency = Me.TestFrequency
                .TDMode = Me.TDMode
                ' PT_TAP_CHANGER.Clone copies all twelve of its fields, so the value unboxed here
                ' equals a plain assignment of TapChanger.
                Dim obj As Object = Me.TapChanger.Clone()
                Dim tmpTC As New structures.PT_TAP_CHANGER
                If (obj Is Nothing) Then
                    .TapChanger = tmpTC
                Else
                    .TapChanger = DirectCast(obj, structures.PT_TAP_CHANGER)
                End If
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    ' struct_noloadmeasures holds only value fields and strings, so the copy does
                    ' not share data with the original.
                    .Measures = DirectCast(Me.Measures.Clone(), struct_noloadmeasures())
                End If

            End With
            Return temp
        End Function

    End Structure

    Public Structure struct_noloadmeasures
        Implements ICloneable

        ''' <summary>
        ''' The field is named evaluation in lower case, while other rows use Evaluate or
        ''' Evaluation. XmlSerializer writes names as they stand, so the element here is evaluation.
        ''' </summary>
        Dim evaluation As struct_TestEval
        Dim phase As Integer
        Dim Vout As Double
        Dim Frequency As Double
        Dim VoutMis As Double
        Dim IoutMis As Double
        Dim IoutAtVRef As Double
        Dim FiIout As Double
        Dim WattLoss As Double
        Dim WattLossAtVRef As Double
        Dim Reactance As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New struct_noloadmeasures
            With temp
                .evaluation.evaluated = Me.evaluation.evaluated
                .evaluation.execution = Me.evaluation.execution
                .evaluation.usernote = Me.evaluation.usernote
                .evaluation.automaticnote = Me.evaluation.automaticnote
                .evaluation.data = Me.evaluation.data
                .phase = Me.phase
                .FiIout = Me.FiIout
                .phase = Me.phase
                .Vout = Me.Vout
                .Frequency = Me.Frequency
                .VoutMis = Me.VoutMis
                .IoutMis = Me.IoutMis
                .IoutAtVRef = Me.IoutAtVRef
                .WattLoss = Me.WattLoss
                .WattLossAtVRef = Me.WattLossAtVRef
                .Reactance = Me.Reactance
            End With
            Return temp
        End Function
    End Structure


    ''' <summary>
    ''' this structure contains the info for a short Z test
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_PT_SHORTZ
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        ''' <summary>
        ''' ShortZType and MeasType are separate fields with different enum types. Nothing here
        ''' links them.
        ''' </summary>
        Dim ShortZType As PTSHORTZ_TYPE
        Dim MeasureInput As EXTERNAL_V
        Dim TapPrimary As Integer
        Dim TapSecondary As Integer
        Dim TapTertiary As Integer
        Dim TestRange As RANGE_OUTPUTS
        Dim TestVoltage As Double
        Dim MaxCurrent As Double

        Dim NominalFrequency As Double
        ''' <summary>
        ''' NominalFrequency is one Double, while TestFrequencies lists the frequencies to test.
        ''' Nothing here requires the nominal value to appear in that list.
        ''' </summary>
        <Xml.Serialization.XmlArray("PTShortZFrequencyList"), Xml.Serialization.XmlArrayItem("PTShortZFrequency")> Dim TestFrequencies() As struct_ShortZFrequencies
        Dim Compensate As Boolean
        Dim Material As PT_MATERIAL_
        Dim TMeasurement As Double
        Dim TReference As Double
        ''' <summary>
        ''' Compensate, Material, TMeasurement, TReference and k appear with the same names and
        ''' types in struct_LINEIMPEDANCE, so the two tests store their temperature data the same
        ''' way.
        ''' </summary>
        Dim k As Double


        <CLSCompliant(False)> Dim TapChanger As PT_TAP_CHANGER
        Dim MeasType As PTSHORTZ_MEASTYPE
        <Xml.Serialization.XmlArray("PTShortZMeasureList"), Xml.Serialization.XmlArrayItem("PTShortZMeasure")> Dim Measures() As struct_shortzmeasures
        ''' <summary>
        ''' MeasureIndex is a plain Integer. Nothing here keeps it within the bounds of Measures.
        ''' </summary>
        Dim MeasureIndex As Integer
        <Xml.Serialization.XmlArray("PTShortZCalcMeasureList"), Xml.Serialization.XmlArrayItem("PTShortZCalcMeasure")> Dim CalcMeasures() As struct_shortzcalcmeasures
        Dim GraphMode As PTSHORTZ_CURVE_MODE
        Dim GraphYAxis As enum_PTSHORTZ_YAXIS
        Dim GraphA As Boolean
        Dim GraphB As Boolean
        Dim GraphC As Boolean
        Dim GraphAB As Boolean
        Dim GraphBC As Boolean
        Dim GraphCA As Boolean

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_SHORTZ).OrdinalKey)
        End Function
        ''' <summary>
        ''' All 28 fields are copied. The three arrays are cloned separately, and TapChanger goes
        ''' through its own Clone.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New struct_PT_SHORTZ
            With temp
                .OrdinalKey = Me.OrdinalKey
                .ShortZType = Me.ShortZType
                .MeasureInput = Me.MeasureInput
                .TapPrimary = Me.TapPrimary
                .TapSecondary = Me.TapSecondary
                .TapTertiary = Me.TapTertiary
                .TestRange = Me.TestRange
                .MaxCurrent = Me.MaxCurrent
                .NominalFrequency = Me.NominalFrequency
                .TestVoltage = Me.TestVoltage
                If (Me.TestFrequencies Is Nothing) Then
                    .TestFrequencies = Nothing
                Else
                    ' struct_ShortZFrequencies holds an Integer and a Double, so the cloned array
                    ' is independent of the original.
                    .TestFrequencies = DirectCast(Me.TestFrequencies.Clone(), struct_ShortZFrequencies())
                End If
                .Compensate = Me.Compensate
                .Material = Me.Material
                .TMeasurement = Me.TMeasurement
                .TReference = Me.TReference
                .k = Me.k
                Dim obj = Me.TapChanger.Clone()
                Dim tmpTC As New structures.PT_TAP_CHANGER
                If (obj Is Nothing) Then
                    .TapChanger = tmpTC
                Else
                    .TapChanger = DirectCast(obj, structures.PT_TAP_CHANGER)
                End If
                .MeasType = Me.MeasType
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    ' struct_shortzmeasures holds only value fields and strings, so the cloned
                    ' array is independent. The same holds for CalcMeasures.
                    .Measures = DirectCast(Me.Measures.Clone(), struct_shortzmeasures())
                End If
                .MeasureIndex = Me.MeasureIndex
                If (Me.CalcMeasures Is Nothing) Then
                    .CalcMeasures = Nothing
                Else
                    .CalcMeasures = DirectCast(Me.CalcMeasures.Clone(), struct_shortzcalcmeasures())
                End If
                .GraphMode = Me.GraphMode
                .GraphYAxis = Me.GraphYAxis
                .GraphA = Me.GraphA
                .GraphB = Me.GraphB
                .GraphC = Me.GraphC
                .GraphAB = Me.GraphAB
                .GraphBC = Me.GraphBC
                .GraphCA = Me.GraphCA
            End With
            Return temp
        End Function

    End Structure

#Region "ShortZ Structures"
    Public Enum enum_PTSHORTZ_YAXIS
        ''' <summary>
        ''' The seven members take 0 to 6, from RK_ to LOSS_. A new struct_PT_SHORTZ has GraphYAxis
        ''' RK_.
        ''' </summary>
        RK_ = 0
        RKCALC_
        ZK_
        ZKCALC_
        XK_
        LK_
        LOSS_
    End Enum
    Public Structure struct_shortzmeasures
        Implements ICloneable

        Dim number As Integer
        Dim meastype As PTSHORTZ_MEASTYPE
        Dim evaluation As struct_TestEval
        Dim frequency As Double
        Dim voltage As Double
        Dim current As Double
        Dim voltagemeas As Double
        Dim currentmeas As Double
        Dim FiVac As Double
        Dim WattLoss As Double
        Dim ZkMeas As Double
        Dim Zkcalc As Double
        Dim Xk As Double
        Dim Rkcalc As Double
        Dim RkMeas As Double
        Dim Lk As Double
        Dim Per100Z As Double
        ''' <summary>
        ''' All 17 fields are copied. evaluation is assigned whole, so the result equals a plain
        ''' assignment of the row.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New struct_shortzmeasures

            With temp
                .number = Me.number
                .meastype = Me.meastype
                .evaluation = Me.evaluation
                .frequency = Me.frequency
                .voltage = Me.voltage
                .current = Me.current
                .voltagemeas = Me.voltagemeas
                .currentmeas = Me.currentmeas
                .FiVac = Me.FiVac
                .WattLoss = Me.WattLoss
                .ZkMeas = Me.ZkMeas
                .Zkcalc = Me.Zkcalc
                .Xk = Me.Xk
                .Rkcalc = Me.Rkcalc
                .RkMeas = Me.RkMeas
                .Lk = Me.Lk
                .Per100Z = Me.Per100Z
            End With
            Return temp
        End Function
    End Structure
    Public Structure struct_shortzcalcmeasures
        ''' <summary>
        ''' This row type has no Clone. Arrays of it are copied with Array.Clone, which copies each
        ''' row by value.
        ''' </summary>
        Dim number As Integer
        Dim meastype As PTSHORTZ_MEASTYPE
        Dim evaluation As struct_TestEval
        Dim Zk100 As Double
        Dim ZkNom100 As Double
        Dim DevZk100 As Double
        Dim Xk100 As Double
        Dim XkNom100 As Double
        Dim DevXk100 As Double
    End Structure
    Public Structure struct_ShortZFrequencies
        Implements ICloneable

        Dim Number As Integer
        Dim Frequency As Double

        ''' <summary>
        ''' Both fields are value types, so this equals assignment. struct_LineImpedanceFrequencies
        ''' and struct_TDFrequencies have the same Number and Frequency layout.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_ShortZFrequencies
            With temp
                .Number = Me.Number
                .Frequency = Me.Frequency
            End With
            Return temp
        End Function
    End Structure
#End Region

#Region "Line impedance structure"
    Public Structure struct_LINEIMPEDANCE
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim TestRange As RANGE_OUTPUTS
        ''' <summary>
        ''' MaxVoltage here has no XmlElement attribute. Unlike the earth and step-and-touch tests,
        ''' it is therefore stored under the name MaxVoltage.
        ''' </summary>
        Dim MaxVoltage As Double
        Dim TestCurrent As Double
        '
        <Xml.Serialization.XmlArray("LineImpedanceFrequencyList"), Xml.Serialization.XmlArrayItem("LineImpedanceFrequency")> Dim TestFrequencies() As struct_LineImpedanceFrequencies
        Dim Compensate As Boolean
        Dim Material As PT_MATERIAL_
        Dim TMeasurement As Double
        Dim TReference As Double
        Dim k As Double
        '
        Dim MeasType As LINEIMPEDANCE_MEASTYPE
        '
        Dim ParallelOn As Boolean

        '
        <Xml.Serialization.XmlArray("LineImpedanceMeasureList"), Xml.Serialization.XmlArrayItem("LineImpedanceMeasure")> Dim Measures() As struct_lineimpedancemeasures
        '
        Dim MeasureIndex As Integer
        <Xml.Serialization.XmlArray("LineImpedanceCalcMeasureList"), Xml.Serialization.XmlArrayItem("LineImpedanceCalcMeasure")> Dim CalcMeasures() As struct_lineimpedancecalcmeasures
        <Xml.Serialization.XmlArray("LineImpedanceResultList"), Xml.Serialization.XmlArrayItem("LineImpedanceResult")> Dim Results() As structures.struct_lineimpedanceresults
        Dim GraphMode As LINEIMPEDANCE_CURVE_MODE
        Dim GraphYAxis As enum_LINEIMPEDANCE_YAXIS
        Dim GraphAB As Boolean
        Dim GraphBC As Boolean
        Dim GraphCA As Boolean
        Dim GraphABCon As Boolean
        Dim GraphABCoff As Boolean
        Dim GraphABCgnd As Boolean

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_LINEIMPEDANCE).OrdinalKey)
        End Function
        ''' <summary>
        ''' All 24 fields are copied. The four arrays TestFrequencies, Measures, CalcMeasures and
        ''' Results are each cloned separately.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New struct_LINEIMPEDANCE
            With temp
                .OrdinalKey = Me.OrdinalKey
                .TestRange = Me.TestRange
                .MaxVoltage = Me.MaxVoltage
                .TestCurrent = Me.TestCurrent
                If (Me.TestFrequencies Is Nothing) Then
                    .TestFrequencies = Nothing
                Else
                    .TestFrequencies = DirectCast(Me.TestFrequencies.Clone(), struct_LineImpedanceFrequencies())
                End If
                .Compensate = Me.Compensate
                .Material = Me.Material
                .TMeasurement = Me.TMeasurement
                .TReference = Me.TReference
                .k = Me.k
                .MeasType = Me.MeasType
                .ParallelOn = Me.ParallelOn
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    ' Array.Clone gives a new array. Replacing an element or resizing the array in
                    ' the copy leaves the original's array untouched.
                    .Measures = DirectCast(Me.Measures.Clone(), struct_lineimpedancemeasures())
                End If
                .MeasureIndex = Me.MeasureIndex
                If (Me.CalcMeasures Is Nothing) Then
                    .CalcMeasures = Nothing
                Else
                    .CalcMeasures = DirectCast(Me.CalcMeasures.Clone(), struct_lineimpedancecalcmeasures())
                End If
                If (Me.Results Is Nothing) Then
                    .Results = Nothing
                Else
                    .Results = DirectCast(Me.Results.Clone(), struct_lineimpedanceresults())
                End If
                .GraphMode = Me.GraphMode
                .GraphYAxis = Me.GraphYAxis
                .GraphAB = Me.GraphAB
                .GraphBC = Me.GraphBC
                .GraphCA = Me.GraphCA
                .GraphABCon = Me.GraphABCon
                .GraphABCoff = Me.GraphABCoff
                .GraphABCgnd = Me.GraphABCgnd
            End With
            Return temp
        End Function

    End Structure
    Public Enum enum_LINEIMPEDANCE_YAXIS
        ''' <summary>
        ''' R_ is 0 and X_ is 1, so a new struct_LINEIMPEDANCE has GraphYAxis R_.
        ''' </summary>
        R_ = 0
        X_
    End Enum
    Public Structure struct_lineimpedanceresults
        Dim evaluation As struct_TestEval
        ''' <summary>
        ''' Each result row pairs one result type with a magnitude and a phase. Nothing here checks
        ''' that each type appears only once in Results.
        ''' </summary>
        Dim resulttype As LINEIMPEDANCE_RESULTTYPE
        Dim Magnitude As Double
        Dim Phase As Double
    End Structure
    Public Structure struct_lineimpedancecalcmeasures
        Dim evaluation As struct_TestEval
        Dim calcmeastype As LINEIMPEDANCE_CALCMEASTYPE
        Dim R As Double
        Dim X As Double
        Dim Z As Double
        Dim Fi As Double
    End Structure
    Public Structure struct_lineimpedancemeasures
        Dim number As Integer
        Dim evaluation As struct_TestEval
        Dim meastype As LINEIMPEDANCE_MEASTYPE
        Dim frequency As Double
        Dim voltage As Double
        Dim current As Double
        Dim voltagemeas As Double
        Dim currentmeas As Double
        Dim RMeas As Double
        Dim RCalc As Double
        Dim XMeas As Double
        Dim ZMeas As Double
        Dim Zcalc As Double
        Dim FiMeas As Double
        Dim FiCalc As Double
    End Structure
    Public Structure struct_LineImpedanceFrequencies
        Implements ICloneable

        Dim Number As Integer
        Dim Frequency As Double

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_LineImpedanceFrequencies
            With temp
                .Number = Me.Number
                .Frequency = Me.Frequency
            End With
            Return temp
        End Function
    End Structure

#End Region

    ''' <summary>
    ''' This structure contains the frequencies at which the instrument will sweep
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_TDFrequencies
        Implements ICloneable

        Dim Number As Integer
        Dim Frequency As Double

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_TDFrequencies
            With temp
                ' Both fields are copied, and both are value types, so the result equals a plain
                ' assignment.
                .Number = Me.Number
                .Frequency = Me.Frequency
            End With
            Return temp
        End Function
    End Structure


    Public Structure struct_TDVoltages
        Implements ICloneable

        Dim Number As Integer
        Dim Voltage As Double

        ''' <summary>
        ''' This has the same layout as struct_TDFrequencies with Voltage in place of Frequency, and
        ''' the Clone likewise equals a plain assignment.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_TDVoltages
            With temp
                .Number = Me.Number
                .Voltage = Me.Voltage
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_TDTestsAutoDetails
        Implements ICloneable

        'these parameters identify a single measure
        Dim Number As Integer
        Dim Evaluation As struct_TestEval
        Dim Voltage As Double
        Dim Frequency As Double
        'these parameters are the output of the measure
        Dim Vout As Double
        Dim Iout As Double
        Dim Cp As Double
        Dim Rp As Double
        Dim Td As Double
        Dim TdCalc As Double
        Dim Qf As Double
        Dim CosPhi As Double
        Dim CosPhiCalc As Double
        Dim Loss As Double
        Dim Loss10kV As Double
        Dim Iout10kV As Double
        Dim Ls As Double
        Dim Rs As Double
        Dim Z As Double
        Dim phi As Double 'phase between output and excitation signals 
        'Double measurement results
        Dim Qtest As Double
        Dim Stest As Double
        Dim ITotal As Double


        ''' <summary>
        ''' All 23 fields are copied, Evaluation field by field. Every field is a value type or
        ''' immutable text, so the result equals a plain assignment.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_TDTestsAutoDetails
            With temp
                .Number = Me.Number
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .Voltage = Me.Voltage
                .Frequency = Me.Frequency
                .Vout = Me.Vout
                .Iout = Me.Iout
                .Cp = Me.Cp
                .Rp = Me.Rp
                .Td = Me.Td
                .TdCalc = Me.TdCalc
                .Qf = Me.Qf
                .CosPhi = Me.CosPhi
                .CosPhiCalc = Me.CosPhiCalc
                .Loss = Me.Loss
                .Loss10kV = Me.Loss10kV
                .Iout10kV = Me.Iout10kV
                .Ls = Me.Ls
                .Rs = Me.Rs
                .Z = Me.Z
                .phi = Me.phi
                .Qtest = Me.Qtest
                .Stest = Me.Stest
                .ITotal = Me.ITotal
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_TDTestsAuto
        Implements ICloneable
        Dim Number As Integer
        Dim Evaluation As struct_TestEval
        Dim TDType As TDTESTTYPE
        Dim TDCap As TDCAPACITANCE
        Dim Sweep As TDTESTSWEEP
        Dim Mode As enum_TDMODES
        Dim Voltage As Double
        Dim Frequency As Double
        Dim UseNominal As Boolean
        Dim Cnom As Double
        Dim DFNom As Double
        Dim UseCompensation As Boolean
        Dim k As Double
        <Xml.Serialization.XmlArray("TDTestAutoDetailsList"), Xml.Serialization.XmlArrayItem("TDTestAutoDetails")> Dim TestDetails() As struct_TDTestsAutoDetails

        ''' <summary>
        ''' All 14 fields are copied. TestDetails is the only array, and it gets the independent
        ''' copy described below.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_TDTestsAuto
            With temp
                .Number = Me.Number
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .TDType = Me.TDType
                .TDCap = Me.TDCap
                .Sweep = Me.Sweep
                .Mode = Me.Mode
                .Voltage = Me.Voltage
                .Frequency = Me.Frequency
                .Cnom = Me.Cnom
                .DFNom = Me.DFNom
                .k = Me.k
                .UseCompensation = Me.UseCompensation
                .UseNominal = Me.UseNominal
                If (Me.TestDetails Is Nothing) Then
                    .TestDetails = Nothing
                Else
                    ' struct_TDTestsAutoDetails holds only value fields and immutable strings, so
                    ' this copy is independent.
                    .TestDetails = DirectCast(Me.TestDetails.Clone(), struct_TDTestsAutoDetails())
                End If
            End With
            Return temp
        End Function
    End Structure


    Public Structure struct_TDTests
        Implements ICloneable
        Dim Number As Integer
        Dim Evaluation As struct_TestEval
        Dim Winding As enum_TDWINDING
        Dim Mode As enum_TDMODES
        Dim Voltage As Double
        Dim Frequency As Double
        Dim UseNominal As Boolean
        Dim Cnom As Double
        ''' <summary>
        ''' PFNom is present here but not in struct_TDTestsAuto, which keeps only Cnom and DFNom.
        ''' </summary>
        Dim PFNom As Double
        Dim DFNom As Double
        Dim UseCompensation As Boolean
        Dim k As Double

        ''' <summary>
        ''' All 12 fields are copied. None is an array, so the copy shares nothing with the
        ''' original.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_TDTests
            With temp
                .Number = Me.Number
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .Cnom = Me.Cnom
                .PFNom = Me.PFNom
                .DFNom = Me.DFNom
                .Frequency = Me.Frequency
                .Mode = Me.Mode
                .Winding = Me.Winding
                .Voltage = Me.Voltage
                .k = Me.k
                .UseCompensation = Me.UseCompensation
                .UseNominal = Me.UseNominal
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_TDMeasures
        Implements ICloneable

        'these parameters identify a single measure
        Dim Number As Integer

        'these parameters are the output of the measure
        'and should appear in the preamble of the DC measure window
        Dim Vout As Double
        Dim Iout As Double
        ''' <summary>
        ''' Each of Cp_Ls and Rp_Rs is a single Double, and nothing in the structure records which
        ''' of its two named quantities it holds.
        ''' </summary>
        Dim Cp_Ls As Double
        Dim Rp_Rs As Double
        ' double measurement results
        Dim Meas1 As Double
        Dim Meas2 As Double
        Dim Meas3 As Double
        Dim Meas4 As Double


        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' All nine fields are value types and all are copied, so this equals a plain
            ' assignment.
            Dim temp As New structures.struct_TDMeasures
            With temp
                .Number = Me.Number
                .Vout = Me.Vout
                .Iout = Me.Iout
                .Cp_Ls = Me.Cp_Ls
                .Rp_Rs = Me.Rp_Rs
                .Meas1 = Me.Meas1
                .Meas2 = Me.Meas2
                .Meas3 = Me.Meas3
                .Meas4 = Me.Meas4
            End With
            Return temp

        End Function
    End Structure

    Public Structure struct_TDAmbientConditions
        Implements ICloneable
        Dim AmbientT As Double
        Dim OilT As Double
        Dim Humidity As Double
        Dim BushingType As BUSHING_TYPE

        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' AmbientT, OilT, Humidity and BushingType are all copied, and all are value types.
            Dim temp As New structures.struct_TDAmbientConditions
            With temp
                .AmbientT = Me.AmbientT
                .OilT = Me.OilT
                .Humidity = Me.Humidity
                .BushingType = Me.BushingType
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' Test settings to identify a tan delta auto manual structure
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_TANDELTAAUTO
        Implements ICloneable, IComparable

        'identifier
        Dim OrdinalKey As Integer
        '
        Dim TDTestType As TDTESTTYPE
        Dim TDCapacitance As TDCAPACITANCE
        '
        Dim SetNominals As Boolean
        ''' <summary>
        ''' Cnominal and DFNominal are kept whatever SetNominals holds. Nothing here clears them
        ''' when the flag is False.
        ''' </summary>
        Dim Cnominal As Double
        Dim DFNominal As Double
        Dim Compensation As Boolean
        Dim k As Double
        'ambient conditions
        Dim AmbientCondition As struct_TDAmbientConditions

        'now if single
        Dim SingleMode As enum_TDMODES
        ''' <summary>
        ''' The single, voltage-sweep and frequency-sweep settings are three separate groups, and
        ''' every group is stored and cloned whatever the test actually used.
        ''' </summary>
        Dim SingleVoltage As Double
        Dim SingleFrequency As Double
        '
        'now if vsweep
        Dim VSweepMode As enum_TDMODES
        ''' <summary>
        ''' Each voltage-sweep entry is a struct_TDVoltages row. XmlSerializer writes them as a
        ''' VSweepVoltageList element with VSweepVoltage items.
        ''' </summary>
        <Xml.Serialization.XmlArray("VSweepVoltageList"), Xml.Serialization.XmlArrayItem("VSweepVoltage")> Dim VSweepVoltage() As struct_TDVoltages
        Dim VSweepFrequency As Double
        '
        'now if fsweep
        Dim FSweepMode As enum_TDMODES
        Dim FSweepVoltage As Double
        <Xml.Serialization.XmlArray("FSweepFrequencyList"), Xml.Serialization.XmlArrayItem("FSweepFrequency")> Dim FSweepFrequency() As struct_TDFrequencies

        ''' <summary>
        ''' NumInductors defaults to enum_INDUCTORS.ONE_, value 0.
        ''' </summary>
        Dim NumInductors As enum_INDUCTORS
        '
        <Xml.Serialization.XmlArray("TDTestAutoList"), Xml.Serialization.XmlArrayItem("TDTestAuto")> Dim Tests() As struct_TDTestsAuto
        Dim GraphMode As TD_CURVE_MODE
        Dim GraphYAxis As enum_TDGRAPH_YAXIS
        '
        Dim ReactorMode As enum_TDMODES  'used to decide which module/function will be called

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_TANDELTAAUTO).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_TANDELTAAUTO
            With temp
                .OrdinalKey = Me.OrdinalKey
                .TDTestType = Me.TDTestType
                .TDCapacitance = Me.TDCapacitance
                .SetNominals = Me.SetNominals
                .Cnominal = Me.Cnominal
                .DFNominal = Me.DFNominal
                .Compensation = Me.Compensation
                .k = Me.k
                .SingleMode = Me.SingleMode
                .SingleFrequency = Me.SingleFrequency
                .SingleVoltage = Me.SingleVoltage
                .VSweepMode = Me.VSweepMode
                .VSweepFrequency = Me.VSweepFrequency

                If (Me.VSweepVoltage Is Nothing) Then
                    .VSweepVoltage = Nothing
                Else
                    ' struct_TDVoltages holds an Integer and a Double, so this cloned array is
                    ' independent of the original, and so is FSweepFrequency below.
                    .VSweepVoltage = DirectCast(Me.VSweepVoltage.Clone(), struct_TDVoltages())
                End If
                .FSweepMode = Me.FSweepMode
                .FSweepVoltage = Me.FSweepVoltage

                If (Me.FSweepFrequency Is Nothing) Then
                    .FSweepFrequency = Nothing
                Else
                    .FSweepFrequency = DirectCast(Me.FSweepFrequency.Clone(), struct_TDFrequencies())
                End If

                .NumInductors = Me.NumInductors
                If (Me.Tests Is Nothing) Then
                    .Tests = Nothing
                Else
                    ' Array.Clone copies each struct_TDTestsAuto element by value, but each
                    ' element's TestDetails array is the same object as in the original. Changes
                    ' to a detail row show up in both copies.
                    .Tests = DirectCast(Me.Tests.Clone(), struct_TDTestsAuto())
                End If
                ' struct_TDAmbientConditions holds three Doubles and an enum. Assigning it whole
                ' gives the same copy as its Clone.
                .AmbientCondition = Me.AmbientCondition
                .GraphMode = Me.GraphMode
                .GraphYAxis = Me.GraphYAxis
                .ReactorMode = Me.ReactorMode
            End With
            Return temp
        End Function
    End Structure


    ''' <summary>
    ''' Test settings to identify a manual sequencer
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_MANSEQUENCER
        Implements ICloneable, IComparable

        'identifier
        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim isLoaded As Boolean
        '
        Dim Repeat As Boolean
        Dim CycleShot As Boolean
        Dim CycleRamp As Boolean
        Dim RampLock As Boolean
        'info lasting for the whole test
        Dim RampType As Integer
        Dim Output As RANGE_OUTPUTS
        Dim Frequency As Double
        Dim FromValue As Double
        Dim Gradient As Double
        Dim ShotValue As Double
        Dim Time As Double
        'info for each cycle
        Dim Trigger As MANSEQUENCER_TRIGGER
        Dim TriggerThreshold As Double
        Dim SwitchOff As Boolean
        ''' <summary>
        ''' XmlSerializer writes Cycles as a ManualSequencerCycleList element with one
        ''' ManualSequencerCycle element per cycle.
        ''' </summary>
        <Xml.Serialization.XmlArray("ManualSequencerCycleList"), Xml.Serialization.XmlArrayItem("ManualSequencerCycle")> Dim Cycles() As struct_cycles
        Dim Meas1 As MANSEQUENCER_MEASURE
        Dim Meas2 As MANSEQUENCER_MEASURE
        Dim Calc1 As MANSEQUENCER_CALC
        Dim Calc2 As MANSEQUENCER_CALC
        <Xml.Serialization.XmlArray("ManualSequencerMeasureList"), Xml.Serialization.XmlArrayItem("ManualSequencerMeasure")> Dim Measures() As struct_measures

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_MANSEQUENCER).OrdinalKey)
        End Function

        ''' <summary>
        ''' All 23 fields are copied. Cycles and Measures get new arrays, while Meas1, Meas2, Calc1
        ''' and Calc2 are assigned directly.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_MANSEQUENCER
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .isLoaded = Me.isLoaded
                .Repeat = Me.Repeat
                .CycleShot = Me.CycleShot
                .CycleRamp = Me.CycleRamp
                .RampLock = Me.RampLock
                .RampType = Me.RampType
                .Output = Me.Output
                .Frequency = Me.Frequency
                .FromValue = Me.FromValue
                .Gradient = Me.Gradient
                .ShotValue = Me.ShotValue
                .Time = Me.Time
                .Trigger = Me.Trigger
                .TriggerThreshold = Me.TriggerThreshold
                .SwitchOff = Me.SwitchOff
                If (Me.Cycles Is Nothing) Then
                    .Cycles = Nothing
                Else
                    .Cycles = DirectCast(Me.Cycles.Clone(), structures.struct_cycles())
                End If
                .Meas1 = Me.Meas1
                .Meas2 = Me.Meas2
                .Calc1 = Me.Calc1
                .Calc2 = Me.Calc2
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    .Measures = DirectCast(Me.Measures.Clone(), structures.struct_measures())
                End If

            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CTPOL
        Dim Number As Integer
        ''' <summary>
        ''' Location is an immutable string, and each point carries its own Evaluate and
        ''' ResultValidity.
        ''' </summary>
        Dim Location As String
        Dim PhaseShift As Double
        Dim Evaluate As struct_TestEval
        Dim ResultValidity As struct_CTPOL_Results
    End Structure

    Public Structure struct_POLARITY
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer 'key of the element in the tree
        Dim isLoaded As Boolean
        Dim Range As RANGE_OUTPUTS
        Dim TestCurrent As Double
        Dim Detector As POL_DETECTION
        Dim Ton As Double
        Dim Toff As Double
        <Xml.Serialization.XmlArray("PolarityPointList"), Xml.Serialization.XmlArrayItem("PolarityPoint")> Dim TestPoints() As struct_CTPOL

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_POLARITY).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_POLARITY
            With temp
                .OrdinalKey = Me.OrdinalKey
                .isLoaded = Me.isLoaded
                .Range = Me.Range
                .TestCurrent = Me.TestCurrent
                .Detector = Me.Detector
                .Ton = Me.Ton
                .Toff = Me.Toff
                If (Me.TestPoints Is Nothing) Then
                    .TestPoints = Nothing
                Else
                    ' struct_CTPOL holds an Integer, a string, a Double, a struct_TestEval and a
                    ' Result pair, so the cloned array is independent of the original.
                    .TestPoints = DirectCast(Me.TestPoints.Clone(), structures.struct_CTPOL())
                End If
            End With
            Return temp
        End Function

    End Structure

    Public Structure struct_TAP_CHANGER
        Implements ICloneable

        ''' <summary>
        ''' flag true if present
        ''' </summary>
        ''' <remarks></remarks>
        Dim present As Boolean

        ''' <summary>
        ''' side defaults to PT_WINDING_SIDE.HV_. SerialNUmber, Manufacturer and Model are Nothing
        ''' in a new instance.
        ''' </summary>
        Dim side As PT_WINDING_SIDE
        Dim SerialNUmber As String
        Dim Manufacturer As String
        Dim Model As String
        'this variable contains the time the tap changer takes to make a single commutation (usually 3-4 secs).
        Dim SwitchTime As Double
        ''' <summary>
        ''' Each tap is written as a Tap element inside a TapsList element.
        ''' </summary>
        <Xml.Serialization.XmlArray("TapsList"), Xml.Serialization.XmlArrayItem(GetType(structures.struct_PTTAP), ElementName:="Tap")> Dim taps() As struct_PTTAP

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_TAP_CHANGER
            With temp
                .present = Me.present
                .side = Me.side
                .SerialNUmber = Me.SerialNUmber
                .Manufacturer = Me.Manufacturer
                .Model = Me.Model
                .SwitchTime = Me.SwitchTime
                If (Me.taps Is Nothing) Then
                    .taps = Nothing
                Else
                    ' struct_PTTAP holds numbers, a Boolean and an immutable Name string, so the
                    ' cloned tap array is independent of the original.
                    .taps = DirectCast(Me.taps.Clone(), structures.struct_PTTAP())
                End If
            End With
            Return temp
        End Function
    End Structure

    <CLSCompliant(False)> _
    Public Structure PT_TAP_CHANGER
        Implements ICloneable

        ''' <summary>
        ''' Public and Dim fields in this structure are equally public and equally serialized. The
        ''' mix of keywords changes nothing.
        ''' </summary>
        Public STCS As Boolean
        Public AutoTap As PT_TAPTYPE
        Public Pulse As Double

        Public ActualTap As Integer
        Public StartTap As Integer
        Public StopTap As Integer

        Public SkipOLTC As Boolean
        Public BothDirections As Boolean
        ''' <summary>
        ''' Dim in a Structure is Public too, so AutoPhase is as visible and as serializable as the
        ''' Public fields around it.
        ''' </summary>
        Dim AutoPhase As PT_TAPPHASE
        Public Phase As PT_PHASE_
        Public MaxSynchroTime As Double
        Public MaxWaitTime As Double


        ''' <summary>
        ''' All twelve fields are copied. The result therefore equals assigning the structure, which
        ''' is why callers that unbox it get the same value a plain assignment would give.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.PT_TAP_CHANGER
            With temp
                .STCS = Me.STCS
                .AutoTap = Me.AutoTap
                .Pulse = Me.Pulse

                .ActualTap = Me.ActualTap
                .StartTap = Me.StartTap
                .StopTap = Me.StopTap

                .SkipOLTC = Me.SkipOLTC
                .BothDirections = Me.BothDirections
                .AutoPhase = Me.AutoPhase
                .Phase = Me.Phase
                .MaxSynchroTime = Me.MaxSynchroTime
                .MaxWaitTime = Me.MaxWaitTime
            End With
            Return temp
        End Function

    End Structure
#End Region

#Region "VT"

#Region "Header"
    Public Structure struct_VT_HEADER
        Implements ICloneable

        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim isLoaded As Boolean

        Dim Substation As String
        Dim Feeder As String
        Dim Phase As CT_PHASE_
        Dim Location As String
        'general data
        Dim Operator_ As String
        Dim Manufacturer As String
        Dim Model As String
        Dim SerialNumber As String
        'ratings
        Dim PrimaryVoltage As Double
        ''' <summary>
        ''' Each nominal voltage is stored as a number with a separate NOMINAL_VOLTAGE type field.
        ''' Nothing here converts between them.
        ''' </summary>
        Dim VPrimType As NOMINAL_VOLTAGE
        Dim SecondaryVoltage As Double
        Dim VSecType As NOMINAL_VOLTAGE
        Dim VARating As Double

        Dim PowerFactor As Double
        Dim Cn1 As Double
        Dim Td1 As Double
        Dim Tolerances As struct_VT_TOLERANCES
        '
        Dim TrasfoType As enum_TRASFOTYPE
        Dim NominalIEC61850_9 As struct_IEC61850_9
        <Xml.Serialization.XmlArray("IEC_9List"), Xml.Serialization.XmlArrayItem("IEC_9")> Dim CapturedIEC61850_9() As struct_IEC61850_9

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_VT_HEADER
            With temp
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .isLoaded = Me.isLoaded
                .Substation = Me.Substation
                .Feeder = Me.Feeder
                .Phase = Me.Phase
                .Location = Me.Location
                .Manufacturer = Me.Manufacturer
                .Model = Me.Model
                .Operator_ = Me.Operator_
                .SerialNumber = Me.SerialNumber
                .PrimaryVoltage = Me.PrimaryVoltage
                .VPrimType = Me.VPrimType
                .SecondaryVoltage = Me.SecondaryVoltage
                .VSecType = Me.VSecType
                .VARating = Me.VARating
                .PowerFactor = Me.PowerFactor
                .Cn1 = Me.Cn1
                .Td1 = Me.Td1
                ' These 14 assignments cover every field of struct_VT_TOLERANCES, so the result
                ' equals assigning Tolerances whole.
                .Tolerances.ChkAll = Me.Tolerances.ChkAll
                .Tolerances.ChkBurdenCosFi = Me.Tolerances.ChkBurdenCosFi
                .Tolerances.ChkBurdenVA = Me.Tolerances.ChkBurdenVA
                .Tolerances.ChkClamp = Me.Tolerances.ChkClamp
                .Tolerances.ChkPolarity = Me.Tolerances.ChkPolarity
                .Tolerances.ChkRatio = Me.Tolerances.ChkRatio
                .Tolerances.ChkCapacitance = Me.Tolerances.ChkCapacitance
                .Tolerances.ChkDF = Me.Tolerances.ChkDF
                .Tolerances.TolBurdenCosFi = Me.Tolerances.TolBurdenCosFi
                .Tolerances.TolClamp = Me.Tolerances.TolClamp
                .Tolerances.TolPolarity = Me.Tolerances.TolPolarity
                .Tolerances.TolRatio = Me.Tolerances.TolRatio
                .Tolerances.TolCapacitance = Me.Tolerances.TolCapacitance
                .Tolerances.TolDF = Me.Tolerances.TolDF
                .TrasfoType = Me.TrasfoType
                ' struct_IEC61850_9.Clone copies all seven fields. The value unboxed below
                ' therefore equals assigning NominalIEC61850_9 directly.
                Dim obj = Me.NominalIEC61850_9.Clone()
                Dim tmpval As New structures.struct_IEC61850_9
                If obj Is Nothing Then
                    .NominalIEC61850_9 = tmpval
                Else
                    .NominalIEC61850_9 = DirectCast(obj, structures.struct_IEC61850_9)
                End If
                If (Me.CapturedIEC61850_9 Is Nothing) Then
                    .CapturedIEC61850_9 = Nothing
                Else
                    ' struct_IEC61850_9 holds Integers and immutable strings, so the captured list
                    ' is copied independently.
                    .CapturedIEC61850_9 = DirectCast(Me.CapturedIEC61850_9.Clone(), struct_IEC61850_9())
                End If
            End With
            Return temp
        End Function

    End Structure
#End Region

#Region "Ratio"
    Public Structure struct_VT_IEC9
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer

        Dim Evaluation As struct_TestEval
        '
        Dim NomVPrimary As Double
        Dim NomVPrimType As NOMINAL_VOLTAGE
        '
        Dim NominalIEC61850_9 As struct_IEC61850_9
        Dim TestRange As RANGE_OUTPUTS
        Dim TestV As Double
        Dim TestFrequency As Double
        '
        Dim MeasVPrimary As Double
        Dim MeasVSecondary As Double
        Dim MeasVSecondaryAngle As Double
        '
        Dim ResCorrectedVSec As Double
        Dim ResRatio As Double
        Dim ResErrorPer100 As Double
        Dim ResPolarity As POLARITY_
        Dim ResultValidity As struct_VT_RATIO_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_VT_IEC9).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_VT_IEC9
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .NomVPrimary = Me.NomVPrimary
                .NomVPrimType = Me.NomVPrimType
                'deep copy of the NomIEC... structure
                Dim sval As New structures.struct_IEC61850_9
                Dim robj As Object = Me.NominalIEC61850_9.Clone
                If (robj Is Nothing) Then
                    .NominalIEC61850_9 = sval
                Else
                    .NominalIEC61850_9 = DirectCast(robj, structures.struct_IEC61850_9)
                End If
                .TestRange = Me.TestRange
                .TestV = Me.TestV
                .TestFrequency = Me.TestFrequency
                .MeasVPrimary = Me.MeasVPrimary
                .MeasVSecondary = Me.MeasVSecondary
                .MeasVSecondaryAngle = Me.MeasVSecondaryAngle
                .ResCorrectedVSec = Me.ResCorrectedVSec
                .ResRatio = Me.ResRatio
                .ResErrorPer100 = Me.ResErrorPer100
                .ResPolarity = Me.ResPolarity
                ' struct_VT_RATIO_Results has just these two fields, so this pair of assignments
                ' copies ResultValidity fully.
                .ResultValidity.Polarity = Me.ResultValidity.Polarity
                .ResultValidity.Ratio = Me.ResultValidity.Ratio
            End With
            Return temp
        End Function

    End Structure

    ''' <summary>
    ''' this structure contains the info identifying a single ratio vt test
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_VT_RATIO
        Implements ICloneable, IComparable

        'the nominal data is not used in the test because they're entered manually, only saved in the database files
        'nominal data
        Dim OrdinalKey As Integer
        'the output ratio vt test can be polartity or ratio one
        Dim RatioType As RATIO_TYPE
        Dim Evaluation As struct_TestEval


        Dim AutomaticTest As Boolean
        Dim NomVPrimary As Double
        Dim NomVPrimType As NOMINAL_VOLTAGE


        Dim NomVSecondary As Double
        Dim NomVSecType As NOMINAL_VOLTAGE


        ''' <summary>
        ''' NomVRatio is stored on its own. Nothing here recomputes it from NomVPrimary and
        ''' NomVSecondary.
        ''' </summary>
        Dim NomVRatio As Double
        'info about the measurement
        Dim TestRange As RANGE_OUTPUTS
        Dim TestV As Double
        Dim TestFrequency As Double
        Dim ExternalV As EXTERNAL_V


        Dim MeasVPrimary As Double
        Dim MeasVSecManualInput As Boolean
        Dim MeasVSecondary As Double
        Dim MeasVSecondaryAngle As Double

        Dim ResCorrectedVSec As Double
        Dim ResRatio As Double
        Dim ResErrorPer100 As Double
        Dim ResPolarity As POLARITY_
        Dim ResultValidity As struct_VT_RATIO_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_VT_RATIO).OrdinalKey)
        End Function

        ''' <summary>
        ''' All 22 fields are copied, and each is a value type or a string, so the copy is
        ''' independent of the original.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_VT_RATIO
            With temp
                .OrdinalKey = Me.OrdinalKey
                .RatioType = Me.RatioType
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .NomVPrimary = Me.NomVPrimary
                .NomVPrimType = Me.NomVPrimType

                .NomVSecondary = Me.NomVSecondary

                .NomVSecType = Me.NomVSecType
                .NomVRatio = Me.NomVRatio
                .TestRange = Me.TestRange
                .TestV = Me.TestV
                .TestFrequency = Me.TestFrequency

                .ExternalV = Me.ExternalV

                .MeasVPrimary = Me.MeasVPrimary
                .MeasVSecManualInput = Me.MeasVSecManualInput
                .MeasVSecondary = Me.MeasVSecondary
                .MeasVSecondaryAngle = Me.MeasVSecondaryAngle
                .ResCorrectedVSec = Me.ResCorrectedVSec
                .ResRatio = Me.ResRatio
                .ResErrorPer100 = Me.ResErrorPer100
                .ResPolarity = Me.ResPolarity
                .ResultValidity.Polarity = Me.ResultValidity.Polarity
                .ResultValidity.Ratio = Me.ResultValidity.Ratio
            End With
            Return temp
        End Function


    End Structure

#End Region

#Region "Burden"
    ''' <summary>
    ''' This structure contains the info for a single test of a VT Burden
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_VT_BURDEN
        Implements ICloneable, IComparable

        'nominal data
        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim NomVSecondary As Double
        ''' <summary>
        ''' This field is spelled NomVsecType, with a lower-case s, while struct_VT_RATIO uses
        ''' NomVSecType. XML element names follow each spelling, so the two differ in stored files.
        ''' </summary>
        Dim NomVsecType As NOMINAL_VOLTAGE
        'measurement info
        Dim TestRange As RANGE_OUTPUTS
        Dim TestV As Double
        Dim TestFrequency As Double
        Dim MeasVSecondary As Double
        Dim MeasCurrentClamp As struct_CURRENT_CLAMP
        Dim MeasISecondary As Double
        Dim MeasISecondaryAngle As Double
        Dim MeasIManualInput As Boolean


        'result
        Dim ResBurden As Double
        Dim ResPowerFactor As Double
        Dim ResultValidity As struct_VT_BURDEN_Results
        'added
        Dim NomVARating As Double
        Dim NomPowerFactor As Double
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_VT_BURDEN).OrdinalKey)
        End Function

        ''' <summary>
        ''' All 18 fields are copied, including the two nominal values declared after the results.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_VT_BURDEN
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .NomVSecondary = Me.NomVSecondary
                .NomVsecType = Me.NomVsecType
                .TestRange = Me.TestRange
                .TestV = Me.TestV
                .TestFrequency = Me.TestFrequency
                .MeasVSecondary = Me.MeasVSecondary
                .MeasISecondary = Me.MeasISecondary
                .MeasISecondaryAngle = Me.MeasISecondaryAngle
                .MeasIManualInput = Me.MeasIManualInput
                ' struct_CURRENT_CLAMP holds only value fields, so copying its members one by one
                ' equals assigning the whole structure.
                .MeasCurrentClamp.Enabled = Me.MeasCurrentClamp.Enabled
                .MeasCurrentClamp.Primary = Me.MeasCurrentClamp.Primary
                .MeasCurrentClamp.Secondary = Me.MeasCurrentClamp.Secondary
                .MeasCurrentClamp.Output = Me.MeasCurrentClamp.Output
                .ResBurden = Me.ResBurden
                .ResPowerFactor = Me.ResPowerFactor
                .ResultValidity.Burden = Me.ResultValidity.Burden
                .ResultValidity.PowerFactor = Me.ResultValidity.PowerFactor
                .NomVARating = Me.NomVARating
                .NomPowerFactor = Me.NomPowerFactor
            End With

            Return temp
        End Function

    End Structure
#End Region

#End Region
#Region "PT"
    ''' <summary>
    ''' Serializable concerns the runtime serializers. XmlSerializer writes the public fields here
    ''' without it.
    ''' </summary>
    <Serializable()> _
    Public Structure struct_PT_TOLERANCES
        Public ChkAll As Boolean
        Public ChkRatio As Boolean
        Public TolRatio As Double

        Public ChkResistance As Boolean
        Public TolResistance As Double
        Public ChkCapacitance As Boolean
        Public TolCapacitance As Double

        Public ChkDF As Boolean
        Public TolDF As Double

    End Structure

    Public Structure struct_PTTAP
        Implements ICloneable

        ''' <summary>
        ''' RWind is kept whatever RWindPresent holds. Nothing here clears one when the other
        ''' changes.
        ''' </summary>
        Dim Number As Integer
        Dim Name As String
        Dim Voltage As Double
        Dim RWindPresent As Boolean
        Dim RWind As Double

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PTTAP
            With temp
                .Number = Me.Number
                .Name = Me.Name
                ' All five fields are copied. Name is an immutable string, so this equals a plain
                ' assignment.
                .Voltage = Me.Voltage
                .RWindPresent = Me.RWindPresent
                .RWind = Me.RWind
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_PT_HEADER
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim isLoaded As Boolean
        Dim Substation As String
        Dim Feeder As String
        Dim Location As String
        Dim Operator_ As String
        Dim Manufacturer As String
        Dim Model As String
        Dim SerialNumber As String
        <CLSCompliant(False)> Dim PtConfiguration As PT_CONFIGURATION
        Dim ZeroSeqPrim As Double
        Dim ZeroSeqSec As Double
        Dim ZeroSeqTert As Double
        Dim RWindHV As Double
        Dim RWindLV As Double
        Dim RWindT As Double
        Dim CnHvLv As Double
        Dim CnLvT As Double
        Dim CnHvT As Double
        Dim CnHvGnd As Double
        Dim CnLvGnd As Double
        Dim CnTGnd As Double
        Dim TDnHvLv As Double
        Dim TDnLvT As Double
        Dim TDnHvT As Double
        Dim TDnHvGnd As Double
        Dim TDnLvGnd As Double
        Dim TDnTGnd As Double
        Dim Zpu3ph As Double
        Dim WLoss3ph As Double
        Dim Zpu1ph As Double
        Dim WLoss1ph As Double
        ''' <summary>
        ''' The five bushing arrays are separate. Nothing here keeps their lengths equal or ties
        ''' index i in one to index i in another.
        ''' </summary>
        <Xml.Serialization.XmlArray("BushSNList"), Xml.Serialization.XmlArrayItem("BushSN")> Dim BushSN() As String
        <Xml.Serialization.XmlArray("BushC1nList"), Xml.Serialization.XmlArrayItem("BushC1n")> Dim BushC1n() As Double
        <Xml.Serialization.XmlArray("BushTd1nList"), Xml.Serialization.XmlArrayItem("BushTd1n")> Dim BushTd1n() As Double
        <Xml.Serialization.XmlArray("BushC2nList"), Xml.Serialization.XmlArrayItem("BushC2n")> Dim BushC2n() As Double
        <Xml.Serialization.XmlArray("BushTd2nList"), Xml.Serialization.XmlArrayItem("BushTd2n")> Dim BushTd2n() As Double
        Dim OLTCpresent As Boolean
        Dim OLTCside As PT_WINDING_SIDE
        Dim OLTCSerialNUmber As String
        Dim OLTCManufacturer As String
        Dim OLTCModel As String
        Dim OLTCSwitchTime As Double
        ''' <summary>
        ''' The same struct_PTTAP type is written as OLTCTap here and as DETCTap below, so the two
        ''' lists stay apart in the file.
        ''' </summary>
        <Xml.Serialization.XmlArray("OLTCTapsList"), Xml.Serialization.XmlArrayItem(GetType(structures.struct_PTTAP), ElementName:="OLTCTap")> Dim OLTCtaps() As struct_PTTAP
        Dim DETCpresent As Boolean
        Dim DETCside As PT_WINDING_SIDE
        Dim DETCSerialNUmber As String
        Dim DETCManufacturer As String
        Dim DETCModel As String
        Dim DETCSwitchTime As Double
        <Xml.Serialization.XmlArray("DETCTapsList"), Xml.Serialization.XmlArrayItem(GetType(structures.struct_PTTAP), ElementName:="DETCTap")> Dim DETCtaps() As struct_PTTAP
        Dim OilType As String
        Dim OilBDV As String
        Dim OilCn As Double
        Dim OilTdn As Double
        ''' <summary>
        ''' XmlElement with only a type keeps the field name, so Tolerances is stored as a
        ''' Tolerances element.
        ''' </summary>
        <Xml.Serialization.XmlElement(GetType(structures.struct_PT_TOLERANCES))> Dim Tolerances As struct_PT_TOLERANCES

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_HEADER).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PT_HEADER
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .isLoaded = Me.isLoaded
                .Substation = Me.Substation
                .Feeder = Me.Feeder
                .Location = Me.Location
                .Operator_ = Me.Operator_
                .Manufacturer = Me.Manufacturer
                .Model = Me.Model
                .SerialNumber = Me.SerialNumber
                ' PT_CONFIGURATION holds only value-type fields, so plain assignment already gives
                ' an independent copy. It matches what PT_CONFIGURATION.Clone returns.
                .PtConfiguration = Me.PtConfiguration
                .ZeroSeqPrim = Me.ZeroSeqPrim
                .ZeroSeqSec = Me.ZeroSeqSec
                .ZeroSeqTert = Me.ZeroSeqTert
                .CnHvGnd = Me.CnHvGnd
                .CnHvLv = Me.CnHvLv
                .CnHvT = Me.CnHvT
                .CnLvGnd = Me.CnLvGnd
                .CnLvT = Me.CnLvT
                .CnTGnd = Me.CnTGnd
                .TDnHvGnd = Me.TDnHvGnd
                .TDnHvLv = Me.TDnHvLv
                .TDnHvT = Me.TDnHvT
                .TDnLvGnd = Me.TDnLvGnd
                .TDnLvT = Me.TDnLvT
                .TDnTGnd = Me.TDnTGnd
                .Zpu3ph = Me.Zpu3ph
                .WLoss3ph = Me.WLoss3ph
                .Zpu1ph = Me.Zpu1ph
                .WLoss1ph = Me.WLoss1ph
                .RWindHV = Me.RWindHV
                .RWindLV = Me.RWindLV
                .RWindT = Me.RWindT
                ' Unlike OLTCtaps and DETCtaps below, the five bushing arrays are cloned without a
                ' Nothing check. All five must be allocated before Clone is called, or it throws
                ' NullReferenceException.
                .BushSN = DirectCast(Me.BushSN.Clone(), String())
                .BushC1n = DirectCast(Me.BushC1n.Clone(), Double())
                .BushC2n = DirectCast(Me.BushC2n.Clone(), Double())
                .BushTd1n = DirectCast(Me.BushTd1n.Clone(), Double())
                .BushTd2n = DirectCast(Me.BushTd2n.Clone(), Double())
                ' struct_PT_TOLERANCES has exactly these nine fields, so the copy is complete.
                .Tolerances.ChkAll = Me.Tolerances.ChkAll
                .Tolerances.ChkRatio = Me.Tolerances.ChkRatio
                .Tolerances.ChkResistance = Me.Tolerances.ChkResistance
                .Tolerances.ChkCapacitance = Me.Tolerances.ChkCapacitance
                .Tolerances.ChkDF = Me.Tolerances.ChkDF
                .Tolerances.TolRatio = Me.Tolerances.TolRatio
                .Tolerances.TolResistance = Me.Tolerances.TolResistance
                .Tolerances.TolCapacitance = Me.Tolerances.TolCapacitance
                .Tolerances.TolDF = Me.Tolerances.TolDF
                .OLTCManufacturer = Me.OLTCManufacturer
                .OLTCModel = Me.OLTCModel
                .OLTCpresent = Me.OLTCpresent
                .OLTCSerialNUmber = Me.OLTCSerialNUmber
                .OLTCside = Me.OLTCside
                .OLTCSwitchTime = Me.OLTCSwitchTime
                If (Me.OLTCtaps Is Nothing) Then
                    .OLTCtaps = Nothing
                Else
                    .OLTCtaps = DirectCast(Me.OLTCtaps.Clone(), structures.struct_PTTAP())
                End If
                .DETCManufacturer = Me.DETCManufacturer
                .DETCModel = Me.DETCModel
                .DETCpresent = Me.DETCpresent
                .DETCSerialNUmber = Me.DETCSerialNUmber
                .DETCside = Me.DETCside
                .DETCSwitchTime = Me.DETCSwitchTime
                If (Me.DETCtaps Is Nothing) Then
                    .DETCtaps = Nothing
                Else
                    .DETCtaps = DirectCast(Me.DETCtaps.Clone(), structures.struct_PTTAP())
                End If
                .OilType = Me.OilType
                .OilBDV = Me.OilBDV
                .OilCn = Me.OilCn
                .OilTdn = Me.OilTdn
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_PTRATIO_Measures
        ''' <summary>
        ''' Each ratio row carries its own ResultValidity and Evaluation, separate from any result
        ''' held elsewhere.
        ''' </summary>
        Dim Evaluation As struct_TestEval
        Dim RatioType As PT_RATIOTYPE
        Dim Phase As PT_PHASE_
        Dim VPrimNom As Double
        Dim VPrim As Double
        Dim IPrim As Double
        Dim FiIPrim As Double
        Dim VSec As Double
        Dim FiVSec As Double
        Dim Ratio As Double
        Dim Err100 As Double
        Dim RTDNominalCap As Double
        Dim RTDMeasuredCap As Double
        Dim ResultValidity As struct_PT_RATIO_Results
    End Structure

    Public Structure struct_PT_RATIO
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim TapPrimary As Integer
        Dim TapSecondary As Integer
        Dim TapTertiary As Integer
        Dim RatioType As PT_RATIOTYPE
        <CLSCompliant(False)> Dim ptConfiguration As PT_CONFIGURATION
        Dim NomRatio As Double
        Dim TestRange As RANGE_OUTPUTS
        Dim TestV As Double
        Dim TestFrequency As Double
        <CLSCompliant(False)> Dim TapChanger As PT_TAP_CHANGER
        <Xml.Serialization.XmlArray("PTRatioMeasureList"), Xml.Serialization.XmlArrayItem("PTRatioMeasure")> Dim Measures() As struct_PTRATIO_Measures
        ''' <summary>
        ''' RTDMeasure and RTDCapacitance sit on the test, while each row keeps its own
        ''' RTDNominalCap and RTDMeasuredCap. Nothing here links the two levels.
        ''' </summary>
        Dim RTDMeasure As Boolean
        Dim RTDCapacitance As Double

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_RATIO).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PT_RATIO
            With temp
                .OrdinalKey = Me.OrdinalKey
                .TapPrimary = Me.TapPrimary
                .TapSecondary = Me.TapSecondary
                .TapTertiary = Me.TapTertiary
                .RatioType = Me.RatioType
                ' ptConfiguration is assigned directly here, while TapChanger below goes through
                ' its Clone. Both give full copies.
                .ptConfiguration = Me.ptConfiguration
                .NomRatio = Me.NomRatio
                .TestRange = Me.TestRange
                .TestV = Me.TestV
                .TestFrequency = Me.TestFrequency
                Dim obj As Object = Me.TapChanger.Clone()
                Dim tmpTC As New structures.PT_TAP_CHANGER
                If (obj Is Nothing) Then
                    .TapChanger = tmpTC
                Else
                    .TapChanger = DirectCast(obj, structures.PT_TAP_CHANGER)
                End If
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    ' The ratio rows are copied into a new array. Each row is copied by value.
                    .Measures = DirectCast(Me.Measures.Clone(), struct_PTRATIO_Measures())
                End If
                .RTDMeasure = Me.RTDMeasure
                .RTDCapacitance = Me.RTDCapacitance
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_PT_DEMAGNETIZER
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim TestRange As RANGE_OUTPUTS
        Dim TestI As Double

        Dim TestWinding As PT_WINDING_SIDE
        Dim TestPhase As PT_PHASE_

        Dim MeasCurrentDC As Double
        Dim MeasVoltageDC As Double

        Dim ResTime As Double
        Dim ResMeasuredRes As Double

        ''' <summary>
        ''' ResTestExecuted is a Boolean array. Nothing here ties its length to DemagnetizeSamples.
        ''' </summary>
        <Xml.Serialization.XmlArray("ResTestExecutedList"), Xml.Serialization.XmlArrayItem("ResTestExecuted")> Dim ResTestExecuted() As Boolean
        <Xml.Serialization.XmlArray("DemagnetizeSamplesList"), Xml.Serialization.XmlArrayItem("DemagnetizeSamples")> Dim DemagnetizeSamples() As structResistances

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_DEMAGNETIZER).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PT_DEMAGNETIZER
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .TestRange = Me.TestRange
                .TestWinding = Me.TestWinding
                .TestPhase = Me.TestPhase
                .TestI = Me.TestI
                .MeasCurrentDC = Me.MeasCurrentDC
                .MeasVoltageDC = Me.MeasVoltageDC
                .ResMeasuredRes = Me.ResMeasuredRes
                .ResTime = Me.ResTime
                If (Me.DemagnetizeSamples Is Nothing) Then
                    .DemagnetizeSamples = Nothing
                Else
                    ' Each structResistances element is copied by value, but its CurrentMeas,
                    ' VoltageMeas and TimeOfMeas arrays are still shared with the original.
                    .DemagnetizeSamples = DirectCast(Me.DemagnetizeSamples.Clone(), structures.structResistances())
                End If
                If (Me.ResTestExecuted Is Nothing) Then
                    .ResTestExecuted = Nothing
                Else
                    ' A Boolean array holds no references, so this clone is fully independent of
                    ' the original.
                    .ResTestExecuted = DirectCast(Me.ResTestExecuted.Clone(), Boolean())
                End If
            End With
            Return temp
        End Function

    End Structure

    ''' <summary>
    ''' direction of the test with reference to the switch
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PTWINDING_DIRECTION_
        NONE_ = 0
        ''' <summary>
        ''' The four members take 0 to 3, and NONE_ is the value of an unset TestDir.
        ''' </summary>
        UP_
        DOWN_
        NONEDOWN_
    End Enum

    Public Enum enum_WINDGRAPH_YAXIS
        ''' <summary>
        ''' RMEAS_ is 0, so a new automatic winding test has GraphYAxis RMEAS_.
        ''' </summary>
        RMEAS_ = 0
        RCOMP_
        RIPPLE_
        SLOPE_
    End Enum

    Public Enum enum_OLTCGRAPH_YAXIS
        ''' <summary>
        ''' CURRENT_ is 0, so GraphOLTCYAxis starts at CURRENT_.
        ''' </summary>
        CURRENT_ = 0
        VOLTAGE_
        IMPEDANCE_
    End Enum

    Public Structure struct_OLTC_Waveform
        Implements ICloneable

        ''' <summary>
        ''' This waveform holds Double arrays, while struct_PTWinding_Measures keeps its wave data
        ''' as Byte arrays with its own WaveDivisor. The two are not interchangeable by assignment.
        ''' </summary>
        Dim Divisor As Integer
        Dim CurrentValues() As Double
        Dim VoltageValues() As Double

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_OLTC_Waveform
            With temp
                .Divisor = Me.Divisor
                If (Me.CurrentValues Is Nothing) Then
                    .CurrentValues = Nothing
                Else
                    ' Each array is cloned separately, so the copy shares no storage with the
                    ' original.
                    .CurrentValues = DirectCast(Me.CurrentValues.Clone(), Double())
                End If
                If (Me.VoltageValues Is Nothing) Then
                    .VoltageValues = Nothing
                Else
                    .VoltageValues = DirectCast(Me.VoltageValues.Clone(), Double())
                End If
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_PTWinding_Measures
        Implements ICloneable

        Dim Evaluate As struct_TestEval
        '
        Dim Phase As PT_PHASE_
        Dim TestDir As PTWINDING_DIRECTION_ 'first pass in setpulse or setdc()
        Dim Itest As Double
        Dim IDC As Double
        Dim VDC As Double
        Dim Time As Double

        Dim Rmeas As Double
        Dim Rcomp As Double
        Dim Rnom As Double
        Dim ErrorR As Double
        Dim Dev100 As Double
        Dim Ripple As Double
        Dim Slope As Double
        Dim ResultValidity As struct_PT_WINDING_results
        ''' <summary>
        ''' WaveDivisor is stored next to the two Byte arrays. Nothing here checks it against their
        ''' lengths.
        ''' </summary>
        Dim WaveDivisor As Integer
        Dim WaveCurrentValues() As Byte
        Dim WaveVoltageValues() As Byte
        Dim TimingShiftingMarkerDown() As Integer
        Dim TimingShiftingMarkerUp() As Integer
        Dim DeltaT1 As Double
        Dim DeltaT2 As Double
        Dim DeltaT3 As Double
        Dim DeltaTTotal As Double

        ''' <summary>
        ''' All 24 fields are copied, and all four arrays are cloned separately. This Clone
        ''' therefore gives a fully independent row.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PTWinding_Measures
            With temp
                .Evaluate = Me.Evaluate
                .Phase = Me.Phase
                .TestDir = Me.TestDir
                .Itest = Me.Itest
                .IDC = Me.IDC
                .VDC = Me.VDC
                .Time = Me.Time
                .Rmeas = Me.Rmeas
                .Rcomp = Me.Rcomp
                .Rnom = Me.Rnom
                .ErrorR = Me.ErrorR
                .Dev100 = Me.Dev100
                .Ripple = Me.Ripple
                .Slope = Me.Slope
                .ResultValidity = Me.ResultValidity
                .WaveDivisor = Me.WaveDivisor
                If (Me.WaveCurrentValues Is Nothing) Then
                    .WaveCurrentValues = Nothing
                Else
                    .WaveCurrentValues = DirectCast(Me.WaveCurrentValues.Clone(), Byte())
                End If

                If (Me.WaveVoltageValues Is Nothing) Then
                    .WaveVoltageValues = Nothing
                Else
                    .WaveVoltageValues = DirectCast(Me.WaveVoltageValues.Clone(), Byte())
                End If
                ' IsNothing returns True for a Nothing array just as Is Nothing does, so both
                ' marker arrays are guarded the same way as the wave arrays.
                If (IsNothing(Me.TimingShiftingMarkerDown)) Then
                    .TimingShiftingMarkerDown = Nothing
                Else
                    .TimingShiftingMarkerDown = DirectCast(Me.TimingShiftingMarkerDown.Clone, Integer())
                End If
                If (IsNothing(Me.TimingShiftingMarkerUp)) Then
                    .TimingShiftingMarkerUp = Nothing
                Else
                    .TimingShiftingMarkerUp = DirectCast(Me.TimingShiftingMarkerUp.Clone, Integer())
                End If
                .DeltaT1 = Me.DeltaT1
                .DeltaT2 = Me.DeltaT2
                .DeltaT3 = Me.DeltaT3
                .DeltaTTotal = Me.DeltaTTotal
            End With
            Return temp
        End Function

    End Structure

    ''' <summary>
    ''' this structure contains the information for a automatic pt winding test
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_PT_WINDINGAUTO
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        ''' <summary>
        ''' AutomaticTest is declared Public while its neighbours use Dim, but in a structure both
        ''' are public, so all fields are equally visible.
        ''' </summary>
        Public AutomaticTest As Boolean
        Dim Tmax As Double
        '
        Dim WindingSide As PT_WINDING_SIDE
        '
        Dim Group As Combos.GROUP_SECONDARY_
        '
        <CLSCompliant(False)> Dim ptConfiguration As PT_CONFIGURATION
        '
        Dim Tap As Integer
        Dim NomResistance As Double
        '
        Dim TempCompensation As Boolean
        Dim Material As PT_MATERIAL_
        Dim TempType As TEMP_TYPE
        Dim TempAmbientTemp As Double
        Dim TempReferenceTemp As Double
        '
        'info about the measurement
        Dim TestRange As RANGE_OUTPUTS
        Dim InputRange As RANGE_INPUTS
        Dim TestI As Double
        '
        Dim TestMinRes As Double
        Dim TestMaxRes As Double
        'info about tap changer manual vs automatic
        '
        <CLSCompliant(False)> Dim TapChanger As PT_TAP_CHANGER
        '
        <Xml.Serialization.XmlArray("PTWindingMeasureList"), Xml.Serialization.XmlArrayItem("PTWidingMeasure")> Dim Measures() As struct_PTWinding_Measures
        Dim GraphMode As WINDINGS_CURVE_MODE
        Dim GraphYAxis As enum_WINDGRAPH_YAXIS
        Dim GraphA As Boolean
        Dim GraphB As Boolean
        Dim GraphC As Boolean
        Dim GraphOLTCYAxis As enum_OLTCGRAPH_YAXIS

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_PT_WINDINGAUTO).OrdinalKey)
        End Function

        ''' <summary>
        ''' All 26 fields are copied. ptConfiguration and TapChanger go through their Clone methods,
        ''' and Measures through Array.Clone.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_PT_WINDINGAUTO
            With temp
                .OrdinalKey = Me.OrdinalKey
                .AutomaticTest = Me.AutomaticTest
                .Tmax = Me.Tmax
                .WindingSide = Me.WindingSide
                .Group = Me.Group
                Dim obj As Object = Me.ptConfiguration.Clone()
                Dim tmpPTConfig As New structures.PT_CONFIGURATION
                If (obj Is Nothing) Then
                    .ptConfiguration = tmpPTConfig
                Else
                    .ptConfiguration = DirectCast(obj, structures.PT_CONFIGURATION)
                End If
                .Tap = Me.Tap
                .NomResistance = Me.NomResistance
                .TempCompensation = Me.TempCompensation
                .Material = Me.Material
                .TempType = Me.TempType
                .TempAmbientTemp = Me.TempAmbientTemp
                .TempReferenceTemp = Me.TempReferenceTemp
                .TestRange = Me.TestRange
                .InputRange = Me.InputRange
                .TestI = Me.TestI
                .TestMinRes = Me.TestMinRes
                .TestMaxRes = Me.TestMaxRes
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    ' Each struct_PTWinding_Measures element is copied by value, but its wave and
                    ' marker arrays are still shared with the original.
                    ' struct_PTWinding_Measures.Clone is not used here.
                    .Measures = DirectCast(Me.Measures.Clone(), struct_PTWinding_Measures())
                End If
                Dim objTapChanger As Object = Me.TapChanger.Clone()
                Dim tmpTapChanger As New structures.PT_TAP_CHANGER
                If (objTapChanger Is Nothing) Then
                    .TapChanger = tmpTapChanger
                Else
                    .TapChanger = DirectCast(objTapChanger, structures.PT_TAP_CHANGER)
                End If
                .GraphMode = Me.GraphMode
                .GraphYAxis = Me.GraphYAxis
                .GraphA = Me.GraphA
                .GraphB = Me.GraphB
                .GraphC = Me.GraphC
                .GraphOLTCYAxis = Me.GraphOLTCYAxis

            End With


            Return temp
        End Function


    End Structure
#End Region
#Region "CT"
    Public Structure struct_GG_HEADER
        Implements ICloneable

        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim isLoaded As Boolean
        Dim Substation As String
        Dim Location As String
        Dim Operator_ As String
        Dim NomResistance As Double
        Dim Tolerances As struct_GG_TOLERANCES

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_GG_HEADER
            With temp
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .isLoaded = Me.isLoaded
                ' Location, Operator_ and Substation are immutable strings, so copying their
                ' references is enough.
                .Location = Me.Location
                .Operator_ = Me.Operator_
                .Substation = Me.Substation
                .NomResistance = Me.NomResistance
                ' These three assignments cover every field of struct_GG_TOLERANCES.
                .Tolerances.ChkAll = Me.Tolerances.ChkAll
                .Tolerances.ChkResistance = Me.Tolerances.ChkResistance
                .Tolerances.TolResistance = Me.Tolerances.TolResistance
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' Knee points selected automatically by the algorithm
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_CT_RESKNEE
        Implements ICloneable

        Dim KneeValid As Boolean
        Dim ResIKnee As Double
        Dim ResVKnee As Double
        Dim ResIAtVKnee As Double

        ''' <summary>
        ''' All four fields are value types and all are copied, so this equals a plain assignment.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_RESKNEE
            With temp
                .KneeValid = Me.KneeValid
                .ResIKnee = Me.ResIKnee
                .ResVKnee = Me.ResVKnee
                .ResIAtVKnee = Me.ResIAtVKnee
            End With
            Return temp
        End Function
    End Structure


    Public Enum enum_XVB511xx
        ''' <summary>
        ''' Values are written out and run from 0 without gaps, so HOW_MANY_ (20) equals the number
        ''' of entries before it. A new entry needs the next free value, and HOW_MANY_ must be
        ''' raised by one.
        ''' </summary>
        XWBSTS_ = 0
        XWB11509_ = 1
        XWB11510_ = 2
        XWB11511_ = 3
        XWB11512_ = 4
        XWB11513_ = 5
        XWB11514_ = 6
        XWB11515_ = 7
        XWB11517_ = 8
        XWB11518_ = 9
        XWB11540_ = 10
        XWBVARIAC_ = 11
        XWBTD_ = 12
        XWB31510_ = 13
        XWB11522_ = 14
        XWB11541_ = 15
        XWB11538_ = 16
        XWB11548_ = 17
        XWB11557_R_ = 18
        XWB11557_C_ = 19
        HOW_MANY_ = 20
    End Enum

    Public Structure struct_CTTAP
        Implements ICloneable

        Dim Number As Integer
        Dim Name As String
        Dim PrimaryCurrent As Double
        Dim VoltageKnee As Double
        Dim CurrentKnee As Double

        ''' <summary>
        ''' All five fields are copied, and Name is an immutable string, so the copy is independent.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CTTAP
            With temp
                .Number = Me.Number
                .Name = Me.Name
                .PrimaryCurrent = Me.PrimaryCurrent
                .VoltageKnee = Me.VoltageKnee
                .CurrentKnee = Me.CurrentKnee
            End With
            Return temp
        End Function
    End Structure

    ''' <summary>
    ''' this structure stores the info about a CT header
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure struct_CT_HEADER
        Implements ICloneable

        'vb6 -> ctdatas_i
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim isLoaded As Boolean
        Dim Substation As String
        Dim Feeder As String
        Dim Phase As CT_PHASE_
        Dim Location As String
        '/////////////////////////
        Dim Operator_ As String
        Dim Manufacturer As String
        Dim Model As String
        Dim SerialNumber As String
        Dim SecondaryCurrent As Double
        Dim Standard As CT_EXT_STANDARD
        Dim CTType As CT_TYPE
        ''' <summary>
        ''' Class_ is a plain Integer, so it can hold a value from any of the four CT class enums.
        ''' Nothing here records which one.
        ''' </summary>
        <CLSCompliant(False)> Dim Class_ As Integer
        Dim Burden As Double
        Dim Factor As Double
        Dim PowerFactor As Double
        Dim Cn1 As Double
        Dim Td1 As Double
        Dim Cn2 As Double
        Dim Td2 As Double
        Dim Tolerances As struct_CT_TOLERANCES
        ''' <summary>
        ''' The list and item names TapsList and Tap are the same as in struct_TAP_CHANGER.
        ''' XmlSerializer reads each back into the field of its own containing type, so the two do
        ''' not mix.
        ''' </summary>
        <Xml.Serialization.XmlArray("TapsList"), Xml.Serialization.XmlArrayItem("Tap")> Dim Taps() As struct_CTTAP

        Dim TrasfoType As enum_TRASFOTYPE
        Dim IEC9PrimaryCurrent As Double
        Dim NominalIEC61850_9 As struct_IEC61850_9
        <Xml.Serialization.XmlArray("IEC_9List"), Xml.Serialization.XmlArrayItem("IEC_9")> Dim CapturedIEC61850_9() As struct_IEC61850_9

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_HEADER
            With temp
                .isLoaded = Me.isLoaded
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .Substation = Me.Substation
                .Feeder = Me.Feeder
                .Phase = Me.Phase
                .Location = Me.Location
                .Operator_ = Me.Operator_
                .Manufacturer = Me.Manufacturer
                .Model = Me.Model
                .SerialNumber = Me.SerialNumber
                .SecondaryCurrent = Me.SecondaryCurrent
                .Standard = Me.Standard
                .CTType = Me.CTType
                .Class_ = Me.Class_
                .Burden = Me.Burden
                .Factor = Me.Factor
                .PowerFactor = Me.PowerFactor
                .Cn1 = Me.Cn1
                .Td1 = Me.Td1
                .Cn2 = Me.Cn2
                .Td2 = Me.Td2
                ' These 17 assignments cover every field of struct_CT_TOLERANCES.
                .Tolerances.ChkAll = Me.Tolerances.ChkAll
                .Tolerances.ChkBurdenCosFi = Me.Tolerances.ChkBurdenCosFi
                .Tolerances.ChkBurdenVA = Me.Tolerances.ChkBurdenVA
                .Tolerances.ChkClamp = Me.Tolerances.ChkClamp
                .Tolerances.ChkKneeI = Me.Tolerances.ChkKneeI
                .Tolerances.ChkKneeV = Me.Tolerances.ChkKneeV
                .Tolerances.ChkPolarity = Me.Tolerances.ChkPolarity
                .Tolerances.ChkRatio = Me.Tolerances.ChkRatio
                .Tolerances.ChkResistance = Me.Tolerances.ChkResistance
                .Tolerances.ChkCapacitance = Me.Tolerances.ChkCapacitance
                .Tolerances.ChkDF = Me.Tolerances.ChkDF
                .Tolerances.TolBurdenCosFi = Me.Tolerances.TolBurdenCosFi
                .Tolerances.TolClamp = Me.Tolerances.TolClamp
                .Tolerances.TolPolarity = Me.Tolerances.TolPolarity
                .Tolerances.TolRatio = Me.Tolerances.TolRatio
                .Tolerances.TolCapacitance = Me.Tolerances.TolCapacitance
                .Tolerances.TolDF = Me.Tolerances.TolDF
                ' Without an Else, a Nothing Taps array stays Nothing in the copy, because that is
                ' the default of the new structure.
                If Not (Me.Taps Is Nothing) Then
                    .Taps = DirectCast(Me.Taps.Clone(), struct_CTTAP())
                End If

                .TrasfoType = Me.TrasfoType
                .IEC9PrimaryCurrent = Me.IEC9PrimaryCurrent
                ' struct_IEC61850_9.Clone copies all seven fields, so the unboxed value below
                ' equals assigning NominalIEC61850_9 directly.
                Dim obj As Object = Me.NominalIEC61850_9.Clone()
                Dim tmpval As New structures.struct_IEC61850_9
                If obj Is Nothing Then
                    .NominalIEC61850_9 = tmpval
                Else
                    .NominalIEC61850_9 = DirectCast(obj, structures.struct_IEC61850_9)
                End If
                If (Me.CapturedIEC61850_9 Is Nothing) Then
                    .CapturedIEC61850_9 = Nothing
                Else
                    .CapturedIEC61850_9 = DirectCast(Me.CapturedIEC61850_9.Clone(), struct_IEC61850_9())
                End If
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CT_RATIOI
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim Tap As Integer
        Dim NomIPrimary As Double
        Dim NomISecondary As Double
        Dim NomIRatio As Double
        Dim TestRange As RANGE_OUTPUTS
        Dim TestFeedback As BUX_FEEDBACK
        Dim TestI As Double
        Dim TestFrequency As Double
        Dim MeasIPrimary As Double
        Dim MeasISecondary As Double
        Dim MeasISecondaryAngle As Double
        ''' <summary>
        ''' MeasCurrentClamp holds one struct_CURRENT_CLAMP, the same clamp type used by
        ''' struct_VT_BURDEN.
        ''' </summary>
        Dim MeasCurrentClamp As struct_CURRENT_CLAMP
        Dim MeasIManualInput As Boolean
        Dim ResCorrectedISec As Double
        Dim ResRatio As Double
        Dim ResErrorPer100 As Double
        Dim ResPolarity As POLARITY_
        Dim ResMeasureBurden As Boolean
        Dim ResMeasVSecondary As Double
        Dim ResMeasVSecondaryAngle As Double
        Dim ResMeasVManualInput As Boolean
        Dim ResBurden As Double
        Dim ResPowerFactor As Double
        Dim ResultValidity As struct_CT_RATIOI_Results
        Dim ResCurrentErrorPer100 As Double

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_RATIOI).OrdinalKey)
        End Function

        ''' <summary>
        ''' All 28 fields are copied, the clamp and the results field by field.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_RATIOI
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .Tap = Me.Tap
                .NomIPrimary = Me.NomIPrimary
                .NomISecondary = Me.NomISecondary
                .NomIRatio = Me.NomIRatio
                .TestRange = Me.TestRange
                .TestFeedback = Me.TestFeedback
                .TestI = Me.TestI
                .TestFrequency = Me.TestFrequency
                .MeasIPrimary = Me.MeasIPrimary
                .MeasISecondary = Me.MeasISecondary
                .MeasISecondaryAngle = Me.MeasISecondaryAngle
                ' struct_CURRENT_CLAMP has exactly these four fields, so the clamp copy is
                ' complete.
                .MeasCurrentClamp.Enabled = Me.MeasCurrentClamp.Enabled
                .MeasCurrentClamp.Primary = Me.MeasCurrentClamp.Primary
                .MeasCurrentClamp.Secondary = Me.MeasCurrentClamp.Secondary
                .MeasCurrentClamp.Output = Me.MeasCurrentClamp.Output
                .MeasIManualInput = Me.MeasIManualInput
                .ResCorrectedISec = Me.ResCorrectedISec
                .ResRatio = Me.ResRatio
                .ResErrorPer100 = Me.ResErrorPer100
                .ResPolarity = Me.ResPolarity
                .ResMeasureBurden = Me.ResMeasureBurden
                .ResMeasVSecondary = Me.ResMeasVSecondary
                .ResMeasVSecondaryAngle = Me.ResMeasVSecondaryAngle
                .ResMeasVManualInput = Me.ResMeasVManualInput
                .ResBurden = Me.ResBurden
                .ResPowerFactor = Me.ResPowerFactor
                ' These four assignments cover every Result in struct_CT_RATIOI_Results.
                .ResultValidity.Burden = Me.ResultValidity.Burden
                .ResultValidity.Polarity = Me.ResultValidity.Polarity
                .ResultValidity.PowerFactor = Me.ResultValidity.PowerFactor
                .ResultValidity.Ratio = Me.ResultValidity.Ratio
                .ResCurrentErrorPer100 = Me.ResCurrentErrorPer100
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CT_RATIOV
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim Tap As Integer
        Dim NomIPrimary As Double
        Dim NomISecondary As Double
        Dim NomIRatio As Double
        Dim ExternalV As EXTERNAL_V
        Dim TestRange As RANGE_OUTPUTS
        Dim TestV As Double
        Dim TestFrequency As Double
        Dim MeasVSecondary As Double
        Dim MeasVSecCurrent As Double
        Dim MeasVPrimManualInput As Boolean
        Dim MeasVPrimary As Double
        Dim MeasVPrimaryAngle As Double
        Dim ResActualISec As Double
        Dim ResRatio As Double
        Dim ResErrorPer100 As Double
        Dim ResPolarity As POLARITY_
        Dim ResultValidity As struct_CT_RATIOV_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_RATIOV).OrdinalKey)
        End Function

        ''' <summary>
        ''' All 21 fields are copied, and each is a value type or a string.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_RATIOV
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .Tap = Me.Tap
                .NomIPrimary = Me.NomIPrimary
                .NomISecondary = Me.NomISecondary
                .NomIRatio = Me.NomIRatio
                .ExternalV = Me.ExternalV
                .TestRange = Me.TestRange
                .TestV = Me.TestV
                .TestFrequency = Me.TestFrequency
                .MeasVPrimary = Me.MeasVPrimary
                .MeasVPrimaryAngle = Me.MeasVPrimaryAngle
                .MeasVSecondary = Me.MeasVSecondary
                .MeasVSecCurrent = Me.MeasVSecCurrent
                .MeasVPrimManualInput = Me.MeasVPrimManualInput
                .ResActualISec = Me.ResActualISec
                .ResRatio = Me.ResRatio
                .ResErrorPer100 = Me.ResErrorPer100
                .ResPolarity = Me.ResPolarity
                .ResultValidity.Polarity = Me.ResultValidity.Polarity
                .ResultValidity.Ratio = Me.ResultValidity.Ratio
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CT_BURDEN
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim Tap As Integer
        Dim NomIPrimary As Double
        Dim NomISecondary As Double
        Dim NomVARating As Double
        Dim TestRange As RANGE_OUTPUTS
        Dim TestI As Double
        Dim TestFrequency As Double
        Dim MeasISecondary As Double
        Dim MeasVSecondary As Double
        Dim MeasVSecondaryAngle As Double
        Dim MeasVManualInput As Boolean
        Dim ExternalV As EXTERNAL_V
        Dim ResBurden As Double
        Dim ResPowerFactor As Double
        Dim ResultValidity As struct_CT_BSS_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_BURDEN).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_BURDEN
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .Tap = Me.Tap
                .NomIPrimary = Me.NomIPrimary
                .NomISecondary = Me.NomISecondary
                .NomVARating = Me.NomVARating
                .TestRange = Me.TestRange
                .TestI = Me.TestI
                .TestFrequency = Me.TestFrequency
                .MeasISecondary = Me.MeasISecondary
                .MeasVSecondary = Me.MeasVSecondary
                .MeasVSecondaryAngle = Me.MeasVSecondaryAngle
                .MeasVManualInput = Me.MeasVManualInput
                .ExternalV = Me.ExternalV
                .ResBurden = Me.ResBurden
                .ResPowerFactor = Me.ResPowerFactor
                ' struct_CT_BSS_Results holds only Result fields, so assigning it whole copies
                ' both.
                .ResultValidity = Me.ResultValidity
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_RESISTANCE
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim TestRange As RANGE_OUTPUTS
        Dim InputRange As RANGE_INPUTS
        Dim TestI As Double
        Dim NomResistance As Double
        Dim TestMinRes As Double
        Dim TestMaxRes As Double
        Dim MeasCurrentDC As Double
        Dim MeasVoltageDC As Double
        Dim MeasVManInput As Boolean
        Dim ResMeasuredRes As Double
        ''' <summary>
        ''' ResMeasuredRes100 is stored next to ResMeasuredRes. Nothing here recomputes it from the
        ''' measured value and NomResistance.
        ''' </summary>
        Dim ResMeasuredRes100 As Double
        Dim ResultValidity As struct_RESISTANCE_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_RESISTANCE).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_RESISTANCE
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .TestRange = Me.TestRange
                .InputRange = Me.InputRange
                .TestI = Me.TestI
                .NomResistance = Me.NomResistance
                .TestMinRes = Me.TestMinRes
                .TestMaxRes = Me.TestMaxRes
                .MeasCurrentDC = Me.MeasCurrentDC
                .MeasVoltageDC = Me.MeasVoltageDC
                .MeasVManInput = Me.MeasVManInput
                .ResMeasuredRes = Me.ResMeasuredRes
                .ResMeasuredRes100 = Me.ResMeasuredRes100
                ' struct_RESISTANCE_Results has this single field, so the copy is complete.
                .ResultValidity.Resistance = Me.ResultValidity.Resistance
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CT_WINDING
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim AutomaticTest As Boolean
        Dim Tmax As Double
        Dim Evaluation As struct_TestEval
        Dim Tap As Integer
        Dim NomResistance As Double
        Dim TestRange As RANGE_OUTPUTS
        Dim InputRange As RANGE_INPUTS
        Dim TestI As Double
        Dim TestMinRes As Double
        Dim TestMaxRes As Double
        Dim MeasCurrentDC As Double
        Dim MeasVoltageDC As Double
        ''' <summary>
        ''' TempCompensation, Material, TempType and the two temperatures repeat the same group
        ''' found in struct_PT_WINDINGAUTO.
        ''' </summary>
        Dim TempCompensation As Boolean
        Dim Material As PT_MATERIAL_
        Dim TempType As TEMP_TYPE
        Dim TempAmbientTemp As Double
        Dim TempReferenceTemp As Double
        Dim ResMeasuredRes As Double
        Dim ResCompensatedRes As Double
        Dim ResTime As Double
        Dim ResStdDev As Double
        Dim ResultValidity As struct_CT_WINDING_results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_WINDING).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_WINDING
            With temp
                .OrdinalKey = Me.OrdinalKey
                .AutomaticTest = Me.AutomaticTest
                .Tmax = Me.Tmax
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .Tap = Me.Tap
                .NomResistance = Me.NomResistance
                .TestRange = Me.TestRange
                .InputRange = Me.InputRange
                .TestI = Me.TestI
                .TestMinRes = Me.TestMinRes
                .TestMaxRes = Me.TestMaxRes
                .MeasCurrentDC = Me.MeasCurrentDC
                .MeasVoltageDC = Me.MeasVoltageDC
                .TempCompensation = Me.TempCompensation
                .Material = Me.Material
                .TempType = Me.TempType
                .TempAmbientTemp = Me.TempAmbientTemp
                .TempReferenceTemp = Me.TempReferenceTemp
                .ResMeasuredRes = Me.ResMeasuredRes
                .ResCompensatedRes = Me.ResCompensatedRes
                .ResTime = Me.ResTime
                .ResStdDev = Me.ResStdDev
                ' struct_CT_WINDING_results holds one Result, so assigning it whole copies it
                ' fully.
                .ResultValidity = Me.ResultValidity
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CT_WITHSTAND
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        ''' <summary>
        ''' SwitchOffTest is a separate flag from MaxIAC and TestTime. Nothing here ties them
        ''' together.
        ''' </summary>
        Dim SwitchOffTest As Boolean
        Dim MaxIAC As Double
        Dim TestTime As Double
        Dim TestRange As RANGE_OUTPUTS
        Dim TestVoltage As Double
        Dim TestFrequency As Double
        Dim MeasCurrentAC As Double
        Dim MeasVoltageAC As Double
        Dim ResMaxCurrent As Double
        Dim ResImpedance As Double
        Dim ResTime As Double
        Dim ResultValidity As struct_CT_WITHSTAND_results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_WITHSTAND).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_WITHSTAND
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .SwitchOffTest = Me.SwitchOffTest
                .MaxIAC = Me.MaxIAC
                .TestTime = Me.TestTime
                .TestRange = Me.TestRange
                .TestVoltage = Me.TestVoltage
                .TestFrequency = Me.TestFrequency
                .MeasVoltageAC = Me.MeasVoltageAC
                .MeasCurrentAC = Me.MeasCurrentAC
                .ResMaxCurrent = Me.ResMaxCurrent
                .ResImpedance = Me.ResImpedance
                .ResTime = Me.ResTime
                .ResultValidity.Current = Me.ResultValidity.Current
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_ctrogowski_measures
        Dim Evaluation As struct_TestEval
        Dim Number As Integer
        Dim Output As RANGE_OUTPUTS
        Dim AutomaticTestTime As Double
        Dim Current As Double
        Dim Frequency As Double
        Dim IPrim As Double
        Dim VSec As Double
        Dim FiVSec As Double
        ''' <summary>
        ''' RatioA and RatioB are separate Doubles. Nothing here derives one from the other.
        ''' </summary>
        Dim RatioA As Double
        Dim RatioB As Double
        Dim VErr100 As Double
        Dim Polarity As POLARITY_
        Dim ResultValidity As struct_CT_ROGOWSKI_Results
    End Structure

    Public Structure struct_CT_ROGOWSKI
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim AutomaticTestTime As Double
        Dim NomIPrimary As Double
        Dim NomVSecondary As Double
        Dim NomFrequency As Double
        Dim TestRange As RANGE_OUTPUTS
        Dim TestI As Double
        Dim TestFrequency As Double
        Dim MeasIPrimary As Double
        Dim MeasVManualInput As Boolean
        Dim MeasVSecondary As Double
        Dim MeasVSecondaryAngle As Double
        Dim CorrectedIPrim As Double
        Dim CorrectedVSec As Double
        Dim ResVSecErrorPer100 As Double
        Dim ResPolarity As POLARITY_
        Dim CorrectedISec As Double
        Dim CorrectedISecAngle As Double
        Dim MeasType As CTROGOWSKI_MEASTYPE
        <Xml.Serialization.XmlArray("CTRogowskiMeasureList"), Xml.Serialization.XmlArrayItem("CTRogowskiMeasure")> Dim Measures() As struct_ctrogowski_measures
        Dim GraphMode As CTROGOWSKI_CURVE_MODE
        Dim GraphYAxis As enum_CTROGOWSKI_YAXIS
        ''' <summary>
        ''' ResultValidity exists on the test and also on each measure row. Nothing in this module
        ''' combines the rows into the test-level value.
        ''' </summary>
        Dim ResultValidity As struct_CT_ROGOWSKI_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_ROGOWSKI).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_ROGOWSKI
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .AutomaticTestTime = Me.AutomaticTestTime
                .NomIPrimary = Me.NomIPrimary
                .NomVSecondary = Me.NomVSecondary
                .NomFrequency = Me.NomFrequency
                .TestRange = Me.TestRange
                .TestI = Me.TestI
                .TestFrequency = Me.TestFrequency
                .MeasIPrimary = Me.MeasIPrimary
                .MeasVManualInput = Me.MeasVManualInput
                .MeasVSecondary = Me.MeasVSecondary
                .MeasVSecondaryAngle = Me.MeasVSecondaryAngle
                .CorrectedIPrim = Me.CorrectedIPrim
                .CorrectedVSec = Me.CorrectedVSec
                .ResVSecErrorPer100 = Me.ResVSecErrorPer100
                .ResPolarity = Me.ResPolarity
                .CorrectedISec = Me.CorrectedISec
                .CorrectedISecAngle = Me.CorrectedISecAngle
                .ResultValidity.VoltageError = Me.ResultValidity.VoltageError
                .ResultValidity.Polarity = Me.ResultValidity.Polarity
                .MeasType = Me.MeasType
                If (Me.Measures Is Nothing) Then
                    .Measures = Nothing
                Else
                    ' Each measure row is copied by value into a new array.
                    .Measures = DirectCast(Me.Measures.Clone(), struct_ctrogowski_measures())
                End If
                .GraphMode = Me.GraphMode
                .GraphYAxis = Me.GraphYAxis
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CT_LOWPOWER
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim NomIPrimary As Double
        Dim NomVSecondary As Double
        ''' <summary>
        ''' NomRatio is kept on its own. Nothing here recomputes it from NomIPrimary and
        ''' NomVSecondary.
        ''' </summary>
        Dim NomRatio As Double
        Dim TestRange As RANGE_OUTPUTS
        Dim TestI As Double
        Dim TestFrequency As Double
        Dim MeasIPrimary As Double
        Dim MeasVManualInput As Boolean
        Dim MeasVSecondary As Double
        Dim MeasVSecondaryAngle As Double
        Dim ResCorrectedVSec As Double
        Dim ResRatio As Double
        Dim ResErrorPer100 As Double
        Dim ResPolarity As POLARITY_
        Dim ResultValidity As struct_CT_LOWPOWER_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_LOWPOWER).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_LOWPOWER
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .AutomaticTest = Me.AutomaticTest
                .NomIPrimary = Me.NomIPrimary
                .NomVSecondary = Me.NomVSecondary
                .NomRatio = Me.NomRatio
                .TestRange = Me.TestRange
                .TestI = Me.TestI
                .TestFrequency = Me.TestFrequency
                .MeasIPrimary = Me.MeasIPrimary
                .MeasVSecondary = Me.MeasVSecondary
                .MeasVSecondaryAngle = Me.MeasVSecondaryAngle
                .MeasVManualInput = Me.MeasVManualInput
                .ResCorrectedVSec = Me.ResCorrectedVSec
                .ResRatio = Me.ResRatio
                .ResErrorPer100 = Me.ResErrorPer100
                .ResPolarity = Me.ResPolarity
                .ResultValidity.Polarity = Me.ResultValidity.Polarity
                .ResultValidity.Ratio = Me.ResultValidity.Ratio
            End With
            Return temp
        End Function
    End Structure

    Public Structure struct_CT_IEC9
        Implements ICloneable, IComparable

        Dim OrdinalKey As Integer
        Dim Evaluation As struct_TestEval
        Dim NomIPrimary As Double
        ''' <summary>
        ''' NominalIEC61850_9 is a single value, and it is copied through its Clone below.
        ''' </summary>
        Dim NominalIEC61850_9 As struct_IEC61850_9
        Dim TestRange As RANGE_OUTPUTS
        Dim TestFeedback As BUX_FEEDBACK
        Dim TestI As Double
        Dim TestFrequency As Double
        Dim MeasIPrimary As Double
        Dim MeasISecondary As Double
        Dim MeasISecondaryAngle As Double
        Dim ResCorrectedISec As Double
        Dim ResRatio As Double
        Dim ResErrorPer100 As Double
        Dim ResPolarity As POLARITY_
        Dim ResultValidity As struct_CT_IEC9_Results

        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Return Me.OrdinalKey.CompareTo(DirectCast(obj, struct_CT_IEC9).OrdinalKey)
        End Function

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CT_IEC9
            With temp
                .OrdinalKey = Me.OrdinalKey
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .NomIPrimary = Me.NomIPrimary
                Dim obj As Object = Me.NominalIEC61850_9.Clone()
                Dim tmpval As New structures.struct_IEC61850_9
                If obj Is Nothing Then
                    .NominalIEC61850_9 = tmpval
                Else
                    .NominalIEC61850_9 = DirectCast(obj, structures.struct_IEC61850_9)
                End If
                .TestRange = Me.TestRange
                .TestFeedback = Me.TestFeedback
                .TestI = Me.TestI
                .TestFrequency = Me.TestFrequency
                .MeasIPrimary = Me.MeasIPrimary
                .MeasISecondary = Me.MeasISecondary
                .MeasISecondaryAngle = Me.MeasISecondaryAngle
                .ResCorrectedISec = Me.ResCorrectedISec
                .ResRatio = Me.ResRatio
                .ResErrorPer100 = Me.ResErrorPer100
                .ResPolarity = Me.ResPolarity
                .ResultValidity.Polarity = Me.ResultValidity.Polarity
                .ResultValidity.Ratio = Me.ResultValidity.Ratio
            End With
            Return temp
        End Function
    End Structure

#End Region

#Region "CB"

    Public Structure struct_CB_HEADER
        Implements ICloneable

        Dim Evaluation As struct_TestEval
        Dim AutomaticTest As Boolean
        Dim isLoaded As Boolean
        Dim Substation As String
        Dim Feeder As String
        Dim Phase As CT_PHASE_
        Dim Location As String
        Dim Operator_ As String
        Dim Manufacturer As String
        Dim Model As String
        Dim SerialNumber As String
        ''' <summary>
        ''' CnA, TdnA, CnB and TdnB are four separate Doubles, and a new header has all four at 0.0.
        ''' </summary>
        Dim CnA As Double
        Dim TdnA As Double
        Dim CnB As Double
        Dim TdnB As Double
        Dim Tolerances As struct_CB_TOLERANCES


        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.struct_CB_HEADER
            With temp
                .Evaluation.evaluated = Me.Evaluation.evaluated
                .Evaluation.execution = Me.Evaluation.execution
                .Evaluation.usernote = Me.Evaluation.usernote
                .Evaluation.automaticnote = Me.Evaluation.automaticnote
                .Evaluation.data = Me.Evaluation.data
                .Feeder = Me.Feeder
                .isLoaded = Me.isLoaded
                .Location = Me.Location
                .Phase = Me.Phase
                .Manufacturer = Me.Manufacturer
                .Model = Me.Model
                .Operator_ = Me.Operator_
                .SerialNumber = Me.SerialNumber
                .Substation = Me.Substation
                .CnA = Me.CnA
                .CnB = Me.CnB
                .TdnA = Me.TdnA
                .TdnB = Me.TdnB
                ' These seven assignments cover every field of struct_CB_TOLERANCES.
                .Tolerances.ChkAll = Me.Tolerances.ChkAll
                .Tolerances.ChkCapacitance = Me.Tolerances.ChkCapacitance
                .Tolerances.ChkDF = Me.Tolerances.ChkDF
                .Tolerances.ChkResistance = Me.Tolerances.ChkResistance
                .Tolerances.TolCapacitance = Me.Tolerances.TolCapacitance
                .Tolerances.TolDF = Me.Tolerances.TolDF
                .Tolerances.TolResistance = Me.Tolerances.TolResistance
            End With
            Return temp
        End Function

    End Structure


#End Region

#Region "Manual"

    Public Structure structResistances
        Implements ICloneable

        ''' <summary>
        ''' Each array is written under the list and item names given in its attributes, exactly as
        ''' spelled, so changing one changes the stored XML.
        ''' </summary>
        <Xml.Serialization.XmlArrayItem("CurrentMeas"), Xml.Serialization.XmlArray("CurrentMeasList")> Dim CurrentMeas() As Double
        <Xml.Serialization.XmlArray("VoltageMeasList"), Xml.Serialization.XmlArrayItem("VoltageMeas")> Dim VoltageMeas() As Double
        <Xml.Serialization.XmlArrayItem("TimeOfMeas"), Xml.Serialization.XmlArray("TimeofMeasList")> Dim TimeOfMeas() As Double
        ''' <summary>
        ''' Count is a separate Integer. Nothing here checks it against the three array lengths.
        ''' </summary>
        Dim Count As Integer

        ''' <summary>
        ''' Each array is cloned separately, so the copy shares no storage with the original. Count
        ''' is copied as is and is not checked against the array lengths.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim temp As New structures.structResistances
            With temp
                If (Me.CurrentMeas Is Nothing) Then
                    .CurrentMeas = Nothing
                Else
                    .CurrentMeas = DirectCast(Me.CurrentMeas.Clone(), Double())
                End If
                If (Me.VoltageMeas Is Nothing) Then
                    .VoltageMeas = Nothing
                Else
                    .VoltageMeas = DirectCast(Me.VoltageMeas.Clone(), Double())
                End If
                If (Me.TimeOfMeas Is Nothing) Then
                    .TimeOfMeas = Nothing
                Else
                    .TimeOfMeas = DirectCast(Me.TimeOfMeas.Clone(), Double())
                End If
                .Count = Me.Count
            End With
            Return temp
        End Function
    End Structure

#End Region

#Region "Messages"

    ''' <summary>
    ''' Holds up to four message codes and a prefix. SetCodes only stores them, and SetMessage must
    ''' be called afterwards to build m_msg from them.
    ''' </summary>
    Public Structure structExecMsg
        Dim m_code0 As Byte
        Dim m_code1 As Byte
        Dim m_code2 As Byte
        Dim m_code3 As Byte
        Dim m_prefix As String
        Dim m_msg As String

        ''' <summary>
        ''' Pass 255 for any slot that should not add text. A 0 is a real code and will be looked
        ''' up.
        ''' </summary>
        Sub SetCodes(ByVal prefix As String, ByVal byte0 As Byte, ByVal byte1 As Byte, ByVal byte2 As Byte, ByVal byte3 As Byte)
            ' The prefix and the four codes are only stored here. m_msg keeps its old text until
            ' SetMessage runs.
            m_prefix = prefix
            m_code0 = byte0
            m_code1 = byte1
            m_code2 = byte2
            m_code3 = byte3
        End Sub
        ''' <summary>
        ''' Builds m_msg as the prefix followed by the execmsg text of every code other than 255,
        ''' with a space after each part. Example: prefix "E" with codes 3, 255, 255, 255 gives "E "
        ''' &amp; execmsg(3) &amp; " ". With all four codes at 255 the result is the prefix and one
        ''' space. A structure never passed to SetCodes has all codes 0, so SetMessage would look up
        ''' code 0 four times.
        ''' </summary>
        Sub SetMessage()
            m_msg = m_prefix & " "
            ' 255 marks an unused slot. Every other byte value is passed to execmsg unchanged, and
            ' the slots are always taken in order 0 to 3.
            If Not (m_code0 = 255) Then
                ' The text for each code comes from MDMessages.Messages.execmsg, and each part is
                ' followed by one space, so the message always ends with a space.
                m_msg = m_msg & MDMessages.Messages.execmsg(m_code0) & " "
            End If
            If Not (m_code1 = 255) Then
                m_msg = m_msg & MDMessages.Messages.execmsg(m_code1) & " "
            End If
            If Not (m_code2 = 255) Then
                m_msg = m_msg & MDMessages.Messages.execmsg(m_code2) & " "
            End If
            If Not (m_code3 = 255) Then
                m_msg = m_msg & MDMessages.Messages.execmsg(m_code3) & " "
            End If
        End Sub
    End Structure

    ''' <summary>
    ''' There is a single module-level instance, so every caller reads and writes the same prefix,
    ''' codes and message.
    ''' </summary>
    Public ExecutingMessage As structExecMsg

#End Region

    ''' <summary>
    ''' Module-level array shared by the whole program. It is Nothing until some code allocates it.
    ''' </summary>
    Public m_measurelist() As structchannel

    ''' <summary>
    ''' Global variable used to store the last measurement performed by the instrument
    ''' this variable can be used by the UI to update real time values
    ''' </summary>
    ''' <remarks></remarks>
    <CLSCompliant(False)>
    Public g_lastmeas As DSPStructures.tagDSP_STSBase_Analog_Meas
    ''' <summary>
    ''' A public field rather than a constant, so any code can change it at run time and every later
    ''' reader sees the new value.
    ''' </summary>
    Public NUMAVG As Integer = 10

    Public Enum CLAMP_OUTPUT
        ''' <summary>
        ''' AC_300V_ is 0, so a new struct_CURRENT_CLAMP has Output AC_300V_.
        ''' </summary>
        AC_300V_ = 0
        AC_3V_
        ACDC_10A_
    End Enum

    Public Structure struct_CURRENT_CLAMP
        ''' <summary>
        ''' A new clamp has Enabled False and both Primary and Secondary at 0.0. Nothing here checks
        ''' that Secondary is non-zero.
        ''' </summary>
        Dim Enabled As Boolean
        Dim Primary As Double
        Dim Secondary As Double
        Dim Output As CLAMP_OUTPUT
    End Structure

    ''' <summary>
    ''' Returns the letter of a CT phase. A value outside A to C, which only an Integer cast can
    ''' produce, gives "".
    ''' </summary>
    Public Function GetPhaseName(ByVal idx As CT_PHASE_) As String
        ' Only the three named phases return a letter. Every other value falls through to Case
        ' Else.
        Select Case idx
            Case CT_PHASE_.PHASE_A
                Return "A"
            Case CT_PHASE_.PHASE_B
                Return "B"
            Case CT_PHASE_.PHASE_C
                Return "C"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' For D and Y primaries, idx 0 to 2 names the line pairs A-B, B-C and C-A. For YN, idx 0 to 2
    ''' names the single phases A, B and C. Any other group, or idx outside 0 to 2, gives "".
    ''' Example: YN with idx 1 gives "B", and D with idx 1 gives "B-C".
    ''' </summary>
    Public Function GetShortZPhaseName(ByVal group As Combos.GROUP_PRIMARY_, ByVal idx As Integer) As String
        Select Case group
            ' One Case lists both D_ and Y_, so either primary group returns line pairs for idx 0
            ' to 2.
            Case Combos.GROUP_PRIMARY_.D_, Combos.GROUP_PRIMARY_.Y_
                Select Case idx
                    Case 0
                        Return "A-B"
                    Case 1
                        Return "B-C"
                    Case 2
                        Return "C-A"
                    Case Else
                        Return ""
                End Select
            ' YN_ alone returns single phase letters for idx 0 to 2.
            Case Combos.GROUP_PRIMARY_.YN_
                Select Case idx
                    Case 0
                        Return "A"
                    Case 1
                        Return "B"
                    Case 2
                        Return "C"
                    Case Else
                        Return ""
                End Select
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' PERPHASE_ values map to single letters and THREEPHASE_ values to the same line pairs that
    ''' GetShortZPhaseName gives for D and Y. Other values give "".
    ''' </summary>
    Public Function GetPTPhaseName(ByVal meastype As CommonEnums.PTSHORTZ_MEASTYPE) As String
        Select Case meastype
            ' Only these six members of PTSHORTZ_MEASTYPE return text. Any other member gives "".
            Case CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
                Return "A"
            Case CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
                Return "B"
            Case CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
                Return "C"
            Case CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
                Return "A-B"
            Case CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
                Return "B-C"
            Case CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
                Return "C-A"
            Case Else
                Return ""
        End Select
    End Function

End Module
End Namespace
