Option Compare Text

''' <summary>
''' Enum members without an explicit value take the previous value plus one. Inserting or reordering
''' a member renumbers every later code, so add new codes just above HOWMANY_.
''' </summary>
Namespace STSPrint
Public Module ErrorEnums
#Region "Global Error Variables"

    ''' <summary>
    ''' Every base is 0, so codes overlap across the enums below (DSP code 5 and TD code 5 are both
    ''' NEW_CYCLE_*_RET). A number alone does not name an error; pair it with a MESSAGE_TYPE. These
    ''' must stay Const because enum initializers need a constant expression.
    ''' </summary>
    Public Const BASE_SYSTEM_ERRORS As Integer = 0
    Public Const BASE_DSP_ERROR As Integer = 0
    Public Const BASE_TD_ERROR As Integer = 0
    Public Const BASE_PROGRAM_ERROR As Integer = 0
    Public Const BASE_PROGRAM_ERROR_VARIAC As Integer = 0
    Public Const BASE_PROGRAM_MESSAGE As Integer = 0
#End Region
    ''' <summary>
    ''' Load ErrorEnum
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum LOAD_ERRORS
        ''' <summary>
        ''' Values run from 0 to 3. This enum has no HOWMANY_ member.
        ''' </summary>
        NO_ERROR = 0
        FILE_NOT_EXISTS
        NOT_VALID_FORMAT
        ERROR_DESERIALIZING
    End Enum
    ''' <summary>
    ''' Codes come mostly in _RET/_RESULT pairs, for example SET_HW_GENERAL_VARIAC_RET = 1 and
    ''' SET_HW_GENERAL_VARIAC_RESULT = 2, up to SET_END_CY_VARIAC_RESULT = 24.
    ''' </summary>
    Public Enum PROGRAM_ERRORS_VARIAC
        ''' <summary>
        ''' NO_ERROR is 0, so an enum variable that was never assigned reads as NO_ERROR. That holds
        ''' only while the base constant stays 0.
        ''' </summary>
        NO_ERROR = BASE_PROGRAM_ERROR_VARIAC    'No Error                      

        SET_HW_GENERAL_VARIAC_RET
        SET_HW_GENERAL_VARIAC_RESULT

        GET_ERR_VARIAC_RET
        GET_ERR_VARIAC_RESULT

        RESET_ERR_VARIAC_RET
        RESET_ERR_VARIAC_RESULT

        RESET_CYCLES_VARIAC_RET
        RESET_CYCLES_VARIAC_RESULT

        RESET_OFFSET_VARIAC_RET
        RESET_OFFSET_VARIAC_RESULT

        NEW_TEST_RET
        NEW_TEST_RESULT
        NEW_CYCLE_RET
        NEW_CYCLE_RESULT
        VARIAC_READY_RET
        VARIAC_READY_RESULT

        VARIAC_NOT_CONNECTED
        VARIAC_IN_ERROR_STATE

        GET_VARIAC_DIAG_MEAS_RET
        GET_VARIAC_DIAG_MEAS_RESULT

        GET_VARIAC_CONF_RET
        GET_VARIAC_CONF_RESULT

        SET_END_CY_VARIAC_RET
        SET_END_CY_VARIAC_RESULT
        ''' <summary>
        ''' HOWMANY_ = 25, one past the last real code, so valid codes are 0 to 24.
        ''' </summary>
        HOWMANY_
    End Enum

    ''' <summary>
    ''' Can be used when the DSP error number is to be reported/transferred to the front panel
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DSP_ERRORS
        ''' <summary>
        ''' The temperature codes take 17 (TDIODE1_TOO_HIGH) to 27 (T_XWB11510_TOO_HIGH).
        ''' </summary>
        NO_ERROR = BASE_DSP_ERROR    'No Error                      
        NEW_CONFIG_STSBASE_RET
        NEW_CONFIG_STSBASE_RESULT
        NEW_TEST_STSBASE_RET
        NEW_TEST_STSBASE_RESULT
        NEW_CYCLE_STSBASE_RET
        NEW_CYCLE_STSBASE_RESULT
        GET_RECORDINGS_RET                          'CYCLE MANAGEMENT STSBASE API
        GET_RECORDINGS_RESULT                       'CYCLE MANAGEMENT STSBASE API
        GET_RECORDINGS_ERROR
        READY_TO_SAMPLE_RET
        READY_TO_SAMPLE_RESULT
        DSP_NOTACCEPTINGCOMMAND
        GET_DSP_CONF_RET                          'CYCLE MANAGEMENT STSBASE
        GET_DSP_CONF_RESULT                       'CYCLE MANAGEMENT STSBASE 
        GET_DSP_DIAG_MEAS_RET                     'CYCLE MANAGEMENT STSBASE                 
        GET_DSP_DIAG_MEAS_RESULT                  'CYCLE MANAGEMENT STSBASE                

        TDIODE1_TOO_HIGH
        TDIODE2_TOO_HIGH
        THEATSINK_TOO_HIGH
        TRECTIFIER_TOO_HIGH
        TTRASFO_TOO_HIGH
        TVACUUM_TOO_HIGH
        TVARHEATSINK_TOO_HIGH
        TVARPROBEA_TOO_HIGH
        TVARPROBEB_TOO_HIGH
        TVARTRASFO_TOO_HIGH
        T_XWB11510_TOO_HIGH

        GET_DSP_ANALOG_CHANNEL_MEAS_RET             'CYCLE MANAGEMENT STSBASE
        GET_DSP_ANALOG_CHANNEL_MEAS_RESULT          'CYCLE MANAGEMENT STSBASE 
        DSP_DIAG_FAULT_
        ''' <summary>
        ''' This is 31 here, but TD_ERRORS.GET_RECORDINGS_TIMEOUT is 27. Members with the same name
        ''' in DSP_ERRORS and TD_ERRORS need not share a value, so never convert between the two
        ''' enums by number.
        ''' </summary>
        GET_RECORDINGS_TIMEOUT
        SET_ERR_MASK_RET
        SET_ERR_MASK_RESULT
        SET_STCSPORT_RET
        SET_STCSPORT_RESULT
        ''' <summary>
        ''' HOWMANY_ = 36, so DSP codes run from 0 to 35.
        ''' </summary>
        HOWMANY_

    End Enum

    ''' <summary>
    ''' ENUMERATING PUI ERRORS
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum TD_ERRORS
        NO_ERROR = BASE_TD_ERROR    'No Error                      

        NEW_CONFIG_TD_RET
        NEW_CONFIG_TD_RESULT

        NEW_TEST_TD_RET
        NEW_TEST_TD_RESULT

        NEW_CYCLE_TD_RET
        NEW_CYCLE_TD_RESULT

        GET_RECORDINGS_TD_RET       'CYCLE MANAGEMENT TD OSCI
        GET_RECORDINGS_TD_RESULT   'CYCLE MANAGEMENT TD OSCI  
        ''' <summary>
        ''' This is 9, the same as DSP_ERRORS.GET_RECORDINGS_ERROR, only because both enums list the
        ''' same nine members before it.
        ''' </summary>
        GET_RECORDINGS_ERROR   'CYCLE MANAGEMENT TD OSCI  

        READY_TO_SAMPLE_TD_RET
        READY_TO_SAMPLE_TD_RESULT

        GET_DIAGNOSTIC_TD_RET
        GET_DIAGNOSTIC_TD_RESULT

        TD_CURRENT_TOO_HIGH
        TD_TEMP1_TOO_HIGH
        TD_TEMP2_TOO_HIGH
        TD_TEMP3_TOO_HIGH
        TD_TEMP4_TOO_HIGH
        TD_TEMP5_TOO_HIGH
        TD_TEMP6_TOO_HIGH

        SIGNAL_TOO_LOW
        SIGNAL_TOO_HIGH

        TD_ADC_ACQUISITIONERROR 'CYCLE MANAGEMENT TD OSCI  
        TD_ADC_FLOATINGERROR 'CYCLE MANAGEMENT TD OSCI  
        TD_GROUNDCHECK_ERROR 'CYCLE MANAGEMENT TD OSCI  
        TD_GROUNDCHECK_ERROR2 'CYCLE MANAGEMENT TD OSCI 
        ''' <summary>
        ''' This is 27, unlike the DSP member of the same name, which is 31.
        ''' </summary>
        GET_RECORDINGS_TIMEOUT
        TD_STDDEV_TOOHIGH
        LOAD_EVAL_TOOLOW
        LOAD_EVAL_LOADTOOHIGH

        GET_SYSENV_RET
        GET_SYSENV_RESULT
        TD_PRESSURE_TOO_LOW
        TD_PRESSURE_TOO_HIGH
        OUTPUTRELE_OPENED

        ''' <summary>
        ''' HOWMANY_ = 36, so TD codes run from 0 to 35. It equals DSP_ERRORS.HOWMANY_ only because
        ''' both lists are currently the same length; the two counts are independent.
        ''' </summary>
        HOWMANY_
    End Enum

    ''' <summary>
    ''' Types of message
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum MESSAGE_TYPE
        ''' <summary>
        ''' Values run from 0 to 7 in listed order, with no base constant. Reordering changes the
        ''' number of every stored or transmitted type. An unassigned MESSAGE_TYPE reads as
        ''' SYSTEM_ERROR.
        ''' </summary>
        SYSTEM_ERROR
        DSP_ERROR
        VARIAC_ERROR
        TD_ERROR
        PROGRAM_ERROR_DSP
        PROGRAM_ERROR_VARIAC
        PROGRAM_ERRORS
        PROGRAM_MESSAGES
    End Enum

    ''' <summary>
    '''   Enumeration of program messages
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PROGRAM_MESSAGE
        ''' <summary>
        ''' A variable that was never assigned reads as NO_MESSAGE while BASE_PROGRAM_MESSAGE is 0.
        ''' </summary>
        NO_MESSAGE = BASE_PROGRAM_MESSAGE
        SWITCH_BOX_POSITION
        WARNING_HIGHVOLTAGE_TEST
        WARNING_CTSECONDARY_DISCONNECTED
        FILESAVE_OK
        FILESAVE_NOTOK
        DATA_WILL_OVERRIDE
        PTNOLOAD_NUMPHASE_CHANGED
        PTRATIO_ALREADY_EXECUTED_
        PTWINDING_ALREADY_EXECUTED_
        SURE_TO_DELETE
        SURE_TO_DELETE_TEST
        SURE_TO_DELETE_TESTPLANSTEP
        SURE_TO_CLEAR
        SURE_TO_CLEAR_EXC
        EXIT_LOSS_OF_DATA
        FILESAVE_NODIRTOSAVE 'M#52805: Risolto bug sul pulsante "Save" 25/02/2009
        TAP_IS_REFERENCED
        SURE_TO_RELOAD
        SURE_TO_RELOAD_TESTSEXISTING
        CHANGE_NEEDS_REBOOT
        TEST_NOT_EVALUATED 'M#52530 Perdita dati iniziale se test gia eseguiti

        PTNOLOAD_CHANGE_V
        PTNOLOAD_CHANGE_F
        REACTOR_REMOVE_CONNECTIONS_
        REACTOR_MAKE_CONNECTIONS_
        REACTOR_SURE_TO_RESET_
        REACTOR_CONTACT_OPEN_
        TESTPLAN_NOTALL_EXECUTED
        TESTPLAN_TESTS_NOTALL_EXECUTED
        TEST_EXECUTED_NOTEVAL
        RESULTS_NOT_CTS
        'M#46502 - 07/03/2011 -
        RESULTS_NOT_PTS
        RESULTS_NOT_CBS
        RESULTS_NOT_VTS
        RESULTS_NOT_GGS
        RESULTS_NOT_MOTORGEN

        CANNOT_LOAD_FILE
        FILE_DELETE_OK
        FILE_DELETE_NOTOK
        FILE_COPIED_OK
        FILE_COPIED_NOTOK
        'M#49489: cambiato name of file
        FILE_ASKVALID_NAME
        FILE_INVALID_NAME
        FILE_ALREADY_EXISTING
        TAP_NOT_INHEADER 'M#55933: error nei passi con tap non più inclusi nell'intervallo
        'M#56026: Cambiamenti automatici nell'header PTRATIO
        PTHEADER_CONF_CHANGED
        UPDATE_HEADER_VALUES
        SURE_TO_DELETE_CURVE 'M#55304
        SHORT_CIRCUIT_PRIMARY 'M#49841 -->M#49690<-- CORRETTO IL MESSAGGIO VISUALIZZATO
        STEPANDTOUCH_GENMODE 'M#52826
        STLG_RANGENOTSWITCHED_
        STLG_SWITCHRANGE_
        STLG_RETURNSWITCHRANGE_
        STARTSONLYINREMOTE_
        IEC9SAMPLES_MISSING_

        FILEOPEN_OK_
        SURE_TO_OVERWRITE_
        OVERWRITE_FILE_

        CANNOT_LOAD_DIFFERENT_BUX
        CANNOT_CHANGE_BUX

        WARNING_NOGROUND
        SHORT_CIRCUIT_SECONDARY 'M#61430
        SHORT_CIRCUIT_TERTIARY 'M#61430 -->70001
        'M#75356 Aggiunta opzione shorted severity nella configurazione Misurazione Rt CT. Se disabilitato escludere gli shorted dalla misura sugli stessi.
        PTSHORTZ_HEADERUPDATED
        SURE_TO_CLEAR_ALL
        'M#80052 Disabilitazione scelta temperatura per test non supportati (PT NO LOAD / STCS)
        PTNOLOAD_STCS_CONNECTED
        BUSHINGC2_HIGHVOLTAGE
        WARNING_TD_ALLTESTS
        BOOSTER20NOTUSED
        WARNING_RTDHIGHVOLTAGE_TEST
        'M#nuovo capacity
        PTRATIO_CHANGE_C
        PTRATIO_MEASURE_C
        PTRATIO_MEASURE_C_RESULTS
        'Rifasamento
        UNBALANCE_CHECK_CONNECTIONS
        UNBALANCE_REMOVE_PRIMARY

        ''' <summary>
        ''' HOWMANY_ is one past the last message code. Add new messages just above it so the
        ''' existing numbers stay the same.
        ''' </summary>
        HOWMANY_
    End Enum

    ''' <summary>
    ''' Contains list of all system errors.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum SYSTEM_ERRORS
        ''' <summary>
        ''' Values run from 0 to 5, with INVALID_CONNECTION = 5. This enum has no HOWMANY_ member.
        ''' </summary>
        NO_ERROR = BASE_SYSTEM_ERRORS    'No Error                      

        'Signal conditioner board selected actual measure range is not the expected one 
        INVALID_CONNECTION_IAC
        INVALID_CONNECTION_IDC
        INVALID_CONNECTION_VAC
        INVALID_CONNECTION_VDC
        INVALID_CONNECTION

    End Enum

    ''' <summary>
    ''' Can be used when the program/C#/synthesizer error number is to be reported/transferred to the front panel and is not error of DSP, VARIAC
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PROGRAM_ERRORS
        ''' <summary>
        ''' This uses the literal 0 and not a BASE_ constant, so changing any base value leaves
        ''' these codes where they are.
        ''' </summary>
        NO_ERROR = 0    'No Error only for range check
        CANNOT_START_TEST_CTRATIO '        Cannot start test
        CANNOT_START_TEST_WHILE_MODIFYING 'STEP WASN'T CORRECTLY INSERTED OR REPLACED IN TESTPLAN
        CANNOT_START_TEST_WHILE_EXECUTING
        CANNOT_START_TEST_IF_EXECUTED
        THREAD_EXCEPTION_ERROR
        'CHECK RESULTS
        CANNOT_EVALUATE_TEST
        REMOVE_EVALUATION
        CHANGE_EVALUATION

        TESTPLAN_FIRSTSTEP
        TESTPLAN_ABORT
        'TESTPLAN EXCLUSION OF TEST
        NO_EXCTESTS
        EXCTESTS_ALREADY_EXISTING
        'Values missing
        NO_ARRAY_

        ' LOADING A BUXPOOL/HEADER FROM FILE
        PTRATIO_OLTCTAPS_MISSING
        PTRATIO_DETCTAPS_MISSING
        PTRATIO_HEADER_NOTLOADED

        'PTRATIO test
        'THE PTRATIO TEST CAN BE STARTED ONLY IF ANY ESTERNAL KEY IS TURNED
        HV_KEY_NOT_TURNED
        NO_TESTS
        'ALLOW TO START PRESSING ANOTHER TIME THE BUTTON
        RELEASE_EMERGENCY_BUTTON
        KEEP_START_PRESSED
        'CHECK VMAX IS NECESSARY TO CHECK HEADER FILE IS LOADED
        HEADER_NOT_LOADED_CHECK_VMAX

        'STD_CTBSS test
        'CT CURRENT TOO LOW ONLY WITHIN BSS AVAILABLE
        CTBSS_CURRENT_TOO_LOW

        'CT_RATIO test
        'ADDED ERROR MESSAGE TO STOP THE TEST IF NO PHASES ARE SELECTED
        CTRATIO_PHASE_NOT_SELECTED

        TESTPOINT_NOT_SELECTED

        TD_NOT_PRESENT
        TD_NOT_PRESENT_ATSTARTUP 'ALMOST NO ONE IS USING IT?. OBSOLETE...
        TD_PRESENT

        STOPPED_BEFORE_CONCLUSION ' M#52530  Perdita dati iniziale se test gia eseguiti

        CANNOT_SET_300V_ 'STD_STEPANDTOUCH test
        CANNOT_SET_INIAC_
        CANNOT_SET_10V_
        CANNOT_SET_3V_

        PTSHORTZ_VOLTAGETOOHIGH_
        PTSHORTZ_VOLTAGETOOLOW_
        PTSHORTZ_CURRENTTOOLOW_

        OLTC_NO_TAPS_
        DETC_NO_TAPS_
        OLTC_SAMEAS_DETC_
        BUX_CONNECTION_PROBLEM_ ' Connection test

        TEST_NOT_EXECUTABLE_WITH_INSTRUMENT

        'Voltage level limit exceeded error messages
        VOLTAGE_ON_300VINPUT
        VOLTAGE_ON_3VINPUT 'M#38653 Gestione protezione Vs
        VOLTAGE_ON_10VINPUT
        CURRENT_ON_10AINPUT
        CTRATIO_LOWCURRENT
        CTRATIO_HIGHCURRENT
        CTWINDING_SHORTCIRCUIT 'M#41014
        CTWINDING_OPENCIRCUIT 'M#41014 CT_NO_DATA=39193
        CTWINDING_VOLTAGELOW
        CANNOT_CHANGE_NETWORK

        'Messages for current step injection on TD
        TD_VOLTAGETOOHIGH_
        TD_FREQUENCYTOOLOW_
        TD_FREQUENCYTOOLOW_NOTEST_

        'M#NONUMERO Gestione licensole
        CANNOT_DOWNGRADE_
        UPGRADE_FAILED_

        'M#50387 check if value is in tp
        DATA_NOT_IN_TESTPLAN_
        '#STCS msgs
        STCS_COMPORT_NOTOPEN_
        STCS_VOLTAGETOOHIGH_
        STCS_TAP_PROTECTION_
        STCS_OUTPUT_NOT_SUPPORTED_
        STCS_NOT_CONNECTED_
        STCS_MUST_USE_

        REMOTE_NOT_PRESSED_
        REMOTE_NOT_CONNECTED_

        REACTOR_CAP_TOO_SMALL_
        REACTOR_CONNECTION_PROBLEM_
        REACTOR_RESONANCE_NOTFOUND_

        FIRMWARE_NOT_UPDATED
        KEEP_TIMEOUT_RESULTS
        STCS_ONLY_NOTEXECUTED
        STCS_NOTHINGTOEXECUTE
        TESTVALUES_INVALID

        NOT_SYNCHRONIZED_TO_MAINS 'M#84943 Richiesta sincronizzazione mains-variac su rfa l'STS

        'M#55003: max n. di cicli eliminata
        TD_TOO_MANY_CYCLES


        'STLG MESSAGGI
        STLG_OVERTEMPERATURE_
        STLG_CANNOTMEASURE_
        STLG_RANGEERROR_
        STLG_TOOEARLY_TOTEST_
        'M#50150 Errore passo Step and touch:non c'è abbastanza tensione
        STEPANDTOUCH_NOTENOUGH_VOLTAGE_
        STEPANDTOUCH_TESTPOINT_NOT_AUTO

        STLG_INDUCEDVOLTAGETOOHIGH 'M#84017

        CANNOT_SET_DIGITALIN 'CoV

        '#STDE messages
        STDE_NOT_CONNECTED_

        STCS_BOOT_STATE_
        STDE_BOOT_STATE_

        'Shortcircuit test excluded from detect prot error, and separated from diagnostic
        PTSHORTZ_CURRENTTOOHIGH_
        PTSHORTZ_CURRENTTOOHIGH_WILLBEREDUCED
        PTSHORTZ_NOTPOSSIBLE

        CANNOT_START_TEST_CTRATIO_BUXCLAMP
        CANNOT_START_TEST_CTRATIO_BUXBURDEN

        STLG_EXECUTION_ERROR ' M#MANUALITEST

        LINEIMPEDANCE_SAMEFREQ_ 'M#77202

        NOLOAD_NOTD_ONLVT_ 'M#90884: controllo no load td con changed part
        NOLOAD_NOTD_WITSTCS 'M#84026 PT_NLOAD12131

        PTNOLOADI_SECONDARYSIDE
        PTNOLOADI_SECONDARYSIDE_REMOVED
        PTNOLOAD_PRIMARYNOTGROUNDED 'M#95912 per evitare misture I e V v5.50.2

        'Booster plus - 20/06/2019
        'Messaggio informativo riguardante la funzione STCS_PLUS
        STCSPLUS_VOLTAGETOOHIGH400_ 'tensione eccessiva in ingresso superiore a 400 A
        STCSPLUS_VOLTAGETOOHIGH500_ 'tensione eccessiva in ingresso superiore a 500 A
        STCSPLUS_SWITCHED_OFF_ 'disabiltazione output variatore e stcs


        'DIDASCALIA FUNZIONALITA' BOOSTER PLUS, CANALE 22, DEL VARIAC
        STCSPLUSCHECKCONNECTIONSBOOSTER 'per informare l'utente della corretta connessione di Canale 22 al Variac

        ''' <summary>
        ''' HOWMANY_ is one past the last program error. New codes go above it; codes inserted
        ''' mid-list shift every later value.
        ''' </summary>
        HOWMANY_

    End Enum
End Module
End Namespace
