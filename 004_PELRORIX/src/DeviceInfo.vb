Imports STSPrint
Imports STSPrint.MDDatabase
''' <summary>
''' Holds one device's session state for manual tests and test plans: protocol level, communication
''' and device state, button and alert flags, and the ordinal keys and plan indexes that pick what
''' runs next. ResetRunTestOrPlan returns the run-related fields to their starting values so a new
''' test or plan can begin.
''' </summary>
Public Class DeviceInfo


    Public Property Level() As ProtocolEnums.DeviceLevel = ProtocolEnums.DeviceLevel.START
    Public Property ComunicationState() As ProtocolEnums.ComunicationStatus = ProtocolEnums.ComunicationStatus.IDLE
    Public Property State() As ProtocolEnums.DeviceState = ProtocolEnums.DeviceState.IDLE
    Public Property IsStopPressed() As Boolean = False
    Public Property IsRunPlanPressed() As Boolean = False
    Public Property IsWaitAlertResponce() As Boolean = False
    Public Property IsRunTestPressed() As Boolean = False
    Public Property IsAlertPresent() As Boolean = False
    Public Property OrdinalKeyToExecute() As Integer = -1
    Public Property LastOrdinalKeyToExecute() As Integer = -1 'usato per recuperare l'ordinal key in caso di RESEND
    Public Property LastModuleIDToExecuted() As structures.MODULE_ID 'usato solo in comunicazione con VTUG, con per usare il repower HouseCall, doppia chiave



    'TEST MANUALI PAGEMAIN
    Public Property LastTestSended() As STSPrint.MDDatabase.structDatabase
    Public Property HWInfo() As STSPrint.structures.struct_HWINFO
    Public Property HWDiag() As STSPrint.structures.struct_HWDIAG
    Public Property SWDiag() As STSPrint.structures.struct_SWInfo

    Public Property TestType() As structures.MODULE_ID

    'RUN PLAN
    Public Property PlanType() As MD_STSPRO.RESULT_TYPE
    ''' <summary>
    ''' PlanTypeIndex starts at 0 and PlanOrdinalKeyIndex at -1, the same values ResetRunTestOrPlan
    ''' restores.
    ''' </summary>
    Public Property PlanTypeIndex() As Integer = 0
    Public Property PlanOrdinalKeyIndex() As Integer = -1


    Public Property Index1() As Short
    Public Property Index2() As Short

    ''' <summary>
    ''' Resets only run-related fields. ComunicationState, IsWaitAlertResponce, LastTestSended, the
    ''' HW and SW structures, TestType and PlanType keep their values. Exceptions are swallowed.
    ''' </summary>
    Public Sub ResetRunTestOrPlan()
        Try
            IsAlertPresent = False
            IsRunTestPressed = False
            IsRunPlanPressed = False
            IsStopPressed = False
            PlanTypeIndex = 0
            PlanOrdinalKeyIndex = -1
            LastOrdinalKeyToExecute = -1

            ' Set to 0 here, while a new instance starts at -1. Code that tests for -1 therefore
            ' tells a reset instance apart from a fresh one.
            OrdinalKeyToExecute = 0

            Level = ProtocolEnums.DeviceLevel.START
            State = ProtocolEnums.DeviceState.IDLE

            LastModuleIDToExecuted = structures.MODULE_ID.MANUAL_MEASURE

            Index1 = 0
            Index2 = 0
        Catch ex As Exception

        End Try
    End Sub

End Class
