Imports System.Text

''' <summary>
''' One command from the PC to the instrument, the mirror of ProtocolDeviceToPC. Each command
''' method builds the whole frame once; DataToSend returns it.
''' Frame: SYNC 2 | LEN 4 (big-endian length of the unstuffed DATA) | IdDevice 1 | Description 10
''' (ASCII) | Sender 1 | MessageNumber 1 | Reserved 1 | DATA | ETX 2 | LRC 1. An EOT follows every
''' STX inside LEN and DATA; the LRC is ArrayTools.CheckSum of everything before it.
''' DATA: [0] CommandGroup, [1] CommandType, [2..] parameters.
''' </summary>
Friend Class ProtocolPCToDevice

    Private Const ID_DEVICE As Byte = &H1
    Private Const SENDER_PC As Byte = &H3C
    Private Const SOH As Byte = &H1

    Private Shared m_LastMessageNumber As Byte = 0

    Private m_DataToSend() As Byte
    Public ReadOnly Property DataToSend() As Byte()
        Get
            Return m_DataToSend
        End Get
    End Property

    Private Sub BuildFrame(ByVal group As ProtocolEnums.CommandGroup, ByVal type As ProtocolEnums.CommandType, ByVal ParamArray params() As Byte)
        Dim data As New List(Of Byte)
        Dim frame As New List(Of Byte)

        data.Add(group)
        data.Add(type)
        data.AddRange(params)

        'HEADER
        frame.Add(SOH)
        frame.Add(Constants.STX)
        frame.AddRange(ArrayTools.CheckControlChar(ArrayTools.ReverseBytes(BitConverter.GetBytes(CUInt(data.Count)))))
        frame.Add(ID_DEVICE)
        frame.AddRange(Encoding.ASCII.GetBytes(type.ToString.PadRight(10).Substring(0, 10)))
        frame.Add(SENDER_PC)
        m_LastMessageNumber = CByte((m_LastMessageNumber + 1) And &HFF)
        frame.Add(m_LastMessageNumber)
        frame.Add(0)

        'DATA
        frame.AddRange(ArrayTools.CheckControlChar(data.ToArray))

        'TERMINATOR
        frame.Add(Constants.ETX)
        frame.Add(Constants.ETX)
        frame.Add(ArrayTools.CheckSum(frame.ToArray, frame.Count))

        m_DataToSend = frame.ToArray
    End Sub

    ''' <summary>
    ''' A one-byte code followed by the UTF-8 text (the XML database or the IEC9 CSV).
    ''' </summary>
    Private Shared Function CodeAndText(ByVal code As Integer, ByVal text As String) As Byte()
        Dim list As New List(Of Byte)
        list.Add(CByte(code))
        list.AddRange(Encoding.UTF8.GetBytes(text))
        Return list.ToArray
    End Function

    Public Sub RemoteControl(ByVal Enable As Boolean)
        If Enable Then
            BuildFrame(ProtocolEnums.CommandGroup.RemoteControl, ProtocolEnums.CommandType.ACTIVATE_REMOTE_CONTROL)
        Else
            BuildFrame(ProtocolEnums.CommandGroup.RemoteControl, ProtocolEnums.CommandType.DEACTIVATE_REMOTE_CONTROL)
        End If
    End Sub

    Public Sub GetModel()
        BuildFrame(ProtocolEnums.CommandGroup.ToolControl, ProtocolEnums.CommandType.GET_MODEL)
    End Sub

    Public Sub KeepAlive()
        BuildFrame(ProtocolEnums.CommandGroup.ToolControl, ProtocolEnums.CommandType.KEEP_ALIVE)
    End Sub

    Public Sub GetAlert()
        BuildFrame(ProtocolEnums.CommandGroup.ToolControl, ProtocolEnums.CommandType.GET_ALERT)
    End Sub

    ''' <summary>
    ''' The user's answer to the alert, as its DialogResult value.
    ''' </summary>
    Public Sub SetAlert(ByVal result As DialogResult)
        BuildFrame(ProtocolEnums.CommandGroup.ToolControl, ProtocolEnums.CommandType.SET_ALERT, CByte(result))
    End Sub

    Public Sub KeepValues()
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.KEEP_VALUES)
    End Sub

    Public Sub SetType(ByVal type As OBJECT_TYPE, ByVal xml As String)
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.START_TYPE_PLAN, CodeAndText(type, xml))
    End Sub

    Public Sub ExitType()
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.EXIT_TYPE)
    End Sub

    Public Sub GoToTest(ByVal type As MODULE_ID)
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.START_TYPE_TEST, CByte(type))
    End Sub

    Public Sub ExitTest()
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.EXIT_TEST)
    End Sub

    Public Sub SendPlan(ByVal type As OBJECT_TYPE, ByVal xml As String)
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.SEND_PLAN, CodeAndText(type, xml))
    End Sub

    Public Sub SendTest(ByVal type As MODULE_ID, ByVal xml As String)
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.SEND_TEST, CodeAndText(type, xml))
    End Sub

    ''' <summary>
    ''' The two indexes as little-endian Int16, as BitConverter gives them.
    ''' </summary>
    Public Sub RunTest(ByVal Index1 As Short, ByVal Index2 As Short)
        Dim params As New List(Of Byte)
        params.AddRange(BitConverter.GetBytes(Index1))
        params.AddRange(BitConverter.GetBytes(Index2))
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.RUN_TEST, params.ToArray)
    End Sub

    Public Sub StopTest()
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.STOP_TEST)
    End Sub

    Public Sub GetMeasure()
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.GET_MEASURE)
    End Sub

    Public Sub IEC9(ByVal type As MODULE_ID, ByVal csv As String)
        BuildFrame(ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.SEND_FILE_IEC9, CodeAndText(type, csv))
    End Sub

End Class
