' Stand-in for the test instrument, a device that is not rebuilt: its framed protocol. Each
' frame from the PC is read with the program's own ProtocolDeviceToPC (the layout is the same
' both ways) and answered with exactly one frame; nothing is ever sent unasked. The device
' walks the levels START -> TYPE -> TEST -> RUNTEST -> RUNNING as ClientManager expects and
' refuses (NAK) a command that does not fit its level.

Imports System.Xml
Imports System.Xml.Serialization

Public Class DeviceServer

    Private Const ACK As Byte = &H6
    Private Const NAK As Byte = &H15
    Private Const SENDER_DEVICE As Byte = &H3E
    Private Const ID_DEVICE As Byte = &H1
    Private Const FW_REVISION As Byte = &H1

    ''' <summary>
    ''' GET_MEASURE replies that say Running before the one that says HighLight.
    ''' </summary>
    Private Const RUNNING_REPLIES As Integer = 3

    Private ReadOnly m_Model As STSMODEL
    Private ReadOnly m_Serial As String
    Private ReadOnly m_Listener As TcpListener

    Private m_Level As ProtocolEnums.DeviceLevel
    Private m_Module As MODULE_ID
    Private m_Generic As Boolean ' test entered from START, with no object (manual measures, tan delta)
    Private m_Test As MDDatabase.structDatabase
    Private m_Step As Integer
    Private m_Stopped As Boolean
    Private m_Alert As Measures.Alert

    Public Sub New(ByVal model As STSMODEL, ByVal serial As String, ByVal port As Integer)
        m_Model = model
        m_Serial = serial
        m_Listener = New TcpListener(IPAddress.Loopback, port)
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(m_Listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        m_Listener.Start()
        Dim t As New Thread(AddressOf AcceptLoop)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        m_Listener.Stop()
    End Sub

    Private Sub AcceptLoop()
        Try
            While True
                Using client As TcpClient = m_Listener.AcceptTcpClient()
                    Serve(client.GetStream())
                End Using
            End While
        Catch ex As Exception
            ' listener stopped (SocketException, or InvalidOperationException under Mono)
        End Try
    End Sub

    ''' <summary>
    ''' One PC at a time, as the instrument has one remote-control link. A frame that is cut
    ''' short or fails its LRC ends the link, as it does on the program's side.
    ''' </summary>
    Private Sub Serve(ByVal stream As NetworkStream)
        Try
            While True
                Dim frame As New ProtocolDeviceToPC
                ' DecodeData gives False for a command without parameters (it looks for an ACK at
                ' byte 2), so the read and the LRC are checked here.
                frame.DecodeData(stream)
                If frame.DataMessage Is Nothing OrElse Not frame.IsValidMessage Then Exit While
                Dim reply As Byte() = BuildFrame(Answer(frame.DataMessageDestuffed), frame.MessageNumber)
                stream.Write(reply, 0, reply.Length)
            End While
        Catch ex As IOException
            ' PC gone
        End Try
    End Sub

    ''' <summary>
    ''' The reply DATA to one command: group, command, ACK or NAK, then the command's payload.
    ''' </summary>
    Private Function Answer(ByVal data As Byte()) As Byte()
        Dim type As ProtocolEnums.CommandType = data(1)
        Dim payload As New List(Of Byte)
        Dim ok As Boolean = True

        Select Case type
            Case ProtocolEnums.CommandType.ACTIVATE_REMOTE_CONTROL
                Reset()
                ' firmware major version, then the tan-delta unit and its diagnostic (none)
                payload.AddRange({FW_REVISION, 0, 0, 0})
            Case ProtocolEnums.CommandType.DEACTIVATE_REMOTE_CONTROL
                Reset()
            Case ProtocolEnums.CommandType.GET_MODEL
                payload.AddRange(ToXml(ModelDatabase()))
            Case ProtocolEnums.CommandType.KEEP_ALIVE
                payload.Add(If(m_Alert Is Nothing, ProtocolEnums.KeepAliveResult.NoAlert, ProtocolEnums.KeepAliveResult.AlertIsPresent))
            Case ProtocolEnums.CommandType.GET_ALERT
                ok = m_Alert IsNot Nothing
                If ok Then
                    payload.Add(&H40) ' dialog with an OK button
                    payload.Add(CByte(m_Alert.MessageType))
                    payload.AddRange(BitConverter.GetBytes(m_Alert.Code))
                    payload.Add(m_Alert.Icon)
                End If
            Case ProtocolEnums.CommandType.SET_ALERT
                ' the user has seen it: the test that raised it does not go on
                If m_Alert IsNot Nothing Then m_Stopped = True
                m_Alert = Nothing
            Case ProtocolEnums.CommandType.SET_BIG_TIMEOUT, ProtocolEnums.CommandType.KEEP_VALUES
            Case ProtocolEnums.CommandType.START_TYPE_PLAN
                ok = m_Level = ProtocolEnums.DeviceLevel.START AndAlso Load(data, New MDDatabase.structDatabase)
                If ok Then m_Level = ProtocolEnums.DeviceLevel.TYPE
            Case ProtocolEnums.CommandType.SEND_PLAN
                ok = m_Level = ProtocolEnums.DeviceLevel.TYPE AndAlso Load(data, New MDDatabase.structDatabase)
            Case ProtocolEnums.CommandType.EXIT_TYPE
                ok = m_Level = ProtocolEnums.DeviceLevel.TYPE
                If ok Then m_Level = ProtocolEnums.DeviceLevel.START
            Case ProtocolEnums.CommandType.START_TYPE_TEST
                ok = m_Level = ProtocolEnums.DeviceLevel.TYPE OrElse m_Level = ProtocolEnums.DeviceLevel.START
                If ok Then
                    m_Generic = m_Level = ProtocolEnums.DeviceLevel.START
                    m_Module = data(2)
                    m_Level = ProtocolEnums.DeviceLevel.TEST
                End If
            Case ProtocolEnums.CommandType.EXIT_TEST
                ok = m_Level = ProtocolEnums.DeviceLevel.TEST OrElse m_Level = ProtocolEnums.DeviceLevel.RUNTEST
                If ok Then m_Level = If(m_Generic, ProtocolEnums.DeviceLevel.START, ProtocolEnums.DeviceLevel.TYPE)
            Case ProtocolEnums.CommandType.SEND_TEST
                ' while running it replaces the settings of the running test (ResendTest)
                Dim test As New MDDatabase.structDatabase
                ok = m_Level >= ProtocolEnums.DeviceLevel.TEST AndAlso data(2) = m_Module AndAlso Load(data, test)
                If ok Then
                    m_Test = test
                    If m_Level <> ProtocolEnums.DeviceLevel.RUNNING Then m_Level = ProtocolEnums.DeviceLevel.RUNTEST
                End If
            Case ProtocolEnums.CommandType.RUN_TEST
                ok = m_Level = ProtocolEnums.DeviceLevel.RUNTEST
                If ok Then
                    m_Level = ProtocolEnums.DeviceLevel.RUNNING
                    m_Step = 0
                    m_Stopped = False
                    m_Alert = Measures.Check(m_Module, m_Test)
                End If
            Case ProtocolEnums.CommandType.STOP_TEST
                ok = m_Level = ProtocolEnums.DeviceLevel.RUNNING
                If ok Then m_Stopped = True
            Case ProtocolEnums.CommandType.GET_MEASURE
                payload.AddRange(MeasureReply())
            Case Else
                ' cable compensation and sampled-value files are not simulated
                ok = False
        End Select

        Dim reply As New List(Of Byte) From {data(0), data(1), If(ok, ACK, NAK)}
        reply.AddRange(payload)
        Return reply.ToArray
    End Function

    ''' <summary>
    ''' GET_MEASURE payload: state, four ExecutionMessages indexes (255 ends them), the
    ''' keep-values flag, then the test database with the values measured so far.
    ''' </summary>
    Private Function MeasureReply() As Byte()
        Dim state As ProtocolEnums.ResponseValueGetMeasure
        Dim message As Byte = 255
        Dim xml As Byte() = {}

        If m_Level <> ProtocolEnums.DeviceLevel.RUNNING Then
            state = ProtocolEnums.ResponseValueGetMeasure.Enable
        ElseIf m_Alert IsNot Nothing Then
            state = ProtocolEnums.ResponseValueGetMeasure.Alert
        Else
            m_Step += 1
            Dim done As Boolean = m_Step > RUNNING_REPLIES
            If Not m_Stopped AndAlso Measures.Measure(m_Module, m_Test, If(done, 1.0, m_Step / (RUNNING_REPLIES + 1))) Then
                state = If(done, ProtocolEnums.ResponseValueGetMeasure.HighLight, ProtocolEnums.ResponseValueGetMeasure.Running)
                message = If(done, 4, 5) ' Test Complete / Test in progress
            Else
                done = True
                state = ProtocolEnums.ResponseValueGetMeasure.HighLight
                message = 1 ' Test Error: Stopped before conclusion
            End If
            If done Then m_Level = ProtocolEnums.DeviceLevel.TEST
            xml = ToXml(m_Test)
        End If

        Dim payload As New List(Of Byte) From {state, message, 255, 255, 255, 0}
        payload.AddRange(xml)
        Return payload.ToArray
    End Function

    Private Sub Reset()
        m_Level = ProtocolEnums.DeviceLevel.START
        m_Test = New MDDatabase.structDatabase
        m_Alert = Nothing
        m_Stopped = False
    End Sub

    ''' <summary>
    ''' What GET_MODEL reports: the model and board serial given on the command line.
    ''' </summary>
    Private Function ModelDatabase() As MDDatabase.structDatabase
        Dim db As New MDDatabase.structDatabase
        db.HwInfo.HW_Model = m_Model
        db.HwInfo.HW_FW = FW_REVISION
        db.HwInfo.HW_XWB115xx = {New struct_board With {.BoardNum = m_Serial}}
        Return db
    End Function

    ''' <summary>
    ''' A frame as ProtocolDeviceToPC reads it: SYNC | LEN (big-endian, unstuffed) | IdDevice |
    ''' Description | Sender | MsgNo | Reserved | DATA | ETX ETX | LRC, an EOT after each STX in
    ''' LEN and DATA, the LRC by the program's ArrayTools.CheckSum.
    ''' </summary>
    Private Shared Function BuildFrame(ByVal data As Byte(), ByVal messageNumber As Byte) As Byte()
        Dim frame As New List(Of Byte) From {&H1, Constants.STX}
        frame.AddRange(ArrayTools.CheckControlChar(ArrayTools.ReverseBytes(BitConverter.GetBytes(CUInt(data.Length)))))
        frame.Add(ID_DEVICE)
        frame.AddRange(Encoding.ASCII.GetBytes(CType(data(1), ProtocolEnums.CommandType).ToString.PadRight(10).Substring(0, 10)))
        frame.Add(SENDER_DEVICE)
        frame.Add(messageNumber)
        frame.Add(FW_REVISION)
        frame.AddRange(ArrayTools.CheckControlChar(data))
        frame.Add(Constants.ETX)
        frame.Add(Constants.ETX)
        frame.Add(ArrayTools.CheckSum(frame.ToArray, frame.Count))
        Return frame.ToArray
    End Function

    ''' <summary>
    ''' UTF-8 XML without a byte order mark, as the program reads it from a reply.
    ''' </summary>
    Private Shared Function ToXml(ByVal db As MDDatabase.structDatabase) As Byte()
        Using stream As New MemoryStream
            Using writer = XmlWriter.Create(stream, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
                Dim serializer As New XmlSerializer(GetType(MDDatabase.structDatabase))
                serializer.Serialize(writer, db)
            End Using
            Return stream.ToArray
        End Using
    End Function

    ''' <summary>
    ''' The database a command carries after its code byte (START_TYPE_PLAN, SEND_PLAN, SEND_TEST).
    ''' </summary>
    Private Shared Function Load(ByVal data As Byte(), ByRef db As MDDatabase.structDatabase) As Boolean
        Return MDDatabase.LoadFromXMLString(Encoding.UTF8.GetString(data, 3, data.Length - 3), db) = ErrorEnums.LOAD_ERRORS.NO_ERROR
    End Function

End Class
