Option Compare Text

''' <summary>
''' Codes of the TCP link to the instrument (ClientManager, ProtocolPCToDevice, ProtocolDeviceToPC).
''' A module, so the panels may name its enums bare (DeviceLevel.RUNNING) or qualified
''' (ProtocolEnums.DeviceLevel.RUNNING). The instrument stand-in uses these same definitions.
''' </summary>
Public Module ProtocolEnums

    ''' <summary>
    ''' Byte 0 of a frame's DATA. ClientManager reads a reply's leading bytes before destuffing,
    ''' so no group, command or reply code may be 2 (STX): a stuffing EOT would follow it.
    ''' </summary>
    Public Enum CommandGroup As Byte
        RemoteControl = &H10
        ToolControl = &H20
        Run = &H30
    End Enum

    ''' <summary>
    ''' Byte 1 of a frame's DATA; the reply repeats the command it answers.
    ''' </summary>
    Public Enum CommandType As Byte
        'RemoteControl
        ACTIVATE_REMOTE_CONTROL = &H10
        DEACTIVATE_REMOTE_CONTROL
        'ToolControl
        GET_MODEL = &H20
        KEEP_ALIVE
        GET_ALERT
        SET_ALERT
        SET_BIG_TIMEOUT
        'Run
        START_TYPE_PLAN = &H30
        EXIT_TYPE
        START_TYPE_TEST
        EXIT_TEST
        SEND_PLAN
        SEND_TEST
        RUN_TEST
        STOP_TEST
        GET_MEASURE
        KEEP_VALUES
        CABLE_COMPENSATION
        SEND_FILE_IEC9
    End Enum

    ''' <summary>
    ''' Where the instrument stands: START, then TYPE (object chosen), TEST (test chosen),
    ''' RUNTEST (test data sent) and RUNNING.
    ''' </summary>
    Public Enum DeviceLevel
        START
        TYPE
        TEST
        RUNTEST
        RUNNING
    End Enum

    Public Enum DeviceState
        NOT_CONNECTED
        IDLE
        RUNTEST
        STOPTEST
    End Enum

    ''' <summary>
    ''' TX while a command waits for its reply.
    ''' </summary>
    Public Enum ComunicationStatus
        IDLE
        TX
    End Enum

    Public Enum ErrorProtocol
        ERROR_COMMAND_NOT_ACCEPT
        ERROR_COMUNICATION_NOT_STABLE
        ERROR_DESERIALIZE_DATABASE
        ERROR_DEVICE_IS_RUNNING
        ERROR_DEVICE_NOTRESPONCE
    End Enum

    ''' <summary>
    ''' OK when byte 2 of the reply is ACK.
    ''' </summary>
    Public Enum ResponseCommand
        KO
        OK
    End Enum

    ''' <summary>
    ''' Byte 3 of a GET_MEASURE reply. HighLight: the test has finished.
    ''' </summary>
    Public Enum ResponseValueGetMeasure As Byte
        Enable = &H10
        Running
        HighLight
        Alert
    End Enum

    ''' <summary>
    ''' Byte 3 of a KEEP_ALIVE reply.
    ''' </summary>
    Public Enum KeepAliveResult As Byte
        NoAlert = &H10
        AlertIsPresent
    End Enum

End Module
