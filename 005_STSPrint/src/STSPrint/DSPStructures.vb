Option Compare Text

Imports System.Runtime.InteropServices

''' <summary>
''' Public fields of type UInt16, UInt32 and UInt64 are not CLS-compliant, and this attribute
''' declares that for the whole module.
''' </summary>
Namespace STSPrint
<System.CLSCompliant(False)> _
Public Module DSPStructures

    Public Const MAX_AD_SAMPLES As Integer = 1024
    ''' <summary>
    ''' Element n describes DSP_Errlist code n for codes 0 to 3. Element 4 has no enum member, and a
    ''' code above 4 has no entry.
    ''' </summary>
    Public DSP_ErrlistMsg() As String = {"Overcurrent on the 6A current output", "Overload on the 400A DC current output", "Short Circuit on the HV outputs", "Overload on the HV outputs", "spare"}

    ''' <summary>
    ''' The values are 0, 1, 2 and 4; 3 is not a member.
    ''' </summary>
    Public Enum DSPCYCLE_TYPE
        INVALID = -1    ' Invalid dspcycletype
        PREFAULT = 0    ' Cycle in Pre Fault
        SHOT = 1        ' Stop after 1 sample
        HOLD = 2        ' Keeping On reset after cycle
        RAMP = 4        ' Normal ramp Cycle of the test
    End Enum

    Public Enum DSPWAVE_TYPE
        DISABLED = 0
        SINUS
        SPECIAL
        HARM
        VFOLLOWER
    End Enum

    Public Enum DSPRAMP_TYPE
        AMPLITUDE = 0
        ANGLE
        FREQUENCY
        HARMONIC
    End Enum

    Public Enum enumTDSamplingCode
        _50KSAMPLES = 2
        _25KSAMPLES = 6
        _12K5SAMPLES = 14
        _10KSAMPLES = 15
    End Enum

    Public Enum enumTDDftResult_Valid
        VALID_ = 0
        '/* This dft is still under processing by the DSP */
        COMPLETED_ = 1
        ' This dft has a samples level too low to be interpreted */
        TOOLOW_ = 2
        '/* This dft has a samples level too high to be interpreted */
        TOOHIGH_ = 3
        '/* This Dft is considered complete but is not marked as VALID, when the DSP has detected an OVERCURRENT on the TD */
        OVERLIMIT12KV_ = 4
        ' NOT USED, ONLY AS A MARKER TO KNOW THE VALUES OF THE ENUM */
        HOWMANY_ = 5
    End Enum

    Public Structure structTDResult
        Dim Td As Double
        Dim QF As Double
        Dim Rp As Double
        Dim Cp As Double
        Dim Rs As Double
        Dim Ls As Double
        Dim Rser As Double
        Dim Cser As Double
        Dim cosfi As Double
        Dim Pt As Double
        Dim Pt10 As Double
        Dim Q As Double
        Dim S As Double
        Dim Z As Double
        Dim faseZ As Double
        Dim Vh As Double
        Dim Iz As Double
        Dim Re As Double
        Dim Imm As Double
    End Structure

    Public Structure tagDSP_TD_dft_result
        Dim result_idx As UInt16
        Dim Valid As UInt16
        Dim R_Real As Int32
        Dim R_Img As Int32
        Dim C_Real As Int32
        Dim C_Img As Int32
        ' Insert of the max values on both channels managed and current 
        Dim AD7764_R_max_val As UInt32
        Dim AD7764_R_min_val As UInt32
        Dim AD7764_C_max_val As UInt32
        Dim AD7764_C_min_val As UInt32
        Dim AD7764_I_max_val As UInt16
        Dim AD7764_I_min_val As UInt16
    End Structure

    ''' <summary>
    ''' Under the default packing, two padding bytes follow m_base, so Counter_Overcurrent starts at
    ''' byte 4. The DSP side has to lay the structure out with the same gap.
    ''' </summary>
    Public Structure tagDSP_TD_Error
        Dim m_base As UInt16
        Dim Counter_Overcurrent As UInt32
        Dim Counter_LastCmdTimeout As UInt32
    End Structure

    ''' <summary>
    ''' The thirteen 16-bit fields end at byte 26, so two padding bytes come before ADCCh1MaxVal at
    ''' byte 28.
    ''' </summary>
    Public Structure tagDSP_TD_Diagnostic
        Dim Temp1 As Int16
        Dim Temp2 As Int16
        Dim Temp3 As Int16
        Dim Temp4 As Int16
        Dim Temp5 As Int16
        Dim Temp6 As Int16
        Dim Vref_mV As UInt16
        Dim I_Rms_12KV_mA As UInt16
        Dim ImaxPeak As UInt16
        Dim IminPeak As UInt16
        Dim ADCIChMaxVal As UInt16
        Dim ADCIChMinVal As UInt16
        Dim ADCIChCenterVal As UInt16
        Dim ADCCh1MaxVal As UInt32
        Dim ADCCh1MinVal As UInt32
        Dim ADCCh1CenterVal As UInt32
        Dim ADCCh1K As Single
        Dim ADCCh2MaxVal As UInt32
        Dim ADCCh2MinVal As UInt32
        Dim ADCCh2CenterVal As UInt32
        Dim ADCCh2K As Single
    End Structure

    Public Structure tagDSP_TD_CalibSettings
        Dim CapNom As Single
        Dim CompG0 As Single
        Dim RHighSide As Single
        Dim AmplRrange0 As Single
        Dim AmplRrange1 As Single
        Dim AmplRrange2 As Single
        Dim AmplRrange3 As Single
        Dim AmplCrange0 As Single
        Dim AmplCrange1 As Single
        Dim AmplCrange2 As Single
        Dim AmplCrange3 As Single
        Dim RLR0val As Single
        Dim RLR1val As Single
        Dim RLR2val As Single
        Dim RLR3val As Single
        Dim RLR4val As Single
        Dim RLR5val As Single
        Dim RLR6val As Single
        Dim RLR7val As Single
        Dim RLC0val As Single
        Dim RLC1val As Single
        Dim RLC2val As Single
        Dim RLC3val As Single
        Dim RLC4val As Single
        Dim RLC5val As Single
        Dim RLC6val As Single
        Dim RLC7val As Single
        Dim fUnVal0 As Single
        Dim fUnVal1 As Single
        Dim fUnVal2 As Single
        Dim fUnVal3 As Single
        Dim Freq As Single
    End Structure

    Public Structure tagDSP_TD_CalibSettings2
        Dim AmplRrange0 As Single
        Dim AmplRrange1 As Single
        Dim AmplRrange2 As Single
        Dim AmplRrange3 As Single
        Dim AmplCrange0 As Single
        Dim AmplCrange1 As Single
        Dim AmplCrange2 As Single
        Dim AmplCrange3 As Single
        Dim Freq As Single
    End Structure

    ''' <summary>
    ''' Under default packing, the three versions take 12 bytes, nine boards take 9 × 20 = 180,
    ''' TD_Calib takes 128, TD2_Calib takes 36 and TD_Model takes 4. The 10-byte serial then ends at
    ''' byte 370, and two padding bytes put CalibrationVersion at 372, for 376 bytes in all.
    ''' </summary>
    Public Structure tagDSP_TD_SysEnv
        Dim TD_DSP_FW_ver As Int32
        Dim TD_FPGAU14_ver As Int32
        Dim TD_FPGAU5_ver As Int32
        Dim XWB31510 As tagDSP_STS_Board_Data
        Dim XWB11522 As tagDSP_STS_Board_Data
        Dim XWB11541 As tagDSP_STS_Board_Data
        Dim XWB11538 As tagDSP_STS_Board_Data

        Dim XWB11548 As tagDSP_STS_Board_Data
        Dim exp1 As tagDSP_STS_Board_Data
        Dim exp2 As tagDSP_STS_Board_Data
        Dim exp3 As tagDSP_STS_Board_Data
        Dim exp4 As tagDSP_STS_Board_Data

        Dim TD_Calib As tagDSP_TD_CalibSettings
        Dim TD2_Calib As tagDSP_TD_CalibSettings2
        Dim TD_Model As Int32

        ''' <summary>
        ''' Allocate exactly 10 bytes here before marshaling, or the structure cannot be converted.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> _
        Dim TD_SerialNum As Byte()
        Dim CalibrationVersion As Int32
    End Structure


    ' Enumerative for the type of error value contained in the DSP_Error signal
    ' of the DSPStatus structure
    Public Enum DSP_Errlist
        ' error code on the 6A current output
        OVERCURRENT_6A_140V_OUT = 0
        ' error code for the 400A DC current output
        OVERLOAD_400ADC = 1
        '   error code for the HV outputs
        SHORT_HVOUT = 2
        '   error code for the HV outputs
        OVERLOAD_HVOUT = 3
    End Enum

    Public Enum VAR_Errlist
        Com_0PFC = 0
        Buco_Rete = 1
        T_Under = 2
        T_Over = 3
        U_Tens_Pfc = 4
        Tout_Precarica = 5
        Tout_Post_Carica = 6
        Terra_Scollegata = 7
        Over_Range = 8
        Richiesta_Spegnimento = 9
        Over_Temperatura_Diss = 10
        Over_Temperatura_Trafo = 11
        Ntc_Fault = 12
        Timeout_Comunicazione = 13
        Aux_12Pot_Under_V = 14
        I2T_Trafo = 15
        CC_Non_Definitivo = 16
        VacHighVOffset = 17
        ISecOffset = 18
        IPrimLFOffset = 19
        IPrimHFOffset = 20
        VacPrimOffset = 21
        ExtRefOffset = 22
        Err_Imp_SET_HW_GEN = 23
        EEprom_Fault = 24
        EEProm_Corrotta = 25
        Flash_Fault = 26
        Flash_Corrotta = 27
        Errore_Configurazione = 28
        Timeout_Disabilitato = 29
        Err_Imp_NEW_TEST = 30
        Err_Imp_Ciclo = 31
        Err_Imp_Parametri = 32
        Fault_Protection = 33
        Over_Ntc_Trafo = 34
        Err_Imp_Abilitazioni = 35
        Err_Imp_Set = 36
        Sat_Amp_Sup = 37
        Sat_Amp_Inf = 38
        Sat_Freq_Sup = 39
        Sat_Freq_Inf = 40
        HV_Overload = 41
        No_Load = 42
        Over_Temperatura_Diodi = 43
    End Enum

    ''' <summary>
    ''' Each channel is 20 bytes. Dummy fills the four Int16 fields out to 8 bytes so that Offset
    ''' starts at byte 8; it carries no value but is part of the layout. With the conversion written
    ''' further down, a sample of 2148 with an offset of 2048, a nominal scaling of 0.01 and a
    ''' scaling of 1.0 gives (2148 - 2048) × 0.01 × 1.0 = 1.0.
    ''' </summary>
    Public Structure tagDSP_Analog_AD_Channel
        Dim Numeric_Offset As Int16
        Dim Numeric_Max_Value As Int16
        Dim Numeric_Min_Value As Int16
        Dim Dummy As Int16 ' alignment
        Dim Offset As Single
        Dim Nominal_Scaling_x_bit As Single
        Dim Scaling_x_bit As Single

    End Structure

    ''' <summary>
    ''' Values 0 to 24 run in the same order as the channel fields of
    ''' tagDSP_STSBase_Analog_Calibration. Its last field, Out_Signal_DA_Reference, has no member
    ''' here.
    ''' </summary>
    Public Enum ANALOG_CALIBRATION_CHANNELS
        XWB11513_Mis_10A_input_r10A = 0
        XWB11513_Mis_10A_input_r1A = 1
        XWB11513_Mis_10V_input_G1 = 2
        XWB11513_Mis_10V_input_G10 = 3
        XWB11513_Mis_10V_input_G100 = 4
        XWB11513_Mis_10V_input_G1000 = 5
        XWB11513_Mis_3V_input_G1 = 6
        XWB11513_Mis_3V_input_G10 = 7
        XWB11513_Mis_3V_input_G100 = 8
        XWB11513_Mis_3V_input_G1000 = 9
        XWB11513_Mis_300V_input_G1 = 10
        XWB11513_Mis_300V_input_G10 = 11
        XWB11513_Mis_300V_input_G100 = 12
        XWB11513_Mis_300V_input_G1000 = 13
        XWB11513_Mis_800Aac_output = 14
        XWB11513_Mis_400Adc_output = 15
        XWB11514_Mis_5Aac_on2kV_output_r5A = 16
        XWB11514_Mis_5Aac_on2kV_output_r05A = 17
        XWB11514_Mis_5Aac_on2kV_output_r005A = 18
        XWB11514_Mis_2kVac_output_r2000V = 19
        XWB11514_Mis_2kVac_output_r1000V = 20
        XWB11514_Mis_2kVac_output_r500V = 21
        XWB11514_Mis_2kVac_output_r236V = 22
        XWB11514_Mis_32Aac_Trasfo_in = 23
        XWB11514_Mis_250Vac_Trasfo_in = 24
    End Enum

    ' Analog Calibration Parameter
    Public Structure tagDSP_STSBase_Analog_Calibration
        ''' <summary>
        ''' The channel fields follow ANALOG_CALIBRATION_CHANNELS in the same order, so member n
        ''' sits at byte 4 + 20 × n. For example, XWB11514_Mis_32Aac_Trasfo_in (23) sits at byte
        ''' 464. Out_Signal_DA_Reference comes last with no enum member, giving 524 bytes. Keep the
        ''' enum and these fields in step.
        ''' </summary>
        Dim Calibration_Version As UInt16 ' Calibration_Version
        Dim Calibration_CRC As UInt16 ' Calibration_CRC

        ' Analogue input definition
        Dim XWB11513_Mis_10A_input_r10A As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_10A_input_r1A As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_10V_input_G1 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_10V_input_G10 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_10V_input_G100 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_10V_input_G1000 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_3V_input_G1 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_3V_input_G10 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_3V_input_G100 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_3V_input_G1000 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_300V_input_G1 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_300V_input_G10 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_300V_input_G100 As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_300V_input_G1000 As tagDSP_Analog_AD_Channel

        ' Analogue output values
        Dim XWB11513_Mis_800Aac_output As tagDSP_Analog_AD_Channel
        Dim XWB11513_Mis_400Adc_output As tagDSP_Analog_AD_Channel
        Dim XWB11514_Mis_5Aac_on2kV_output_r5A As tagDSP_Analog_AD_Channel
        Dim XWB11514_Mis_5Aac_on2kV_output_r05A As tagDSP_Analog_AD_Channel
        Dim XWB11514_Mis_5Aac_on2kV_output_r005A As tagDSP_Analog_AD_Channel

        Dim XWB11514_Mis_2kVac_output_r2000V As tagDSP_Analog_AD_Channel
        Dim XWB11514_Mis_2kVac_output_r1000V As tagDSP_Analog_AD_Channel
        Dim XWB11514_Mis_2kVac_output_r500V As tagDSP_Analog_AD_Channel
        Dim XWB11514_Mis_2kVac_output_r236V As tagDSP_Analog_AD_Channel

        Dim XWB11514_Mis_32Aac_Trasfo_in As tagDSP_Analog_AD_Channel
        Dim XWB11514_Mis_250Vac_Trasfo_in As tagDSP_Analog_AD_Channel

        ' DA Reference levels
        Dim Out_Signal_DA_Reference As tagDSP_Analog_AD_Channel

    End Structure

    Public Structure tagDSP_InputPC
        Dim input As UInt32
    End Structure

    ''' <summary>
    ''' Under the default sequential layout, the five 16-bit fields take 10 bytes and 2 padding
    ''' bytes follow. Then come 20 cycles of 52 bytes and 20 results of 272 bytes, for 1052 + 5440 =
    ''' 6492 bytes in all. A new instance holds Nothing in both arrays, and each must be given 20
    ''' elements before it is marshaled.
    ''' </summary>
    Public Structure tagDSP_PC_Struct
        Dim Test_status As tagDSP_STSBase_Test_Status
        Dim Digital_in As tagDSP_STSBase_Digital_in_signals
        Dim Cycle_index As UInt16
        Dim Cycle_endtest_index As UInt16 '  indicates for user where the last cycle before session reset lies
        Dim Power_output As UInt16
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> _
        Dim Test_PC() As tagDSP_Cycle_PC
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> _
        Dim Res_PC() As tagDSP_Result_Cycle_PC
    End Structure
    ' ----------------------------------------------------------------------------------------------------
    ' preasked buffer header
    Public Structure tagDSP_PC_Header_page_buffer
        Dim Num_pages As UInt32 ' number of pages filled
        Dim Num_Bytes_To_PC As UInt32 '  in every page there are num bytes to transfer
        Dim Num_Samplesxpage_to_PC As UInt32 '  num samples x page 
        Dim Num_Channels_To_PC As UInt32 '  num channels to transfer
        Dim Num_Samples_LastPage_To_PC As UInt32
        Dim Analog_Calibration As tagDSP_STSBase_Analog_Calibration
    End Structure

    ' ----------------------------------------------------------------------------------------------------
    ' preasked buffer samples
    Public Structure tagDSP_PC_Samples_page_buffer
        ''' <summary>
        ''' These six fields make a 20-byte header before Samples_Buffer. Page_Validity ends at byte
        ''' 4022, and the structure is padded to 4024 under default packing. Samples_Buffer must
        ''' hold 4000 bytes to marshal.
        ''' </summary>
        Dim Page_index As UInt16
        Dim Num_Samples As UInt16
        Dim Absolute_timer_Low As UInt32
        Dim Absolute_timer_High As UInt32
        Dim In_Ranges As tagDSP_Mis_STSBase_inputs
        Dim Out_Ranges As tagDSP_Mis_STSBase_outputs
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4000)> _
        Dim Samples_Buffer As Byte()
        Dim Page_Validity As UInt16
    End Structure

    Public Structure tagDSP_STSBase_Test_Status ' dword
        Dim m_base As UInt16
    End Structure

    ' structure containing error messages from dsp
    Public Enum DSP_NMI

        NMI_OFF_ = 0
        NMI_ON_ = 1
    End Enum

    ' view structures for system
    Public Structure tagDSP_STS_Board_Data
        ' Campi comuni a tutte le schede
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=5)> _
        Dim BoardNumber As Byte()  ' codice numerico della scheda 2B- 0C- ......
        ''' <summary>
        ''' Every field of a board record is a byte array, so a record is 5 + 10 + 1 + 4 = 20 bytes
        ''' with no padding. Each array must be allocated at its SizeConst length before marshaling.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> _
        Dim Operator_ As Byte() ' codice nome del produttore
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
        Dim PCB_revision As Byte()  ' revisione della scheda
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Dim PCB_Modify As Byte()  ' eventuali modifiche
    End Structure


    Public Structure tagDSP_Cnf_Auxstate
        Dim m_base As UInt32
    End Structure
    Public Structure tagDSP_Aux_Contact_Settings
        Dim m_base As UInt32
    End Structure

    Public Structure tagDSP_STSBase_VARIAC_digital_signals
        Dim m_base As UInt16
    End Structure
    Public Structure tagDSP_STSBase_VARIAC_signals
        Dim Digital As tagDSP_STSBase_VARIAC_digital_signals
        Dim D_A_Amplitude As UInt16
        Dim D_A_phase As UInt16
    End Structure


    ' analogic measurement of the STS base board
    Public Structure tagDSP_STSBase_Analog_Diag

        ''' <summary>
        ''' Every field here falls on its natural boundary, so no padding is inserted and the
        ''' structure is 80 bytes. An added or resized field moves every later field.
        ''' </summary>
        Dim Mis_T_XWB11510 As Int16
        Dim Mis_T_HEATSINK As Int16
        Dim Mis_T_VACUUM As Int16
        Dim Mis_T_DIODE_1 As Int16
        Dim Mis_T_DIODE_2 As Int16
        Dim Mis_T_RECTIFIER As Int16
        Dim Mis_T_TRASFO As Int16
        Dim Supplies As UInt16
        ''' <summary>
        ''' By this scaling, a raw 2305 reads as 230.5 V, and a raw 1250 in Mis_I_Trasfo_in reads as
        ''' 12.50 A.
        ''' </summary>
        Dim Mis_V_Trasfo_in As UInt16 'Mains Voltage value in Volt*10 / Volt leg and current leg in  A*100
        Dim Mis_I_Trasfo_in As UInt16
        Dim Mis_Mains_supply As UInt16
        Dim Mis_12V_Variac As UInt16
        Dim Mis_V_PFC_Variac As UInt16
        Dim Mis_I_PFC_Variac As UInt16
        Dim Mis_V_Variac_output As UInt16
        Dim Mis_I_Variac_output As UInt16
        Dim Mis_freq_mains As UInt32
        Dim Mis_Angle_ph_neutral As UInt16    'misure  dipendenti dallo Board Status	
        Dim Mis_T_transformer As Int16
        Dim Mis_T_heatsink_VARIAC As Int16
        Dim Mis_T_variac_probe_A As Int16
        Dim Mis_T_variac_probe_B As Int16

        Dim Mis_VMax_Mains_supply As UInt16     'misure  dipendenti dal Test Status
        Dim Mis_VMin_Mains_supply As UInt16
        Dim Mis_I_Mains_supply As UInt16
        Dim Mis_Deep_Mains_supply As UInt16
        Dim Mis_Swell_Mains_supply As UInt16

        Dim Mis_STS_ON_Time As UInt32        'misure  globali
        Dim Mis_STS_GEN_Time As UInt32			'!!! in minuti 

        Dim VariacErr1 As Byte
        Dim VariacErr2 As Byte
        Dim VariacErr3 As Byte
        Dim VariacErr4 As Byte
        Dim VariacErr5 As Byte
        Dim VariacErr6 As Byte
        Dim VariacErr7 As Byte
        Dim VariacErr8 As Byte
        Dim DSP_Error1 As UInt16
        Dim Exp_6 As Int16
        Dim Exp_7 As Int16
        Dim Exp_8 As Int16

    End Structure

    Public Structure tagDSP_STSBase_HW_Configuration
        ''' <summary>
        ''' Fourteen 16-bit fields take 28 bytes, and the eighteen 20-byte board records follow with
        ''' no padding, giving 388 bytes.
        ''' </summary>
        Dim STS_Model As Int16

        ' ----------------------------------------------------------------------------------------------------
        ' serial enabled devices configuration
        Dim Ext_devices As Int16
        Dim DSP_FW_Revision As UInt16
        Dim FPGA_0_Revision As UInt16
        Dim FPGA_1_Revision As UInt16
        Dim FW_Variac_Revision As Int16
        Dim Exp_1 As Int16
        Dim Exp_2 As Int16
        Dim Exp_3 As Int16
        Dim Exp_4 As Int16
        Dim Exp_5 As Int16
        Dim Exp_6 As Int16
        Dim Exp_7 As Int16
        Dim Exp_8 As Int16

        ' ----------------------------------------------------------------------------------------------------
        Dim XWB11509 As tagDSP_STS_Board_Data 'Command Board 1A
        Dim XWB11510 As tagDSP_STS_Board_Data	'Measure board 
        Dim XWB11511 As tagDSP_STS_Board_Data 'Phase Control board 1A
        Dim XWB11512 As tagDSP_STS_Board_Data 'Joint to 4/N
        Dim XWB11513 As tagDSP_STS_Board_Data 'Analog & digital input/output
        Dim XWB11514 As tagDSP_STS_Board_Data 'Transformer for DC Low frequency
        Dim XWB11515 As tagDSP_STS_Board_Data 'HF 2000V 80A interface board
        Dim XWB11517 As tagDSP_STS_Board_Data 'HF 3A 70V 140V interface board
        Dim XWB11518 As tagDSP_STS_Board_Data 'DC4Q power generator
        Dim XWBVariac As tagDSP_STS_Board_Data 'XWBVariac Board
        Dim XWB11540 As tagDSP_STS_Board_Data 'XWB11540 Board
        Dim XWBSTS As tagDSP_STS_Board_Data 'XWBSTS Board
        ' ----------------------------------------------------------------------------------------------------
        Dim Exp3 As tagDSP_STS_Board_Data 'Board Used for Extension
        Dim Exp4 As tagDSP_STS_Board_Data
        Dim Exp5 As tagDSP_STS_Board_Data
        Dim Exp6 As tagDSP_STS_Board_Data
        Dim Exp7 As tagDSP_STS_Board_Data
        Dim Exp8 As tagDSP_STS_Board_Data
    End Structure


    Public Enum enumNewTestPowerOutput
        LOOP_OUT_OFF = 48
        LOOP_OUT_800A = 49
        LOOP_OUT_400ADC = 50
        LOOP_OUT_3A_DC = 51
        LOOP_OUT_6A_DC = 52
        LOOP_OUT_70V_AC = 53
        LOOP_OUT_140V_AC = 54
        LOOP_OUT_500V_AC = 55
        LOOP_OUT_1000V_AC = 56
        LOOP_OUT_2000V_AC = 57
        ''' <summary>
        ''' &amp;H3A is 58, one past LOOP_OUT_2000V_AC, so the members run from 48 to 58 without
        ''' gaps.
        ''' </summary>
        LOOP_EXT = &H3A
    End Enum

    Public Structure tagDSP_STSBase_RESET_signals
        Dim m_base As UInt16
    End Structure

    Public Structure tagDSP_STSBase_LED_signals
        Dim m_base As UInt16
    End Structure

    ' Generation and Loop Outputs to PC
    Public Structure tagDSP_STSBase_outputs2000V
        Dim m_base As UInt32
    End Structure

    Public Structure tagDSP_STSBase_outputs70V_6A
        Dim m_base As UInt32
    End Structure
    Public Structure tagDSP_NewTestStsBase
        Dim output As UInt16
    End Structure


    ' Input PC and OUTPUT PC
    Public Enum DSPCYCLECONTINUEREQUEST_TYPE
        COOLING = 0
        REPEAT_PHASE = 1
        REPEAT_CYCLE = 2
    End Enum

    ''' <summary>
    ''' This structure is 36 bytes with no padding. Point_on_wave and the two Byte fields make up 4
    ''' bytes, which keeps Ramp_Value and Ramp_Value_Sec on 4-byte boundaries.
    ''' </summary>
    Public Structure tagDSP_PhasePC
        Dim wave As UInt16 ' enum STS_wave_type
        Dim Waveform_Harmonic_index As UInt16 ' used only for the capacitive simmetric  and asymmetric waves that use the Waveform_Harmonic[]
        Dim Amplitude As Int32 ' in old STS was Uint32 meter_type     
        Dim Angle As UInt32
        Dim Frequency As UInt32
        Dim Harmonic_amplitude As UInt32
        Dim Harmonic_angle As UInt32 ' used only for the capacitive simmetric  and asymmetric waves that use the Waveform_Harmonic[]
        Dim Point_on_wave As UInt16
        Dim Absolute_angle As Byte
        ''' <summary>
        ''' Ramp_type is a Byte, and the DSPRAMP_TYPE values 0 to 3 all fit in it.
        ''' </summary>
        Dim Ramp_type As Byte '-> DSPRAMP_TYPE
        Dim Ramp_Value As Int32
        Dim Ramp_Value_Sec As Int32
    End Structure


    Public Structure tagDSP_Input_PC
        Dim m_base As UInt32
    End Structure
    ' Structures for Input and Output PC
    Public Structure tagDSP_Cycle_PC

        ''' <summary>
        ''' Keep these flags as Byte. A Boolean field marshals as a 4-byte value by default and
        ''' would shift every field after it.
        ''' </summary>
        Dim Changes As Byte ' if all cycles in the buffer have been already updated ->m[index]changes set to TRUE by PC when all values updated
        Dim Hold_values As Byte ' if TRUE is a second execution of the cycle  skip protection check and conversion from percent to simple values
        ''' <summary>
        ''' Cycletype is a Byte, so DSPCYCLE_TYPE.INVALID (-1) cannot be stored here. Every other
        ''' member fits.
        ''' </summary>
        Dim Cycletype As Byte 'DSPCYCLE_TYPE
        Dim Cycle_index As Byte 'used for counting the Warning Sign
        Dim Maxtime As UInt32
        Dim Continue_Sampling As Byte ' if TRUE the measure and evaluation routines must go on to the next cycle of the test
        Dim WarningSigns As Byte
        Dim HV_hold As Byte ' keep on HV Gen if TRUE 
        Dim HV_stop As Byte ' For any Cycle if is TRUE the HV Gen will stop the respective before and after the phase generation creating a serial of n shot : OFF ON Off ON OFF

        ' Output Phase Configuration
        Dim Phase_output As tagDSP_PhasePC ' soqqrwave = Square wave  for 400ADC (Scr chopper) signal and 70 V generation
        Dim Input_contact As tagDSP_Input_PC
    End Structure


    Public Structure tagDSP_Result_Cycle_PC
        Dim Meas As tagDSP_STSBase_Analog_Meas
        Dim Time_delay As UInt32
    End Structure


    Public Structure tagDSP_Analog_ch_TD_conf
        ''' <summary>
        ''' For example, m_base = 6 gives channel code 6 And 3 = 2 and attenuator (6 &gt;&gt; 2) And
        ''' 3 = 1.
        ''' </summary>
        Dim m_base As UInt16 ' <  ANALOGS_TD_Enum >  bit 0-1: analog channel code 2-3: Attenuator 
        Dim SamplingFreq As UInt16 ' <  TDSamplingFreq_Enum>
        Dim NumSamples As UInt32
        Dim FGen As UInt16
        Dim NumDFT As UInt16
    End Structure


    Public Structure tagDSP_Digital_Sel_ch_TD_conf
        Dim m_base As UInt32
    End Structure
    Public Structure tagDSP_TD_Conf
        Dim An_Ch_TD As tagDSP_Analog_ch_TD_conf
        Dim Dig_Sel_TD As tagDSP_Digital_Sel_ch_TD_conf
    End Structure

    Public Structure tagDSP_Mis_STSBase_inputs
        Dim m_base As UInt32
    End Structure
    Public Structure tagDSP_Mis_STSBase_outputs
        Dim m_base As UInt32
    End Structure
    ' ----------------------------------------------------------------------------------------------------
    ' analog AD data
    ' to convert AD sample -> (dspsamples[index] - offset) * nominal_scaling_x_bit * scaling_x_bit
    '   
    Public Structure tagDSP_Analog_Channel_Measure
        Dim measure As Single
        Dim dsp_range As Byte
    End Structure
    Public Structure tagDSP_AD_Sampled_Channel_IN

        Dim in_10A As Single            '// A
        Dim in_10V As Single            '// V
        Dim in_3_300V As Single     '// V	
        ' current output range
        Dim Range As tagDSP_Mis_STSBase_inputs

    End Structure

    Public Structure tagDSP_AD_Sampled_Channel_OUT

        Dim out_6A As Single     '// A
        Dim out_800A As Single '// A
        Dim out_curr_HV As Single     '// A
        Dim out_volt_HV As Single     '// V
        Dim in_32A_TF As Single            '// A
        Dim in_250V_TF As Single        '// V
        ' current output range
        Dim Range As tagDSP_Mis_STSBase_outputs
    End Structure

    ''' <summary>
    ''' Status and Index_counter take 4 bytes, and 4 padding bytes put Absolute_Timer at byte 8.
    ''' Each 1024-element array adds 4096 bytes, for 16400 in all. The attributes use the literal
    ''' 1024 rather than MAX_AD_SAMPLES, so the two have to be kept equal by hand.
    ''' </summary>
    Public Structure tagDSP_AD_Frame_IN
        Dim Status As UInt16
        Dim Index_counter As UInt16
        Dim Absolute_Timer As UInt64
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim in_10A As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim in_10V As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim in_3_300V As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim Range As tagDSP_Mis_STSBase_inputs()
    End Structure

    ''' <summary>
    ''' This has the same 16-byte header as tagDSP_AD_Frame_IN, and seven 4096-byte arrays bring it
    ''' to 28688 bytes.
    ''' </summary>
    Public Structure tagDSP_AD_Frame_OUT
        Dim Status As UInt16
        Dim Index_counter As UInt16
        Dim Absolute_Timer As UInt64
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim out_6A As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim out_800A As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim out_curr_HV As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim out_volt_HV As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim in_32A_TF As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim in_250V_TF As Single()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024)> _
        Dim Range As tagDSP_Mis_STSBase_outputs()
    End Structure

    Public Structure tagDSP_Channel_measure
        Dim PhaseSign As Short ' indicates 1 is positive V* - VMis >0  -1 when is Negative
        Dim DSP_Valid As Byte
        Dim DSP_Range As Byte
        Dim Frequency As UInt32
        Dim DSP_Offset As Single
        Dim DSP_RMS As Single
        Dim DSP_Power As Single
        Dim DSP_Scaling As Single
    End Structure
    ''' <summary>
    ''' Eleven 24-byte channel records plus the two 16-bit fields make 268 bytes, and Time_delay
    ''' brings a tagDSP_Result_Cycle_PC to 272.
    ''' </summary>
    Public Structure tagDSP_STSBase_Analog_Meas
        ' ----------------------------------------------------------------------------------------------------
        ' scaled value and range for each AD channel

        ' ----------------------------------------------------------------------------------------------------
        Dim Mis_10A_input As tagDSP_Channel_measure
        Dim Mis_10V_input As tagDSP_Channel_measure
        Dim Mis_3V_input As tagDSP_Channel_measure
        Dim Mis_300V_input As tagDSP_Channel_measure
        Dim Mis_800Aac_output As tagDSP_Channel_measure
        Dim Mis_400Adc_output As tagDSP_Channel_measure
        Dim Mis_5Aac_on2kV_output As tagDSP_Channel_measure
        Dim Mis_2kVac_output As tagDSP_Channel_measure
        Dim Mis_32Aac_Variac As tagDSP_Channel_measure
        Dim Mis_250Vac_Variac As tagDSP_Channel_measure
        Dim Mis_6A_from_140V As tagDSP_Channel_measure
        Dim Digital_in As tagDSP_STSBase_Digital_in_signals
        Dim Test_Status As tagDSP_STSBase_Test_Status

    End Structure

    Public Structure tagDSP_STSBase_Digital_out_signals
        Dim m_base As UInt16
    End Structure
    Public Structure tagDSP_STSBase_Digital_in_signals
        Dim m_base As UInt16
    End Structure


    Public Structure tagDSP_NMI
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
        Dim config As Byte()
    End Structure
    Public Structure tagDSP_STSBase_Analog_Cnf
        Dim Fsampling_div As UInt32
        ' Selezione polarit? dell'ingresso digitale e delle uscite a relè
        Dim Digital_input As tagDSP_Cnf_Auxstate

        Dim STSBase_mis_inputs As tagDSP_Mis_STSBase_inputs
        Dim STSBase_mis_outputs As tagDSP_Mis_STSBase_outputs
        Dim STSBase_out_140V As tagDSP_STSBase_outputs70V_6A
        Dim STSbase_out_2kV As tagDSP_STSBase_outputs2000V


    End Structure
End Module
End Namespace
