' Runs one TCP session with a test instrument and drives it through a single test or a test plan.
' Public calls such as StartTest, StartPlan, StopTestPlan and SendIEC9 only store data and flags
' on Device, DatabaseToRun and a few fields. The background thread started by Connect does the
' work: it reads replies, sends the head of the Commands queue one command at a time, and on idle
' passes calls ProcessCommandToRunOrStop to queue the next step for the current Device.Level.
' Reply handlers move that level and decode measures, alerts and model data. Results go back
' through events and callbacks posted with g_fMain.BeginInvoke, and when the loop ends
' ResetComunication clears the queue and reports the disconnected state.
Option Compare Text

Imports System.Windows.Forms
Imports MD_STSPRO
Imports STSPrint
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading
Imports NLog

''' <summary>
''' Each instance holds at most one TcpClient at a time and the one connection thread reading it.
''' Device is read and written both by that thread and by code posted through g_fMain.BeginInvoke.
''' Commands is the object the loop locks for each pass.
''' </summary>
Public Class ClientManager

    ''' <summary>
    ''' Shared by all instances; in this class it is used only to trace the IEC-9 file command and
    ''' its reply.
    ''' </summary>
    Private Shared log As Logger = LogManager.GetCurrentClassLogger()

    ''' <summary>
    ''' Holds the run state that every step consults: State, Level, the run, stop and alert flags,
    ''' plan indices, ordinal keys and the last module and database sent. Nothing in this class
    ''' assigns a new DeviceInfo, so reply handlers and public calls all work on the same object.
    ''' </summary>
    Public Property Device As New DeviceInfo

    ''' <summary>
    ''' Set by StartTest, StartPlan and ResendTest. ProcessCommandToRunOrStop serializes it for
    ''' SetType and SendTest, and the plan helpers walk its *_TestPlan arrays through
    ''' Device.PlanTypeIndex and Device.PlanOrdinalKeyIndex.
    ''' </summary>
    Public Property DatabaseToRun As structDatabase

    ''' <summary>
    ''' Replaced by a new TcpClient on each Connect. CheckComunication treats Nothing or a client
    ''' that is not connected as no link, and each command builder in this class checks that first
    ''' and quietly does nothing without a link.
    ''' </summary>
    Private WithEvents Client As TcpClient
    Private WithEvents TimerCheckComunication As New System.Windows.Forms.Timer
    Private WithEvents CommandsTimer As New System.Windows.Forms.Timer
    Dim LastMessage As ProtocolPCToDevice
    ''' <summary>
    ''' Queue of outgoing commands, oldest first. Item 0 is the command being sent or awaiting its
    ''' reply. The loop writes it only when the link is IDLE and removes it only after a decoded
    ''' reply, so at most one command is outstanding at a time.
    ''' </summary>
    Dim Commands As List(Of ProtocolPCToDevice) = New List(Of ProtocolPCToDevice)
    ''' <summary>
    ''' Callback supplied by StartTest or StartPlan. OnDeviceValues passes it each measure database
    ''' parsed from a GET_MEASURE reply; while it is Nothing, measures are parsed but go nowhere.
    ''' </summary>
    Dim EventDeviceValues As MDGlobal.DelegateEventDeviceValues
    ''' <summary>
    ''' Callback supplied by StartPlan. OnGoToTest calls it with the ordinal key and plan type once
    ''' the device accepts RUN_TEST.
    ''' </summary>
    Dim EventGoToTest As MDGlobal.DelegateEventGoToTest

    ''' <summary>
    ''' Loop condition of HandleDeviceClient. Connect sets it after a successful connect and Close
    ''' clears it. Clearing it ends the loop at its next check, after which ResetComunication runs.
    ''' </summary>
    Dim Opened As Boolean = False

    ''' <summary>
    ''' Set by SendIEC9 and consumed by ProcessCommandToRunOrStop, which queues CommandIEC9 once and
    ''' then clears the flag. The prepared command therefore goes out only while a run flag is set
    ''' and no stop is requested.
    ''' </summary>
    Dim MustToSendIEC9 As Boolean = False
    Dim CommandIEC9 As ProtocolPCToDevice


#Region "Private"


    ''' <summary>
    ''' Serializes a database to a UTF-8 XML string for the payloads built by SetType, SendPlan and
    ''' SendTest. On any exception it reports through ManageInternalError and returns an empty
    ''' string, and the callers still put that string into their command.
    ''' </summary>
    Private Function SerializeDB(ByVal db As structDatabase) As String
        Try
            Dim serializer As XmlSerializer = New XmlSerializer(GetType(structDatabase))
            Dim stream As MemoryStream = New MemoryStream()
            Dim xmlWriter As XmlTextWriter = New XmlTextWriter(stream, Encoding.UTF8)
            xmlWriter.Namespaces = True
            serializer.Serialize(xmlWriter, db)
            ' Closing the writer flushes the serialized bytes into the MemoryStream before its
            ' buffer is read below.
            xmlWriter.Close()
            stream.Close()
            ' GetBuffer returns the whole internal array, including unused capacity past the
            ' written length. An XmlTextWriter given Encoding.UTF8 also writes a byte-order mark
            ' first. Both extras end up in this string and are cut off by the next two lines.
            Dim xml As String = UTF8Encoding.UTF8.GetString(stream.GetBuffer, 0, stream.GetBuffer.Length)
            ' Drops everything before the first '<' (character code 60), which removes the decoded
            ' byte-order mark.
            xml = xml.Substring(xml.IndexOf(Convert.ToChar(60)))
            ' Keeps text up to and including the last '>' (character code 62), which removes the
            ' zero padding from the unused capacity. Example: a buffer holding a preamble, 300 XML
            ' characters and 212 zero bytes yields just the 300 XML characters.
            Return xml.Substring(0, xml.LastIndexOf(Convert.ToChar(62)) + 1)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Opens a blocking TCP connection. On success it sets Opened before starting the reader
    ''' thread, so the loop's While condition already holds when the thread begins. Returns False
    ''' after reporting the exception message, or when the client does not report itself connected.
    ''' </summary>
    Private Function Connect(ByVal ip, ByVal port) As Boolean

        Try
            ' A fresh TcpClient is created per attempt. Client.Connect blocks the calling thread
            ' until it succeeds or throws.
            Client = New TcpClient()
            Client.Connect(ip, port)

            If (Client.Connected) Then
                Opened = True
                Dim hc As New Thread(New ParameterizedThreadStart(AddressOf HandleDeviceClient))
                ' A background thread does not keep the process alive on exit.
                hc.IsBackground = True
                ' The client is handed to the thread as its start argument. The loop therefore
                ' keeps using this connection even if a later Connect assigns a new client to the
                ' Client field.
                hc.Start(Client)
                Return True
            End If
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Closes the socket and posts OnConnected(False) only on the first call after a connection.
    ''' The flag is read and cleared before anything else, so a second call does nothing; one
    ''' example is ResetComunication running after a reply handler has already closed the link.
    ''' Clearing Opened is also what stops HandleDeviceClient's loop.
    ''' </summary>
    Private Sub Close()

        Try
            Dim wasOpened As Boolean = Opened
            Opened = False
            If (wasOpened) Then
                Client.Close()
                g_fMain.BeginInvoke(New RaiseOnConnected(AddressOf OnConnected), False)
            End If

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Body of the connection thread. Each pass runs at most one of three branches, in this
    ''' priority: receive whenever bytes are waiting; send when a command is queued and the link is
    ''' IDLE; otherwise idle work, which is a keep-alive or the next run step. The loop ends when
    ''' Opened is cleared, when a decode fails, when any exception occurs in a pass, or when a reply
    ''' is awaited for more than 60 seconds. Each of those paths leads to ResetComunication.
    ''' </summary>
    Private Sub HandleDeviceClient(ByVal connectedClient As Object)

        Try
            Dim nwStream As NetworkStream
            Dim deviceClient As TcpClient
            Dim DeviceProtocol As New ProtocolDeviceToPC()
            ' Time of the last received data or queued keep-alive. More than 5 idle seconds since
            ' then triggers a keep-alive.
            Dim LastComunication As DateTime = DateTime.Now
            ' Time the head command was written. Used for the 60-second reply timeout below.
            Dim StartWaitComand As DateTime = DateTime.Now
            ' Pause between passes in milliseconds. ManageResponce sets it back to 10 on every
            ' reply. A SET_BIG_TIMEOUT reply raises it to 1000 and a GET_MEASURE reply to 200, and
            ' each of those values lasts until the next reply.
            Dim TimeoutSleep = 10

            deviceClient = connectedClient
            nwStream = deviceClient.GetStream()

            While Opened

                Try

                    ' Held for the whole pass so the queue cannot change while item 0 is written
                    ' or removed. Public methods that lock Commands wait for it. SyncLock is
                    ' re-entrant on the same thread, so the nested locks taken by SendTest,
                    ' SetAlert or ResetComunication when called from inside this block do not
                    ' deadlock.
                    SyncLock Commands
                        'RECEIVING
                        If nwStream.DataAvailable Then

                            'reset counter
                            LastComunication = DateTime.Now
                            ' Any incoming data counts as the reply to the outstanding command.
                            ' The link returns to IDLE, so the send branch may write the next item
                            ' on a later pass.
                            Device.ComunicationState = ProtocolEnums.ComunicationStatus.IDLE

                            'read
                            Dim canContinue As Boolean = DeviceProtocol.DecodeData(nwStream)

                            'elaboration
                            If (canContinue) Then

                                ' Handlers may queue follow-up commands at the end of the list,
                                ' clear the whole list through ResetComunication, or close the
                                ' connection. The head is removed only afterwards, which is why
                                ' the count is checked again first.
                                ManageResponce(DeviceProtocol, TimeoutSleep)
                                If (Commands.Count > 0) Then
                                    ' Removes the command this reply answered. Example: the queue
                                    ' holds GetModel and GetAlert with GetModel in flight.
                                    ' GetModel's reply is handled, index 0 is removed, and
                                    ' GetAlert is written on a later pass.
                                    Commands.RemoveAt(0)
                                End If

                            Else
                                ' DecodeData returned False, so the socket is closed and the loop
                                ' is left. ResetComunication below then tears the session down.
                                deviceClient.Close()
                                Exit While
                            End If

                            'SENDING
                        ElseIf (Commands.Count > 0 And Device.ComunicationState = ProtocolEnums.ComunicationStatus.IDLE) Then
                            ' Writes the head command's bytes but leaves the command in the list.
                            ' It is removed when its reply is processed.
                            nwStream.Write(Commands(0).DataToSend, 0, Commands(0).DataToSend.Length)
                            ' While the link is in TX, both the send branch and the idle branch
                            ' are blocked until data arrives. This keeps at most one command
                            ' outstanding.
                            Device.ComunicationState = ProtocolEnums.ComunicationStatus.TX
                            StartWaitComand = DateTime.Now

                            'IDLE
                        ElseIf (Commands.Count = 0 And Device.ComunicationState = ProtocolEnums.ComunicationStatus.IDLE) Then

                            Dim MaxDiffSeconds As Integer = 5

                            'KEEP ALIVE
                            If (DateTime.Now - LastComunication).TotalSeconds > MaxDiffSeconds Then
                                ' Queues a keep-alive and restarts the idle timer. Example: if the
                                ' last traffic was at t = 0 s, the first idle pass after t = 5 s
                                ' queues KeepAlive, and the reply to it resets the timer again.
                                KeepAlive()
                                LastComunication = DateTime.Now

                                'RUN or STOP
                            ElseIf (Not Device.IsAlertPresent) Then
                                ' The run advances only when nothing is queued, no reply is
                                ' awaited, no keep-alive is due and no alert is waiting for the
                                ' user. SetAlert and KeepValues clear the alert flag so the run
                                ' can resume.
                                ProcessCommandToRunOrStop()
                            End If

                        End If
                    End SyncLock

                    ' Checked outside the lock. If a command has waited more than 60 seconds
                    ' without any incoming data, the loop ends and the session is reset.
                    If Device.ComunicationState = ProtocolEnums.ComunicationStatus.TX Then
                        Dim MaxDiffSeconds As Integer = 60
                        If (DateTime.Now - StartWaitComand).TotalSeconds() > MaxDiffSeconds Then
                            Exit While
                        End If
                    End If


                Catch ex As Exception
                    ' Any exception inside a pass, such as a stream error, ends the loop; the
                    ' teardown after the loop still runs.
                    Exit While
                End Try

                ' Sleeping outside the lock lets public methods that lock Commands enqueue between
                ' passes.
                Threading.Thread.Sleep(TimeoutSleep)

            End While

            ' Runs on every exit from the loop, including the one caused by Close from a reply
            ' handler. It clears the queue, resets the run and reports NOT_CONNECTED.
            ResetComunication()

        Catch ex As Exception
            ' Reached when the setup before the loop throws, for example GetStream on a closed
            ' client. Only Close runs in that case, not ResetComunication.
            Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reports an exception message to EventInternalError listeners by posting OnInternalError
    ''' through g_fMain.BeginInvoke, so it can be called from the connection thread. If the posting
    ''' itself fails, that failure is swallowed, so error reporting raises nothing from inside a
    ''' Catch block.
    ''' </summary>
    Private Sub ManageInternalError(ByVal message As String)
        Try
            g_fMain.BeginInvoke(New RaiseOnInternalError(AddressOf OnInternalError), message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns an alert's message type, numeric value and optional parameter into text through
    ''' DecodeErrorMessage. If that throws, the exception is reported and the fixed placeholder text
    ''' is returned, so the alert can still be shown.
    ''' </summary>
    Private Function DecodeErrorDescription(ByVal enumType As Byte, ByVal value As Integer, Optional ByVal param As String = Nothing) As String

        Try
            Dim oErrorMessage As New DecodeErrorMessage
            Return oErrorMessage.GetErrorMessage(enumType, value, param)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

        Return "<ERROR NOT DECODED>"
    End Function

    ''' <summary>
    ''' Queues the command that opens an object type on the device, carrying DatabaseToRun
    ''' serialized with that type's test plan replaced. For NOTYPE_ nothing is sent: the level moves
    ''' straight to TYPE locally, so the next idle pass continues with GoToTest.
    ''' </summary>
    Private Sub SetType(ByVal type As OBJECT_TYPE, db As structDatabase)

        Try

            If Not CheckComunication() Then Exit Sub

            If IsGenericObjectType(type) Then
                UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.TYPE)
                Exit Sub
            End If

            Dim oCommand As New ProtocolPCToDevice
            Dim DBSerialized As String
            Dim DBTemp As structDatabase = db.Clone


            'abbiamo pulito la struttura
            Select Case type
                ' Only the plan of the requested type is replaced, by a one-element array holding
                ' a new struct_Testplan. The other types' plans are serialized unchanged, and an
                ' object type outside these five leaves every plan as it was.
                Case OBJECT_TYPE.CT_
                    DBTemp.CT_TestPlan = New struct_Testplan(0) {}
                Case OBJECT_TYPE.CB_
                    DBTemp.CB_TestPlan = New struct_Testplan(0) {}
                Case OBJECT_TYPE.GG_
                    DBTemp.GG_TestPlan = New struct_Testplan(0) {}
                Case OBJECT_TYPE.PT_
                    DBTemp.PT_TestPlan = New struct_Testplan(0) {}
                Case OBJECT_TYPE.VT_
                    DBTemp.VT_TestPlan = New struct_Testplan(0) {}
            End Select

            DBSerialized = SerializeDB(DBTemp)
            oCommand.SetType(type, DBSerialized)
            Commands.Add(oCommand)

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Queues the command that leaves the current object type. For MANUAL_MEASURE and
    ''' TANGENT_DELTAAUTO no command is sent and the level returns to START locally. Those are the
    ''' test types that GetObjectType maps to NOTYPE_ in single-test mode, so SetType never opened a
    ''' type for them.
    ''' </summary>
    Private Sub ExitType()
        Try

            If Not CheckComunication() Then Exit Sub

            If IsGenericTestType(Device.TestType) Then
                UpdateDeviceInfo(ProtocolEnums.DeviceState.IDLE, ProtocolEnums.DeviceLevel.START)
                Exit Sub
            End If

            Dim oCommand As New ProtocolPCToDevice
            oCommand.ExitType()
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records the module before queuing. The TEST branch of ProcessCommandToRunOrStop compares the
    ''' next wanted module with LastModuleIDToExecuted to choose between SendTest and ExitTest.
    ''' GetOrdinalKeyExecuted and FillDataBaseTestByTest also pick their database array by it.
    ''' </summary>
    Private Sub GoToTest(ByVal val As MODULE_ID)
        Try

            If Not CheckComunication() Then Exit Sub

            Device.LastModuleIDToExecuted = val

            Dim oCommand As New ProtocolPCToDevice
            oCommand.GoToTest(val)
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queues the command that leaves the current test. An accepted EXIT_TEST reply sets Level back
    ''' to TYPE, where the next module is opened or ExitType is issued.
    ''' </summary>
    Private Sub ExitTest()
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand As New ProtocolPCToDevice
            oCommand.ExitTest()
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Queues a whole serialized database as a plan for the given object type. An accepted
    ''' SEND_PLAN reply sets Level to TYPE.
    ''' </summary>
    Private Sub SendPlan(ByVal type As OBJECT_TYPE, ByVal db As structDatabase)
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand = New ProtocolPCToDevice
            Dim DBSerialized = SerializeDB(db)
            oCommand.SendPlan(type, DBSerialized)
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queues the test-data command and remembers the module and the database in Device. On the
    ''' SEND_TEST reply, AckSendTest reads LastTestSended to learn which ordinal key was sent.
    ''' ResendTest relies on LastModuleIDToExecuted when it extracts the test from new data.
    ''' </summary>
    Private Sub SendTest(ByVal type As MODULE_ID, db As structDatabase)
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand = New ProtocolPCToDevice
            If (Not CheckComunication()) Then Exit Sub

            Dim DBSerialized = SerializeDB(db)

            Device.LastModuleIDToExecuted = type
            Device.LastTestSended = db

            oCommand.SendTest(type, DBSerialized)
            ' The lock matters when ResendTest calls this outside the connection thread. Inside
            ' the loop the lock is already held and is simply re-entered.
            SyncLock Commands
                Commands.Add(oCommand)
            End SyncLock

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queues the run command with Device.Index1 and Device.Index2, which StartTestWithIndex sets.
    ''' An accepted RUN_TEST reply records the executed key, moves Level to RUNNING and notifies the
    ''' plan callback.
    ''' </summary>
    Private Sub RunTest()
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand = New ProtocolPCToDevice
            oCommand.RunTest(Device.Index1, Device.Index2)
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Queued by ProcessCommandToRunOrStop while IsStopPressed is set. The accepted reply goes to
    ''' AckStopTest, and a refused one only posts an error.
    ''' </summary>
    Private Sub StopTest()
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand = New ProtocolPCToDevice
            oCommand.StopTest()
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Polling command queued on idle passes at the RUNNING level. Each reply sets a 200 ms pause
    ''' and is decoded by AckGetMeasure, which can move Level to TEST and so end the polling.
    ''' </summary>
    Private Sub GetMeasure()
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand = New ProtocolPCToDevice
            oCommand.GetMeasure()
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handle the control of responce.
    ''' </summary>
    Private Sub ManageResponce(ByVal DeviceProtocol As ProtocolDeviceToPC, ByRef TimeoutSleep As Integer)

        Try
            ' Every reply first resets the pause to 10 ms. A longer pause set by an earlier
            ' SET_BIG_TIMEOUT or GET_MEASURE reply therefore lasts only until the next reply.
            TimeoutSleep = 10

            ' Byte 0 of the message is the command group and byte 1, read by each group handler,
            ' is the command type. Unknown groups are ignored, and the loop still removes the head
            ' command afterwards.
            Select Case DeviceProtocol.DataMessage(0)
                Case ProtocolEnums.CommandGroup.RemoteControl
                    ManageResponceCommandRemoteControl(DeviceProtocol, TimeoutSleep)
                Case ProtocolEnums.CommandGroup.ToolControl
                    ManageResponceCommandTool(DeviceProtocol, TimeoutSleep)
                Case ProtocolEnums.CommandGroup.Run
                    ManageResponceCommandRun(DeviceProtocol, TimeoutSleep)
                Case Else
            End Select

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles the replies to enabling and disabling remote control. A refused enable posts the
    ''' disabled state and an error. OnError then resets the run and queues a remote-control
    ''' disable.
    ''' </summary>
    Private Sub ManageResponceCommandRemoteControl(ByVal DeviceProtocol As ProtocolDeviceToPC, ByRef TimeoutSleep As Integer)
        Try

            Dim majorVersion As Integer

            Select Case DeviceProtocol.DataMessage(1)
                Case ProtocolEnums.CommandType.ACTIVATE_REMOTE_CONTROL
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        Device.Level = ProtocolEnums.DeviceLevel.START
                        Device.State = ProtocolEnums.DeviceState.IDLE
                        ' Queues GetModel so that AckGetModel can fill Device.HWInfo, HWDiag and
                        ' SWDiag and then post OnRemoteControl(True).
                        GetModel()

                        'Acquisiamo i map bit che indicano se il tool device e il td sono connessi oppure no
                        majorVersion = BitConverter.ToInt16(DeviceProtocol.DataMessage, 3)
                        ' BitConverter.ToInt16 reads two bytes starting at the given offset, in
                        ' the machine's byte order. The values are stored on g_fMain.
                        g_fMain.isTDConnected = BitConverter.ToInt16(DeviceProtocol.DataMessage, 4)
                        g_fMain.tdDiagnosticError = BitConverter.ToInt16(DeviceProtocol.DataMessage, 5)

                        UpdateDeviceInfo(Device.State, Device.Level)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnRemoteControl(AddressOf OnRemoteControl), False)
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                    End If
                Case ProtocolEnums.CommandType.DEACTIVATE_REMOTE_CONTROL
                    ' Posts the disabled state, and Close then stops the loop at its next check of
                    ' Opened. ResetComunication finishes the teardown without a second disconnect
                    ' event, because Close has already cleared Opened.
                    g_fMain.BeginInvoke(New RaiseOnRemoteControl(AddressOf OnRemoteControl), False)
                    Close()
                Case Else
            End Select

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles model, keep-alive, alert and timeout replies. A refused model, keep-alive or alert
    ''' request is treated as a broken session: the error is posted and ResetComunication closes the
    ''' connection, which ends the loop.
    ''' </summary>
    Private Sub ManageResponceCommandTool(ByVal DeviceProtocol As ProtocolDeviceToPC, ByRef TimeoutSleep As Integer)

        Try
            Select Case DeviceProtocol.DataMessage(1)
                Case ProtocolEnums.CommandType.GET_MODEL
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        AckGetModel(DeviceProtocol)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.KEEP_ALIVE
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        AckGetKeepAlive(DeviceProtocol)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If

                Case ProtocolEnums.CommandType.GET_ALERT
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        AckGetAlert(DeviceProtocol)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.SET_BIG_TIMEOUT
                    ' Slows the loop to one pass per second until the next reply resets the pause
                    ' to 10 ms. A keep-alive is still due after 5 idle seconds, so at this pace
                    ' one goes out within about 6 seconds of the last traffic.
                    TimeoutSleep = 1000
                Case Else
            End Select

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Handles replies to the run commands and sets Device.Level. START_TYPE_PLAN, EXIT_TEST and
    ''' SEND_PLAN set TYPE; EXIT_TYPE sets START; START_TYPE_TEST sets TEST; SEND_TEST sets RUNTEST;
    ''' RUN_TEST, CABLE_COMPENSATION and an accepted IEC-9 file set RUNNING.
    ''' ProcessCommandToRunOrStop reads that level on the next idle pass to choose its command.
    ''' Every refusal posts an error, and all except STOP_TEST also reset the session.
    ''' </summary>
    Private Sub ManageResponceCommandRun(ByVal DeviceProtocol As ProtocolDeviceToPC, ByRef TimeoutSleep As Integer)
        Try
            Select Case DeviceProtocol.DataMessage(1)
                Case ProtocolEnums.CommandType.START_TYPE_PLAN
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.TYPE)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.EXIT_TYPE
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.IDLE, ProtocolEnums.DeviceLevel.START)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.START_TYPE_TEST
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.TEST)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.EXIT_TEST
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.TYPE)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.SEND_PLAN
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.TYPE)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.SEND_TEST

                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then

                        ' A SEND_TEST acknowledgement received at the RUNNING level changes
                        ' nothing. Resending data during a measurement therefore does not move the
                        ' device back to RUNTEST.
                        If Device.Level <> ProtocolEnums.DeviceLevel.RUNNING Then
                            AckSendTest()
                            UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.RUNTEST)
                        End If

                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.RUN_TEST
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then

                        'in questo punto devo memorizzare il precedente eseguito
                        Device.LastOrdinalKeyToExecute = Device.OrdinalKeyToExecute

                        ' The copy into LastOrdinalKeyToExecute just above matters in single-test
                        ' mode. Once the two keys match, AllTestAreCompleted reports the test as
                        ' done, and the levels unwind after the measurement.
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.RUNNING)
                        ' The plan callback learns which ordinal key is now running and under
                        ' which plan type.
                        g_fMain.BeginInvoke(New RaiseOnGoToTest(AddressOf OnGoToTest), Device.OrdinalKeyToExecute, Device.PlanType)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If
                Case ProtocolEnums.CommandType.STOP_TEST
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        AckStopTest()
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                    End If
                Case ProtocolEnums.CommandType.GET_MEASURE
                    ' Measurement replies keep the loop at one pass per 200 ms until the next
                    ' reply arrives.
                    TimeoutSleep = 200
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then

                        AckGetMeasure(DeviceProtocol)


                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If

                Case ProtocolEnums.CommandType.CABLE_COMPENSATION
                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.RUNNING)
                    Else
                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()
                    End If

                Case ProtocolEnums.CommandType.SEND_FILE_IEC9

                    If DeviceProtocol.Responce = ProtocolEnums.ResponseCommand.OK Then

                        log.Debug("Risposta ad invio file IEC-9 - ResponseCommand.OK")

                        ' An accepted IEC-9 file puts the level at RUNNING, so GetMeasure polling
                        ' follows on the next idle pass.
                        UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.RUNNING)
                    Else
                        log.Debug("Risposta ad invio file IEC-9 - ResponseCommand.KO")

                        g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMMAND_NOT_ACCEPT, DeviceProtocol.DataMessage(1))
                        ResetComunication()

                    End If


                Case Else
            End Select

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the stop and plan flags but sets the single-test flag, so ProcessCommandToRunOrStop
    ''' keeps working instead of returning early. From then on AllTestAreCompleted uses the
    ''' ordinal-key comparison, which the RUN_TEST reply has already satisfied. Once a measure reply
    ''' brings the level back to TEST, ExitTest and ExitType lead back to START, where the run is
    ''' closed.
    ''' </summary>
    Private Sub AckStopTest()
        Try

            Device.IsStopPressed = False
            Device.IsRunPlanPressed = False

            'Update if a running test is pressed for properly manage Stop machine
            Device.IsRunTestPressed = True

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In plan mode the key actually sent is read back from LastTestSended. The RUN_TEST reply can
    ''' then copy it into LastOrdinalKeyToExecute, and OnGoToTest can report it. In single-test mode
    ''' the key set by StartTest is kept.
    ''' </summary>
    Private Sub AckSendTest()
        Try
            If Device.IsRunPlanPressed Then
                Device.OrdinalKeyToExecute = GetOrdinalKeyExecuted(Device.LastTestSended)
            End If
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes a measurement reply. Byte 3 is the measurement status, bytes 4 to 7 are progress
    ''' message codes, byte 8 is the keep-values flag, and bytes 9 onward are a UTF-8 XML database
    ''' with the current values.
    ''' </summary>
    Private Sub AckGetMeasure(ByVal DeviceProtocol As ProtocolDeviceToPC)
        Try
            Dim response As ProtocolEnums.ResponseValueGetMeasure = DeviceProtocol.DataMessage(3)
            Dim KeepValueEnable As Boolean
            Select Case response
                Case ProtocolEnums.ResponseValueGetMeasure.Alert
                    ' An alert stops the decoding here. The flag blocks further run steps,
                    ' GetAlert is queued to fetch the alert text, and the level stays where it is.
                    Device.IsAlertPresent = True
                    GetAlert()
                    UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, Device.Level)
                    Return
                Case ProtocolEnums.ResponseValueGetMeasure.HighLight
                    ' HighLight moves the level back to TEST. The next idle pass there either
                    ' exits the test or sends more test data.
                    UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.TEST)
                Case ProtocolEnums.ResponseValueGetMeasure.Running
                    UpdateDeviceInfo(ProtocolEnums.DeviceState.RUNTEST, ProtocolEnums.DeviceLevel.RUNNING)
            End Select
            Dim statusrb As String

            'MOSTRA SUL PROMPT LE INFO SULL'AVANZAMENTO
            statusrb = ProcessMessageInformation(DeviceProtocol)
            ' Posted even when byte 4 is 255. The text is then empty and clears the status bar.
            g_fMain.BeginInvoke(New RaiseOnStatusBar(AddressOf OnStatusBar), statusrb)

            ' Any non-zero byte converts to True.
            KeepValueEnable = Convert.ToBoolean(DeviceProtocol.DataMessage(8))

            ' VB array bounds are inclusive, so Data gets Length - 9 elements. Example: a 20-byte
            ' message gives Data(10), whose 11 bytes are copied from offsets 9 to 19. A 9-byte
            ' message gives an empty array and an empty string, so nothing is parsed.
            Dim Data(DeviceProtocol.DataMessage.Length - 10) As Byte
            Buffer.BlockCopy(DeviceProtocol.DataMessage, 9, Data, 0, DeviceProtocol.DataMessage.Length - 9)
            Dim xmlData As String = System.Text.Encoding.UTF8.GetString(Data)
            If (xmlData.Length > 0) Then

                Dim DB As New structDatabase
                ' Parsed values go to the EventDeviceValues callback together with the status and
                ' the flag. A payload that fails to load is posted as a deserialize error instead,
                ' and through OnError that also resets the run and disables remote control.
                If MDDatabase.LoadFromXMLString(xmlData, DB) = ErrorEnums.LOAD_ERRORS.NO_ERROR Then
                    g_fMain.BeginInvoke(New RaiseDeviceValues(AddressOf OnDeviceValues), DB, response, KeepValueEnable)
                Else
                    g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_DESERIALIZE_DATABASE, DeviceProtocol.DataMessage(1))
                End If
            End If

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Manage the answer ad message about the Model information about Device
    ''' </summary>
    Private Sub AckGetModel(ByVal DeviceProtocol As ProtocolDeviceToPC)
        ' Reads the model reply's XML database and copies its hardware info, hardware diagnostics
        ' and software info into Device. It then posts OnRemoteControl(True), which sets Level to
        ' START and raises EventRemoteControl. A load failure posts a deserialize error instead,
        ' and an empty payload does nothing.
        Try

            ' Everything from byte 3 onward is the XML. Example: a 10-byte message gives Data(6),
            ' which holds the 7 bytes at offsets 3 to 9.
            Dim Data(DeviceProtocol.DataMessage.Length - 4) As Byte
            Buffer.BlockCopy(DeviceProtocol.DataMessage, 3, Data, 0, DeviceProtocol.DataMessage.Length - 3)
            Dim xmlData As String = System.Text.Encoding.UTF8.GetString(Data)

            If (xmlData.Length > 0) Then

                Dim DB As New structDatabase
                If MDDatabase.LoadFromXMLString(xmlData, DB) = ErrorEnums.LOAD_ERRORS.NO_ERROR Then
                    Device.HWInfo = DB.HwInfo
                    Device.HWDiag = DB.HwDiag
                    Device.SWDiag = DB.SwInfo
                    g_fMain.BeginInvoke(New RaiseOnRemoteControl(AddressOf OnRemoteControl), True)
                Else
                    g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_DESERIALIZE_DATABASE, DeviceProtocol.DataMessage(1))
                End If

            End If
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a message-box description from the alert reply and posts it through
    ''' OnEventDeviceAlert. It reads the destuffed bytes: 3 selects the buttons, 4 the message type,
    ''' 5 to 8 a 32-bit message value and 9 the icon. The free-text parameter comes from
    ''' DeviceProtocol.MessageParam. The run stays paused until SetAlert or KeepValues clears the
    ''' alert flag.
    ''' </summary>
    Private Sub AckGetAlert(ByVal DeviceProtocol As ProtocolDeviceToPC)
        Try

            Dim button As System.Windows.Forms.MessageBoxButtons
            Dim icon As System.Windows.Forms.MessageBoxIcon
            Dim message As String
            Dim typedlg As Byte
            Dim typemsg As Byte
            Dim messageValue As Integer
            Dim typeicon As Byte
            Dim MessageParam As String

            typedlg = DeviceProtocol.DataMessageDestuffed(3)
            typemsg = DeviceProtocol.DataMessageDestuffed(4)
            messageValue = BitConverter.ToInt32(DeviceProtocol.DataMessageDestuffed, 5)
            typeicon = DeviceProtocol.DataMessageDestuffed(5 + 4)
            MessageParam = DeviceProtocol.MessageParam

            'button
            button = MessageBoxButtons.OK
            ' Any dialog code other than &H6 and &HC0 leaves the default single OK button.
            If typedlg = &H2 Then
                button = MessageBoxButtons.OK
            ElseIf typedlg = &H6 Then
                button = MessageBoxButtons.OKCancel
            ElseIf typedlg = &HC0 Then
                button = MessageBoxButtons.YesNo
            ElseIf typedlg = &H40 Then
                button = MessageBoxButtons.OK
            End If


            icon = MessageBoxIcon.None
            message = DecodeErrorDescription(typemsg, messageValue, MessageParam)
            ' Any icon code other than 0, 1 or 2 keeps MessageBoxIcon.None.
            Select Case typeicon

                Case &H2
                    icon = MessageBoxIcon.Error
                Case &H1
                    icon = MessageBoxIcon.Information
                Case &H0
                    icon = MessageBoxIcon.Warning

            End Select

            g_fMain.BeginInvoke(New RaiseOnEventDeviceAlert(AddressOf OnEventDeviceAlert), button, message, icon)

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Byte 3 of a keep-alive reply can announce a pending alert. In that case the alert flag
    ''' pauses the run and GetAlert is queued so AckGetAlert can show the alert. Any other value
    ''' changes nothing.
    ''' </summary>
    Private Sub AckGetKeepAlive(ByVal DeviceProtocol As ProtocolDeviceToPC)

        Try
            Dim value As Byte = DeviceProtocol.DataMessage(3)

            If (value = ProtocolEnums.KeepAliveResult.AlertIsPresent) Then
                Device.IsAlertPresent = True
                GetAlert()
            End If

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called from the loop's idle branch and queues at most one command per call, chosen by
    ''' Device.Level. SetType is queued at START, GoToTest at TYPE, SendTest or ExitTest at TEST,
    ''' RunTest at RUNTEST and GetMeasure at RUNNING. The reply to each command sets the next level,
    ''' and the following idle pass picks the next step. After completion, ExitTest and ExitType
    ''' bring the device back to START.
    ''' </summary>
    Private Sub ProcessCommandToRunOrStop()

        Try

            ' Nothing is queued unless StartTest, StartPlan or AckStopTest has set a run flag.
            If ((Not Device.IsRunPlanPressed) And (Not Device.IsRunTestPressed)) Then Exit Sub

            ' A stop request comes before everything else, including a prepared IEC-9 file.
            ' StopTest is queued on idle passes while IsStopPressed stays set, and the accepted
            ' reply clears the flag in AckStopTest.
            If Device.IsStopPressed Then
                StopTest()
            Else

                ' The prepared IEC-9 command takes this pass's place; the level step follows on a
                ' later pass.
                If MustToSendIEC9 Then
                    Commands.Add(CommandIEC9)
                    log.Debug("MustToSendIEC9 - Aggiunto comando CommandIEC9 per successiva fase di invio")
                    MustToSendIEC9 = False
                Else

                    Select Case Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                            ' At START a finished run is closed locally, without any command: the
                            ' flags are reset and the state is reported as IDLE.
                            If AllTestAreCompleted() Then
                                Device.ResetRunTestOrPlan()
                                UpdateDeviceInfo(ProtocolEnums.DeviceState.IDLE, ProtocolEnums.DeviceLevel.START)
                                Exit Sub
                            End If
                            ' SetType serializes DatabaseToRun for the type chosen by
                            ' GetObjectType. A NOTYPE_ result skips the device command.
                            Dim ObjectTypeToSet As OBJECT_TYPE = GetObjectType(DatabaseToRun)
                            SetType(ObjectTypeToSet, DatabaseToRun)
                        Case ProtocolEnums.DeviceLevel.TYPE
                            'se non ho piu test li dell attuale oggetto allora faccio una uscita di oggetto , e salgo di un livello
                            If AllTestAreCompleted() Then
                                ExitType()
                                Exit Sub
                            End If

                            ' MANUAL_MEASURE is used if neither run flag is set. In plan mode
                            ' GetModuleIdByDatabase may move Device.PlanTypeIndex to the next plan
                            ' entry, and it returns -1 when no entry is left.
                            Dim TypeToRun As MODULE_ID = MODULE_ID.MANUAL_MEASURE
                            If Device.IsRunPlanPressed Then
                                TypeToRun = GetModuleIdByDatabase(DatabaseToRun)
                            ElseIf Device.IsRunTestPressed Then
                                TypeToRun = Device.TestType
                            End If
                            GoToTest(TypeToRun)
                        Case ProtocolEnums.DeviceLevel.TEST
                            If AllTestAreCompleted() Then
                                ExitTest()
                                Exit Sub
                            End If
                            Dim TestTypeToRun As MODULE_ID
                            If Device.IsRunPlanPressed Then
                                TestTypeToRun = GetModuleIdByDatabase(DatabaseToRun)
                            ElseIf Device.IsRunTestPressed Then
                                TestTypeToRun = Device.TestType
                            End If
                            ' The device stays in the module last opened by GoToTest only when the
                            ' next wanted module is the same one. Example: if GoToTest opened
                            ' CT_RATIO_POLARITY_CURRENT_MODE and CT_EXCITATION_CURVE is now
                            ' wanted, ExitTest is queued. Its reply returns the level to TYPE,
                            ' where GoToTest(CT_EXCITATION_CURVE) follows.
                            If TestTypeToRun = Device.LastModuleIDToExecuted Then
                                ' SendTest gets the whole DatabaseToRun here, not a single-test
                                ' extract.
                                SendTest(TestTypeToRun, DatabaseToRun)
                            Else
                                ExitTest()
                            End If
                        Case ProtocolEnums.DeviceLevel.RUNTEST
                            ' RUNTEST is reached after an accepted SEND_TEST; RunTest starts the
                            ' measurement.
                            RunTest()
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            ' Polls results while RUNNING, and AckGetMeasure handles each reply.
                            GetMeasure()

                    End Select

                End If

            End If

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Chooses the object type to open at START. In single-test mode it maps Device.TestType to
    ''' CT_, VT_, PT_, CB_ or GG_; TANGENT_DELTAAUTO and any unlisted id, such as MANUAL_MEASURE,
    ''' give NOTYPE_, so SetType opens nothing. In plan mode the first non-empty header wins, in the
    ''' order CT, PT, CB, VT. Example: a database with both PT and VT headers yields PT_. An
    ''' exception also gives NOTYPE_.
    ''' </summary>
    Private Function GetObjectType(ByVal structDatabase As structDatabase) As OBJECT_TYPE
        Try
            If Device.IsRunTestPressed Then
                Select Case Device.TestType
                    Case MODULE_ID.TANGENT_DELTAAUTO
                        Return OBJECT_TYPE.NOTYPE_
                    Case MODULE_ID.CT_MANUAL_MEASURE
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_EXCITATION_CURVE
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_VOLTAGE_WITHSTAND
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_POLARITY_BY_IMPULSES
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_ROGOWSKY_RATIO
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_LOW_POWER_RATIO
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_TANGENT_DELTAAUTO
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.CT_RATIO_POLARITY_IEC9
                        Return OBJECT_TYPE.CT_
                    Case MODULE_ID.VT_MANUAL_MEASURE
                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.VT_RATIO
                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.VT_BURDEN
                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.VT_RATIO_ELECTRONICS
                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.VT_RATIO_POLARITY_IEC9
                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.VT_POLARITY_BY_IMPULSES

                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.VT_TANGENT_DELTAAUTO
                        Return OBJECT_TYPE.VT_
                    Case MODULE_ID.PT_MANUAL_MEASURE
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_RATIO

                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_WINDING_RESISTANCE
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_VOLTAGE_WITHSTAND
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_NO_LOAD_CURRENT
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_TANGENT_DELTAAUTO

                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_DEMAGNETIZER
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_VECTORGROUP
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.PT_MAGNETICUNBALANCE
                        Return OBJECT_TYPE.PT_
                    Case MODULE_ID.CB_HEADER
                        Return OBJECT_TYPE.CB_
                    Case MODULE_ID.CB_MANUAL_MEASURE
                        Return OBJECT_TYPE.CB_
                    Case MODULE_ID.CB_RESISTANCE
                        Return OBJECT_TYPE.CB_
                    Case MODULE_ID.CB_TANGENT_DELTAAUTO
                        Return OBJECT_TYPE.CB_
                    Case MODULE_ID.GG_HEADER
                        Return OBJECT_TYPE.GG_
                    Case MODULE_ID.GG_MANUAL_MEASURE
                        Return OBJECT_TYPE.GG_
                    Case MODULE_ID.GG_RESISTANCE
                        Return OBJECT_TYPE.GG_
                    Case MODULE_ID.GG_EARTHRESISTANCE
                        Return OBJECT_TYPE.GG_
                    Case MODULE_ID.GG_SOILRESISTIVITY
                        Return OBJECT_TYPE.GG_
                End Select
            Else

                If structDatabase.CT_Header.Length > 0 Then Return OBJECT_TYPE.CT_
                If structDatabase.PT_Header.Length > 0 Then Return OBJECT_TYPE.PT_
                If structDatabase.CB_Header.Length > 0 Then Return OBJECT_TYPE.CB_
                If structDatabase.VT_Header.Length > 0 Then Return OBJECT_TYPE.VT_
            End If

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

        Return OBJECT_TYPE.NOTYPE_
    End Function

    ''' <summary>
    ''' Check the test object is completed
    ''' </summary>
    Private Function AllTestAreCompleted() As Boolean
        ' In plan mode it defers to PlanIsCompleted, which can move the plan position as a side
        ' effect. In single-test mode the test counts as done once the RUN_TEST reply has copied
        ' OrdinalKeyToExecute into LastOrdinalKeyToExecute. With neither flag set, or after an
        ' exception, it returns True.
        Try
            If Device.IsRunPlanPressed Then
                Return PlanIsCompleted()
            ElseIf Device.IsRunTestPressed Then
                If Device.OrdinalKeyToExecute <> Device.LastOrdinalKeyToExecute Then Return False
            End If
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Check if test has executed
    ''' </summary>
    Private Function HaveExecutedATest() As Boolean
        ' Returns True when a positive ordinal key is set. A key of 0 or below gives False, and
        ' that includes the -1 produced when a plan is exhausted.
        Try
            If Device.OrdinalKeyToExecute > 0 Then Return True
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

        Return False
    End Function

    Private Sub FillDataBaseTest(ByRef Test As structDatabase)
        ' Fills Test with the single test to send. In plan mode the key is taken from the plan; in
        ' single-test mode it comes from Device.OrdinalKeyToExecute. With no run flag set, Test is
        ' left as it is.
        Try

            If Device.IsRunPlanPressed Then
                FillDataBaseTestByPlan(Test)
            ElseIf Device.IsRunTestPressed Then
                FillDataBaseTestByTest(Test)
            End If

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Private Function GetOrdinalKeyExecuted(ByVal sentDatabase As structDatabase) As Integer
        ' Reads the ordinal key of element 0 of the test array that matches
        ' Device.LastModuleIDToExecuted in the given database. Header, ground-grid and the other
        ' listed ids fall through, and the function then returns 0, the Integer default. It also
        ' returns 0 after an exception such as an empty array.
        Try
            Select Case Device.LastModuleIDToExecuted
                Case MODULE_ID.MANUAL_MEASURE
                    Return sentDatabase.Man_Measure(0).OrdinalKey
                Case MODULE_ID.RESISTANCE
                    Return sentDatabase.Resistance(0).OrdinalKey
                Case MODULE_ID.TANGENT_DELTAAUTO
                    Return sentDatabase.TAN_DELTAAUTO(0).OrdinalKey
                Case MODULE_ID.CT_MANUAL_MEASURE
                    Return sentDatabase.CT_Man_Measure(0).OrdinalKey
                Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                    Return sentDatabase.CT_RatioI(0).OrdinalKey
                Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                    Return sentDatabase.CT_BurdenSS(0).OrdinalKey
                Case MODULE_ID.CT_EXCITATION_CURVE
                    Return sentDatabase.CT_Excitation(0).OrdinalKey
                Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                    Return sentDatabase.CT_Winding(0).OrdinalKey
                Case MODULE_ID.CT_VOLTAGE_WITHSTAND
                    Return sentDatabase.CT_Withstand(0).OrdinalKey
                Case MODULE_ID.CT_POLARITY_BY_IMPULSES
                    Return sentDatabase.CT_Polarity(0).OrdinalKey
                Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                    Return sentDatabase.CT_RatioV(0).OrdinalKey
                Case MODULE_ID.CT_ROGOWSKY_RATIO
                    Return sentDatabase.CT_Rogowski(0).OrdinalKey
                Case MODULE_ID.CT_LOW_POWER_RATIO
                    Return sentDatabase.CT_LowPower(0).OrdinalKey
                Case MODULE_ID.CT_TANGENT_DELTAAUTO
                    Return sentDatabase.CT_TAN_DELTAAUTO(0).OrdinalKey
                Case MODULE_ID.VT_MANUAL_MEASURE
                    Return sentDatabase.VT_Man_Measure(0).OrdinalKey
                Case MODULE_ID.VT_RATIO
                    Return sentDatabase.VT_Ratio(0).OrdinalKey
                Case MODULE_ID.VT_BURDEN
                    Return sentDatabase.VT_Burden(0).OrdinalKey
                Case MODULE_ID.VT_RATIO_ELECTRONICS
                    Return sentDatabase.VT_RatioElec(0).OrdinalKey
                Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                    Return sentDatabase.VT_Withstand(0).OrdinalKey
                Case MODULE_ID.VT_POLARITY_BY_IMPULSES
                    Return sentDatabase.VT_Polarity(0).OrdinalKey
                Case MODULE_ID.VT_TANGENT_DELTAAUTO
                    Return sentDatabase.VT_TAN_DELTAAUTO(0).OrdinalKey
                Case MODULE_ID.PT_MANUAL_MEASURE
                    Return sentDatabase.PT_Man_Measure(0).OrdinalKey
                Case MODULE_ID.PT_RATIO
                    Return sentDatabase.PT_RatioTap(0).OrdinalKey
                Case MODULE_ID.PT_WINDING_RESISTANCE
                    Return sentDatabase.PT_Winding(0).OrdinalKey
                Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                    Return sentDatabase.PT_WindingAuto(0).OrdinalKey
                Case MODULE_ID.PT_VOLTAGE_WITHSTAND
                    Return sentDatabase.PT_Withstand(0).OrdinalKey
                Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                    Return sentDatabase.PT_ShortZ(0).OrdinalKey
                Case MODULE_ID.PT_NO_LOAD_CURRENT
                    Return sentDatabase.PT_NoLoadI(0).OrdinalKey
                Case MODULE_ID.PT_TANGENT_DELTAAUTO
                    Return sentDatabase.PT_TAN_DELTAAUTO(0).OrdinalKey
                Case MODULE_ID.CB_MANUAL_MEASURE
                    Return sentDatabase.CB_Man_Measure(0).OrdinalKey
                Case MODULE_ID.CB_RESISTANCE
                    Return sentDatabase.CB_Resistance(0).OrdinalKey
                Case MODULE_ID.CB_TANGENT_DELTAAUTO
                    Return sentDatabase.CB_TAN_DELTAAUTO(0).OrdinalKey
                Case MODULE_ID.PT_DEMAGNETIZER
                    Return sentDatabase.PT_Demagnetizer(0).OrdinalKey
                Case MODULE_ID.PT_VECTORGROUP
                    Return sentDatabase.PT_VectorGroup(0).OrdinalKey
                Case MODULE_ID.PT_MAGNETICUNBALANCE
                    Return sentDatabase.PT_MagneticUnbalance(0).OrdinalKey
                Case MODULE_ID.CT_HEADER
                Case MODULE_ID.VT_HEADER
                Case MODULE_ID.PT_HEADER
                Case MODULE_ID.CB_HEADER
                Case MODULE_ID.GG_HEADER
                Case MODULE_ID.GG_MANUAL_MEASURE
                Case MODULE_ID.GG_RESISTANCE
                Case MODULE_ID.GG_EARTHRESISTANCE
                Case MODULE_ID.GG_SOILRESISTIVITY
                Case MODULE_ID.STEP_AND_TOUCH
                Case MODULE_ID.LINE_IMPEDANCE
                Case MODULE_ID.CT_RATIO_POLARITY_IEC9
                Case MODULE_ID.VT_RATIO_POLARITY_IEC9
                Case MODULE_ID.CT_ALF
                Case MODULE_ID.VT_WINDING_OR_BURDEN_RESISTANCE
            End Select
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Function

    Private Function PlanIsCompleted() As Boolean
        ' The plan is complete when GetNextPlanTypeIndex finds no remaining entry. That call can
        ' move Device.PlanTypeIndex forward and reset PlanOrdinalKeyIndex to -1. An exception
        ' counts as completed.
        Try
            If GetNextPlanTypeIndex() = -1 Then Return True
            Return False
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

        Return True
    End Function

    'questo metodo assume che il ordinalkey sia univoco
    Private Sub FillDataBaseTestByTest(ByRef Test As structDatabase)

        ' Finds in DatabaseToRun the test whose OrdinalKey equals Device.OrdinalKeyToExecute and
        ' copies it into Test as a one-element array of the matching field. The array to search is
        ' chosen by Device.LastModuleIDToExecuted. The loop variable is typed Object, so
        ' OrdinalKey is read late-bound, and SetValue stores the element into the new array. When
        ' no element matches, Test is left unchanged.
        Try

            Dim structElementList As System.Collections.ICollection = Nothing

            'in base all ultimo test eseguito e split
            Select Case Device.LastModuleIDToExecuted
                Case MODULE_ID.MANUAL_MEASURE
                    structElementList = DatabaseToRun.Man_Measure
                Case MODULE_ID.RESISTANCE
                    structElementList = DatabaseToRun.Resistance
                Case MODULE_ID.TANGENT_DELTAAUTO
                    structElementList = DatabaseToRun.TAN_DELTAAUTO
                Case MODULE_ID.CT_MANUAL_MEASURE
                    structElementList = DatabaseToRun.CT_Man_Measure
                Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                    structElementList = DatabaseToRun.CT_RatioI
                Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                    structElementList = DatabaseToRun.CT_BurdenSS
                Case MODULE_ID.CT_EXCITATION_CURVE
                    structElementList = DatabaseToRun.CT_Excitation
                Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                    structElementList = DatabaseToRun.CT_Winding
                Case MODULE_ID.CT_VOLTAGE_WITHSTAND
                    structElementList = DatabaseToRun.CT_Withstand
                Case MODULE_ID.CT_POLARITY_BY_IMPULSES
                    structElementList = DatabaseToRun.CT_Polarity
                Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                    structElementList = DatabaseToRun.CT_RatioV
                Case MODULE_ID.CT_ROGOWSKY_RATIO
                    structElementList = DatabaseToRun.CT_Rogowski
                Case MODULE_ID.CT_LOW_POWER_RATIO
                    structElementList = DatabaseToRun.CT_LowPower
                Case MODULE_ID.CT_TANGENT_DELTAAUTO
                    structElementList = DatabaseToRun.CT_TAN_DELTAAUTO
                Case MODULE_ID.VT_MANUAL_MEASURE
                    structElementList = DatabaseToRun.VT_Man_Measure
                Case MODULE_ID.VT_RATIO
                    structElementList = DatabaseToRun.VT_Ratio
                Case MODULE_ID.VT_BURDEN
                    structElementList = DatabaseToRun.VT_Burden
                Case MODULE_ID.VT_RATIO_ELECTRONICS
                    structElementList = DatabaseToRun.VT_RatioElec
                Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                    structElementList = DatabaseToRun.VT_Withstand
                Case MODULE_ID.VT_POLARITY_BY_IMPULSES
                    structElementList = DatabaseToRun.VT_Polarity
                Case MODULE_ID.VT_TANGENT_DELTAAUTO
                    structElementList = DatabaseToRun.VT_TAN_DELTAAUTO
                Case MODULE_ID.PT_MANUAL_MEASURE
                    structElementList = DatabaseToRun.PT_Man_Measure
                Case MODULE_ID.PT_RATIO
                    structElementList = DatabaseToRun.PT_RatioTap
                Case MODULE_ID.PT_WINDING_RESISTANCE
                    structElementList = DatabaseToRun.PT_Winding
                Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                    structElementList = DatabaseToRun.PT_WindingAuto
                Case MODULE_ID.PT_VOLTAGE_WITHSTAND
                    structElementList = DatabaseToRun.PT_Withstand
                Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                    structElementList = DatabaseToRun.PT_ShortZ
                Case MODULE_ID.PT_NO_LOAD_CURRENT
                    structElementList = DatabaseToRun.PT_NoLoadI
                Case MODULE_ID.PT_DEMAGNETIZER
                    structElementList = DatabaseToRun.PT_Demagnetizer
                Case MODULE_ID.PT_VECTORGROUP
                    structElementList = DatabaseToRun.PT_VectorGroup
                Case MODULE_ID.PT_MAGNETICUNBALANCE
                    structElementList = DatabaseToRun.PT_MagneticUnbalance
                Case MODULE_ID.PT_TANGENT_DELTAAUTO
                    structElementList = DatabaseToRun.PT_TAN_DELTAAUTO
                Case MODULE_ID.CB_MANUAL_MEASURE
                    structElementList = DatabaseToRun.CB_Man_Measure
                Case MODULE_ID.CB_RESISTANCE
                    structElementList = DatabaseToRun.CB_Resistance
                Case MODULE_ID.CB_TANGENT_DELTAAUTO
                    structElementList = DatabaseToRun.CB_TAN_DELTAAUTO
            End Select

            ' For a module id without an array above, such as a header id, the fill ends here and
            ' Test stays untouched.
            If structElementList Is Nothing Then Exit Sub

            For Each structElement In structElementList
                If structElement.OrdinalKey = Device.OrdinalKeyToExecute Then
                    Select Case Device.LastModuleIDToExecuted
                        Case MODULE_ID.MANUAL_MEASURE
                            Test.Man_Measure = New struct_MANMEASURE(0) {}
                            Test.Man_Measure.SetValue(structElement, 0)
                        Case MODULE_ID.RESISTANCE
                            Test.Resistance = New struct_RESISTANCE(0) {}
                            Test.Resistance.SetValue(structElement, 0)
                        Case MODULE_ID.TANGENT_DELTAAUTO
                            Test.TAN_DELTAAUTO = New struct_TANDELTAAUTO(0) {}
                            Test.TAN_DELTAAUTO.SetValue(structElement, 0)
                        Case MODULE_ID.CT_MANUAL_MEASURE
                            Test.CT_Man_Measure = New struct_MANMEASURE(0) {}
                            Test.CT_Man_Measure.SetValue(structElement, 0)
                        Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                            Test.CT_RatioI = New struct_CT_RATIOI(0) {}
                            Test.CT_RatioI.SetValue(structElement, 0)
                        Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                            Test.CT_BurdenSS = New struct_CT_BURDEN(0) {}
                            Test.CT_BurdenSS.SetValue(structElement, 0)
                        Case MODULE_ID.CT_EXCITATION_CURVE
                            Test.CT_Excitation = New struct_CT_EXCITATION(0) {}
                            Test.CT_Excitation.SetValue(structElement, 0)
                        Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                            Test.CT_Winding = New struct_CT_WINDING(0) {}
                            Test.CT_Winding.SetValue(structElement, 0)
                        Case MODULE_ID.CT_VOLTAGE_WITHSTAND
                            Test.CT_Withstand = New struct_CT_WITHSTAND(0) {}
                            Test.CT_Withstand.SetValue(structElement, 0)
                        Case MODULE_ID.CT_POLARITY_BY_IMPULSES
                            Test.CT_Polarity = New struct_POLARITY(0) {}
                            Test.CT_Polarity.SetValue(structElement, 0)
                        Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                            Test.CT_RatioV = New struct_CT_RATIOV(0) {}
                            Test.CT_RatioV.SetValue(structElement, 0)
                        Case MODULE_ID.CT_ROGOWSKY_RATIO
                            Test.CT_Rogowski = New struct_CT_ROGOWSKI(0) {}
                            Test.CT_Rogowski.SetValue(structElement, 0)
                        Case MODULE_ID.CT_ALF
                            Test.CT_ALF = New struct_CT_ALF(0) {}
                            Test.CT_ALF.SetValue(structElement, 0)
                        Case MODULE_ID.CT_LOW_POWER_RATIO
                            Test.CT_LowPower = New struct_CT_LOWPOWER(0) {}
                            Test.CT_LowPower.SetValue(structElement, 0)
                        Case MODULE_ID.CT_TANGENT_DELTAAUTO
                            Test.CT_TAN_DELTAAUTO = New struct_TANDELTAAUTO(0) {}
                            Test.CT_TAN_DELTAAUTO.SetValue(structElement, 0)
                        Case MODULE_ID.VT_MANUAL_MEASURE
                            Test.VT_Man_Measure = New struct_MANMEASURE(0) {}
                            Test.VT_Man_Measure.SetValue(structElement, 0)
                        Case MODULE_ID.VT_RATIO
                            Test.VT_Ratio = New struct_VT_RATIO(0) {}
                            Test.VT_Ratio.SetValue(structElement, 0)
                        Case MODULE_ID.VT_BURDEN
                            Test.VT_Burden = New struct_VT_BURDEN(0) {}
                            Test.VT_Burden.SetValue(structElement, 0)
                        Case MODULE_ID.VT_RATIO_ELECTRONICS
                            Test.VT_RatioElec = New struct_VT_RATIO(0) {}
                            Test.VT_RatioElec.SetValue(structElement, 0)
                        Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                            Test.VT_Withstand = New struct_CT_WITHSTAND(0) {}
                            Test.VT_Withstand.SetValue(structElement, 0)
                        Case MODULE_ID.VT_POLARITY_BY_IMPULSES
                            Test.VT_Polarity = New struct_POLARITY(0) {}
                            Test.VT_Polarity.SetValue(structElement, 0)
                        Case MODULE_ID.VT_TANGENT_DELTAAUTO
                            Test.VT_TAN_DELTAAUTO = New struct_TANDELTAAUTO(0) {}
                            Test.VT_TAN_DELTAAUTO.SetValue(structElement, 0)
                        Case MODULE_ID.PT_MANUAL_MEASURE
                            Test.PT_Man_Measure = New struct_MANMEASURE(0) {}
                            Test.PT_Man_Measure.SetValue(structElement, 0)
                        Case MODULE_ID.PT_RATIO
                            Test.PT_RatioTap = New struct_PT_RATIO(0) {}
                            Test.PT_RatioTap.SetValue(structElement, 0)
                        Case MODULE_ID.PT_VECTORGROUP
                            Test.PT_VectorGroup = New struct_PT_VECTORGROUP(0) {}
                            Test.PT_VectorGroup.SetValue(structElement, 0)
                        Case MODULE_ID.PT_MAGNETICUNBALANCE
                            Test.PT_MagneticUnbalance = New struct_PT_MAGNETICUNBALANCE(0) {}
                            Test.PT_MagneticUnbalance.SetValue(structElement, 0)

                        Case MODULE_ID.PT_WINDING_RESISTANCE
                            Test.PT_Winding = New struct_CT_WINDING(0) {}
                            Test.PT_Winding.SetValue(structElement, 0)
                        Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                            Test.PT_WindingAuto = New struct_PT_WINDINGAUTO(0) {}
                            Test.PT_WindingAuto.SetValue(structElement, 0)
                        Case MODULE_ID.PT_VOLTAGE_WITHSTAND
                            Test.PT_Withstand = New struct_CT_WITHSTAND(0) {}
                            Test.PT_Withstand.SetValue(structElement, 0)
                        Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                            Test.PT_ShortZ = New struct_PT_SHORTZ(0) {}
                            Test.PT_ShortZ.SetValue(structElement, 0)
                        Case MODULE_ID.PT_NO_LOAD_CURRENT
                            Test.PT_NoLoadI = New struct_PT_NOLOADI(0) {}
                            Test.PT_NoLoadI.SetValue(structElement, 0)
                        Case MODULE_ID.PT_DEMAGNETIZER
                            Test.PT_Demagnetizer = New struct_PT_DEMAGNETIZER(0) {}
                            Test.PT_Demagnetizer.SetValue(structElement, 0)
                        Case MODULE_ID.PT_TANGENT_DELTAAUTO
                            Test.PT_TAN_DELTAAUTO = New struct_TANDELTAAUTO(0) {}
                            Test.PT_TAN_DELTAAUTO.SetValue(structElement, 0)
                        Case MODULE_ID.CB_MANUAL_MEASURE
                            Test.CB_Man_Measure = New struct_MANMEASURE(0) {}
                            Test.CB_Man_Measure.SetValue(structElement, 0)
                        Case MODULE_ID.CB_RESISTANCE
                            Test.CB_Resistance = New struct_RESISTANCE(0) {}
                            Test.CB_Resistance.SetValue(structElement, 0)
                        Case MODULE_ID.CB_TANGENT_DELTAAUTO
                            Test.CB_TAN_DELTAAUTO = New struct_TANDELTAAUTO(0) {}
                            Test.CB_TAN_DELTAAUTO.SetValue(structElement, 0)
                        Case MODULE_ID.CT_HEADER
                        Case MODULE_ID.VT_HEADER
                        Case MODULE_ID.PT_HEADER
                        Case MODULE_ID.CB_HEADER
                        Case MODULE_ID.GG_HEADER
                        Case MODULE_ID.GG_MANUAL_MEASURE
                        Case MODULE_ID.GG_RESISTANCE
                        Case MODULE_ID.GG_EARTHRESISTANCE
                        Case MODULE_ID.GG_SOILRESISTIVITY
                        Case MODULE_ID.STEP_AND_TOUCH
                        Case MODULE_ID.LINE_IMPEDANCE
                        Case MODULE_ID.CT_RATIO_POLARITY_IEC9
                        Case MODULE_ID.VT_RATIO_POLARITY_IEC9
                        Case MODULE_ID.VT_WINDING_OR_BURDEN_RESISTANCE
                    End Select
                    ' Stops at the first match; any later element with the same key is ignored.
                    Exit Sub
                End If
            Next

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    Private Sub FillDataBaseTestByPlan(ByRef Test As structDatabase)
        ' Moves the plan position forward and stores the resulting key in
        ' Device.OrdinalKeyToExecute before the shared fill runs. When the plan is exhausted the
        ' key is -1, so the fill finds a test only if one carries that key.
        Try

            'recupero il OrdinalKeyToExecute per questo database
            Device.OrdinalKeyToExecute = GetOrdinalKeyToExecuteByPlan()

            Me.FillDataBaseTestByTest(Test)


        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Get the key for the next test
    ''' </summary>
    Private Function GetOrdinalKeyToExecuteByPlan() As Integer
        ' Moves to the next entry and key position and returns the ordinal key stored there.
        ' Example: with PlanTypeIndex 0, PlanOrdinalKeyIndex -1 and CT plan entry 0 holding keys
        ' 11 and 12, GetNextPlanTypeIndex keeps entry 0 and GetNextOrdinalKeyIndex gives 0, so 11
        ' is returned. The next call returns 12. Plan types other than the four listed return -1,
        ' and an exception returns 0.
        Try

            Device.PlanTypeIndex = GetNextPlanTypeIndex()

            If Device.PlanTypeIndex = -1 Then Return -1

            Device.PlanOrdinalKeyIndex = GetNextOrdinalKeyIndex()

            If Device.PlanOrdinalKeyIndex = -1 Then Return -1

            Select Case Device.PlanType
                Case RESULT_TYPE.NOT_VALID
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    Return DatabaseToRun.CT_TestPlan(Device.PlanTypeIndex).ordinalkey(Device.PlanOrdinalKeyIndex)
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    Return DatabaseToRun.VT_TestPlan(Device.PlanTypeIndex).ordinalkey(Device.PlanOrdinalKeyIndex)
                Case RESULT_TYPE.POWER_TRANSFORMER
                    Return DatabaseToRun.PT_TestPlan(Device.PlanTypeIndex).ordinalkey(Device.PlanOrdinalKeyIndex)
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    Return DatabaseToRun.CB_TestPlan(Device.PlanTypeIndex).ordinalkey(Device.PlanOrdinalKeyIndex)
                Case RESULT_TYPE.GROUND_GRID
                Case RESULT_TYPE.MICRO_OHMMETER
                Case RESULT_TYPE.MANUAL_MEASURES
                Case RESULT_TYPE.TANDELTA
                Case RESULT_TYPE.REACTOR
            End Select

            Return -1

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Iterate the next type of plan
    ''' </summary>
    Private Function GetNextPlanTypeIndex() As Integer
        ' Returns the current plan entry while it still has a key after PlanOrdinalKeyIndex.
        ' Otherwise it advances to the next entry and sets PlanOrdinalKeyIndex to -1, so that the
        ' next key lookup starts at 0. Example: entry 0 has 2 keys and PlanOrdinalKeyIndex is 1; 1
        ' + 1 = 2 is not below 2, so with 3 entries it moves to entry 1 and returns 1. On the last
        ' entry it returns -1. Other plan types and exceptions also give -1.
        Try

            Select Case Device.PlanType

                Case RESULT_TYPE.NOT_VALID
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    If Device.PlanOrdinalKeyIndex + 1 < DatabaseToRun.CT_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanTypeIndex
                    Else
                        If Device.PlanTypeIndex + 1 < DatabaseToRun.CT_TestPlan.Length Then
                            Device.PlanOrdinalKeyIndex = -1
                            Device.PlanTypeIndex += 1
                            Return Device.PlanTypeIndex
                        Else
                            Return -1
                        End If

                    End If
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    If Device.PlanOrdinalKeyIndex + 1 < DatabaseToRun.VT_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanTypeIndex
                    Else
                        If Device.PlanTypeIndex + 1 < DatabaseToRun.VT_TestPlan.Length Then
                            Device.PlanOrdinalKeyIndex = -1
                            Device.PlanTypeIndex += 1
                            Return Device.PlanTypeIndex
                        Else
                            Return -1
                        End If
                    End If
                Case RESULT_TYPE.POWER_TRANSFORMER
                    If Device.PlanOrdinalKeyIndex + 1 < DatabaseToRun.PT_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanTypeIndex
                    Else
                        If Device.PlanTypeIndex + 1 < DatabaseToRun.PT_TestPlan.Length Then
                            Device.PlanOrdinalKeyIndex = -1
                            Device.PlanTypeIndex += 1
                            Return Device.PlanTypeIndex
                        Else
                            Return -1
                        End If
                    End If
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    If Device.PlanOrdinalKeyIndex + 1 < DatabaseToRun.CB_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanTypeIndex
                    Else
                        If Device.PlanTypeIndex + 1 < DatabaseToRun.CB_TestPlan.Length Then
                            Device.PlanOrdinalKeyIndex = -1
                            Device.PlanTypeIndex += 1
                            Return Device.PlanTypeIndex
                        Else
                            Return -1
                        End If
                    End If
                Case RESULT_TYPE.GROUND_GRID
                Case RESULT_TYPE.MICRO_OHMMETER
                Case RESULT_TYPE.MANUAL_MEASURES
                Case RESULT_TYPE.TANDELTA
                Case RESULT_TYPE.REACTOR
            End Select

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

        Return -1
    End Function

    ''' <summary>
    ''' Iterate the next index of ordinalkey into the same type plan
    ''' </summary>
    Private Function GetNextOrdinalKeyIndex() As Integer
        ' Returns the key position after PlanOrdinalKeyIndex within the current entry but does not
        ' store it; GetOrdinalKeyToExecuteByPlan stores it. Example: a position of -1 gives 0.
        ' Plan types other than the four listed leave the function without a Return, so it yields
        ' 0.
        Try

            Select Case Device.PlanType

                Case RESULT_TYPE.NOT_VALID
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    If Device.PlanOrdinalKeyIndex < DatabaseToRun.CT_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanOrdinalKeyIndex + 1
                    Else
                        Return -1
                    End If
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    If Device.PlanOrdinalKeyIndex < DatabaseToRun.VT_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanOrdinalKeyIndex + 1
                    Else
                        Return -1
                    End If
                Case RESULT_TYPE.POWER_TRANSFORMER
                    If Device.PlanOrdinalKeyIndex < DatabaseToRun.PT_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanOrdinalKeyIndex + 1
                    Else
                        Return -1
                    End If
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    If Device.PlanOrdinalKeyIndex < DatabaseToRun.CB_TestPlan(Device.PlanTypeIndex).OrdinalKey.Length Then
                        Return Device.PlanOrdinalKeyIndex + 1
                    Else
                        Return -1
                    End If
                Case RESULT_TYPE.GROUND_GRID
                Case RESULT_TYPE.MICRO_OHMMETER
                Case RESULT_TYPE.MANUAL_MEASURES
                Case RESULT_TYPE.TANDELTA
                Case RESULT_TYPE.REACTOR
            End Select


        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Function

    Private Function GetCurrentModuleIdByDatabase(ByVal structDatabase As structDatabase) As MODULE_ID
        ' Reads the module id of the current plan entry from DatabaseToRun without moving the plan
        ' position; ResendTest uses it. Plan types outside the four listed fall through and return
        ' the default value of MODULE_ID.
        Try
            Select Case Device.PlanType
                Case RESULT_TYPE.NOT_VALID
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    Return DatabaseToRun.CT_TestPlan(Device.PlanTypeIndex).testtype
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    Return DatabaseToRun.VT_TestPlan(Device.PlanTypeIndex).testtype
                Case RESULT_TYPE.POWER_TRANSFORMER
                    Return DatabaseToRun.PT_TestPlan(Device.PlanTypeIndex).testtype
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    Return DatabaseToRun.CB_TestPlan(Device.PlanTypeIndex).testtype
                Case RESULT_TYPE.GROUND_GRID
                Case RESULT_TYPE.MICRO_OHMMETER
                Case RESULT_TYPE.MANUAL_MEASURES
                Case RESULT_TYPE.TANDELTA
                Case RESULT_TYPE.REACTOR
            End Select


        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Function

    Private Function GetModuleIdByDatabase(ByVal structDatabase As structDatabase) As MODULE_ID
        ' Does the same lookup as GetCurrentModuleIdByDatabase, but first calls
        ' GetNextPlanTypeIndex. It can therefore step to the next entry, and it returns -1 once
        ' the plan is exhausted. In plan mode ProcessCommandToRunOrStop calls it once per idle
        ' pass at the TYPE and TEST levels.
        Try
            Dim x As Integer = GetNextPlanTypeIndex()
            If (x = -1) Then Return -1
            Select Case Device.PlanType
                Case RESULT_TYPE.NOT_VALID
                Case RESULT_TYPE.CURRENT_TRANSFORMER
                    Return DatabaseToRun.CT_TestPlan(x).testtype
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                    Return DatabaseToRun.VT_TestPlan(x).testtype
                Case RESULT_TYPE.POWER_TRANSFORMER
                    Return DatabaseToRun.PT_TestPlan(x).testtype
                Case RESULT_TYPE.CIRCUIT_BREAKER
                    Return DatabaseToRun.CB_TestPlan(x).testtype
                Case RESULT_TYPE.GROUND_GRID
                Case RESULT_TYPE.MICRO_OHMMETER
                Case RESULT_TYPE.MANUAL_MEASURES
                Case RESULT_TYPE.TANDELTA
                Case RESULT_TYPE.REACTOR
            End Select


        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Function

#End Region


#Region "Public"

    ''' <summary>
    ''' TcpClient.Connected reflects the state as of the last socket operation. A peer that dropped
    ''' silently therefore still reads as connected until a read or write fails and the loop ends.
    ''' </summary>
    Public Function CheckComunication() As Boolean

        Try
            If Client Is Nothing Then Return False
            If Client.Connected = False Then Return False
            Return True
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Connects to the address in IniMngr.g_EnvironmentPref.ConnTCPIPAddress on port 2040 and
    ''' reports the outcome through EventConnected either way. Passing False closes the link, and
    ''' the close posts EventConnected(False) only if the link was open.
    ''' </summary>
    Public Sub ConnectToDevice(ByVal enable As Boolean)

        Try
            If (enable) Then
                If Connect(IniMngr.g_EnvironmentPref.ConnTCPIPAddress, 2040) Then
                    g_fMain.BeginInvoke(New RaiseOnConnected(AddressOf OnConnected), True)
                Else
                    g_fMain.BeginInvoke(New RaiseOnConnected(AddressOf OnConnected), False)
                End If
            Else
                Close()
            End If

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces whatever is queued with the enable or disable command, so it is the next command
    ''' sent once no reply is pending. OnError calls this with False after every protocol error.
    ''' </summary>
    Public Sub RemoteControl(ByVal Enable As Boolean)
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand As New ProtocolPCToDevice
            oCommand.RemoteControl(Enable)

            SyncLock Commands
                Commands.Clear()
                Commands.Add(oCommand)
            End SyncLock
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the IEC-9 command now but does not queue it. ProcessCommandToRunOrStop queues it on
    ''' a later idle pass while a run flag is set and no stop is requested. A second call before
    ''' then replaces the prepared command.
    ''' </summary>
    Public Sub SendIEC9(ByVal type As MODULE_ID, ByVal serialize As String)

        Try

            If Not CheckComunication() Then Exit Sub

            MustToSendIEC9 = True

            CommandIEC9 = New ProtocolPCToDevice
            log.Debug("Pronto a chiamare CommandIEC9.IEC9 per invio file IEC-9")
            CommandIEC9.IEC9(type, serialize)

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Start a single test
    ''' </summary>
    Public Sub StartTest(ByVal db As structDatabase, ByVal OrdinalKey As Integer, ByVal Type As MODULE_ID, ByVal DeviceValues As MDGlobal.DelegateEventDeviceValues)
        ' Arms a single test but sends nothing itself; the next idle pass of the connection thread
        ' starts the level sequence. It needs a link and Device.State IDLE. Either failure posts
        ' ERROR_COMUNICATION_NOT_STABLE, and OnError then also resets the run and queues a
        ' remote-control disable.
        Try

            If Not CheckComunication() Then
                g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMUNICATION_NOT_STABLE, CByte(0))
                Exit Sub
            End If

            If Device.State <> ProtocolEnums.DeviceState.IDLE Then
                g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMUNICATION_NOT_STABLE, CByte(0))
                Exit Sub
            End If

            DatabaseToRun = db
            Device.IsRunTestPressed = True
            Device.OrdinalKeyToExecute = OrdinalKey
            Device.TestType = Type
            EventDeviceValues = DeviceValues

            ' An empty status-bar message clears progress text left by an earlier run.
            g_fMain.BeginInvoke(New RaiseOnStatusBar(AddressOf OnStatusBar), "")

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    Public Sub StartTestWithIndex(ByVal db As structDatabase, ByVal OrdinalKey As Integer, ByVal Type As MODULE_ID, ByVal DeviceValues As MDGlobal.DelegateEventDeviceValues, ByVal index1 As Short, ByVal index2 As Short)
        ' Gestione dei test con indice impostato dal tool MDW potenzialmente superiore a 1
        Try
            ' Stores the two indices that RunTest puts into its command, before arming the test.
            ' They stay stored even if StartTest then rejects the request.
            Device.Index1 = index1
            Device.Index2 = index2
            StartTest(db, OrdinalKey, Type, DeviceValues)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Public Sub StartPlan(ByVal db As structDatabase, ByVal Type As RESULT_TYPE, ByVal DeviceValues As MDGlobal.DelegateEventDeviceValues, ByVal GoToTest As MDGlobal.DelegateEventGoToTest)
        ' Arms a whole plan for the given result type; Device.PlanType selects which *_TestPlan
        ' array the plan helpers walk. A rejection posts an error, and OnError then resets the run
        ' and disables remote control.
        Try

            If Not CheckComunication() Then
                g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMUNICATION_NOT_STABLE, CByte(0))
                Exit Sub
            End If

            If Device.State <> ProtocolEnums.DeviceState.IDLE Then
                g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_DEVICE_IS_RUNNING, CByte(0))
                Exit Sub
            End If

            DatabaseToRun = db
            Device.IsRunPlanPressed = True
            Device.PlanType = Type
            EventDeviceValues = DeviceValues
            EventGoToTest = GoToTest

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Public Sub StopTestPlan()
        ' Only requests a stop; ProcessCommandToRunOrStop acts on the flag at the next idle pass.
        ' The request is accepted only at the RUNNING level. At any other level
        ' ERROR_DEVICE_IS_RUNNING is posted, which through OnError resets the run and disables
        ' remote control.
        Try

            If Not CheckComunication() Then
                g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_COMUNICATION_NOT_STABLE, CByte(0))
                Exit Sub
            End If


            If Device.Level <> ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.BeginInvoke(New RaiseOnError(AddressOf OnError), ProtocolEnums.ErrorProtocol.ERROR_DEVICE_IS_RUNNING, CByte(0))
                Exit Sub
            End If

            Device.IsStopPressed = True

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Public Sub ResendTest(ByVal structDatabase As structDatabase)
        ' Replaces DatabaseToRun with new data while keeping the current Identity. It then
        ' extracts the test for Device.OrdinalKeyToExecute and LastModuleIDToExecuted and queues
        ' it directly with SendTest, outside the level sequence. In plan mode the module comes
        ' from the current plan entry, read without advancing; in single-test mode it is
        ' Device.TestType.
        Try

            Dim currentModuleID As MODULE_ID

            If Device.IsRunPlanPressed Then
                currentModuleID = GetCurrentModuleIdByDatabase(DatabaseToRun)
            ElseIf Device.IsRunTestPressed Then
                currentModuleID = Device.TestType
            End If

            ' La stessa cosa fatta da StartTestPlan con la differenza che la database le config hwInfo vengono da FillDataBaseTestByTest
            structDatabase.Identity = DatabaseToRun.Identity
            DatabaseToRun = structDatabase
            Dim TestDatabase As New structDatabase
            FillDataBaseTestByTest(TestDatabase)

            ' FrmMain.DatabaseToRun As STSPrint.MDDatabase.structDatabase.HWDiag.HWConnection(12) viene inviato al STSPRO
            ' ma dopo la fill su  FillDataBaseTestByTest alla deserialize risulta HWDiag.HWConnection(0)
            SendTest(currentModuleID, TestDatabase)

        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try

    End Sub

    Public Sub KeepAlive()
        ' The loop queues this after 5 idle seconds. The reply can announce a pending alert, which
        ' AckGetKeepAlive handles.
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand As New ProtocolPCToDevice
            oCommand.KeepAlive()
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Public Sub GetModel()
        ' Queued after remote control is enabled. A refused reply resets the session.
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand As New ProtocolPCToDevice
            oCommand.GetModel()
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Public Sub GetAlert()
        ' Queued when a measurement or keep-alive reply reports an alert. The reply is shown to
        ' the user through EventDeviceAlert.
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand As New ProtocolPCToDevice
            oCommand.GetAlert()
            Commands.Add(oCommand)
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Public Sub SetAlert(ByVal result As DialogResult)
        ' Sends the user's answer to a device alert. Clearing IsAlertPresent lets the idle branch
        ' resume run steps once this command's reply has arrived.
        Try
            If Not CheckComunication() Then Exit Sub

            Dim oCommand As New ProtocolPCToDevice
            oCommand.SetAlert(result)

            'RIMOVO L'ALERMT
            Device.IsAlertPresent = False
            SyncLock Commands
                Commands.Add(oCommand)
            End SyncLock
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

    Public Sub KeepValues()
        ' Answers the pending alert like SetAlert and clears the flag the same way, but sends the
        ' keep-values command instead of a dialog result.
        Try

            If Not CheckComunication() Then Exit Sub

            Dim oCommand As New ProtocolPCToDevice
            oCommand.KeepValues()
            'RIMOVO L'ALERMT
            Device.IsAlertPresent = False
            SyncLock Commands
                Commands.Add(oCommand)
            End SyncLock
        Catch ex As Exception
            ManageInternalError(ex.Message)
        End Try
    End Sub

#End Region


#Region "Public Events"

    ''' <summary>
    ''' The On* methods that raise these events are called in this class through
    ''' g_fMain.BeginInvoke, so handlers run apart from the connection thread.
    ''' </summary>
    Public Shadows Event EventError(ByVal code As ProtocolEnums.ErrorProtocol, ByVal errorCommand As Byte)
    Public Shadows Event EventConnected(ByVal connected As Boolean)
    Public Shadows Event EventRemoteControl(ByVal enable As Boolean)
    Public Shadows Event EventInternalError(ByVal message As String)
    Public Shadows Event EventStatusBar(ByVal message As String)
    Public Shadows Event EventDeviceStatus(ByVal status As ProtocolEnums.DeviceState, ByVal level As ProtocolEnums.DeviceLevel)
    Public Shadows Event EventDeviceAlert(ByVal button As System.Windows.Forms.MessageBoxButtons, ByVal msg As String, ByVal icon As System.Windows.Forms.MessageBoxIcon)

#End Region

#Region "Protected Events"

    Private Delegate Sub RaiseOnError(ByVal code As ProtocolEnums.ErrorProtocol, ByVal errorCommand As Byte)
    ''' <summary>
    ''' Besides raising EventError, every protocol error clears the run flags and queues a
    ''' remote-control disable. The device therefore leaves remote mode after any refused command or
    ''' rejected request.
    ''' </summary>
    Protected Overridable Sub OnError(ByVal code As ProtocolEnums.ErrorProtocol, ByVal errorCommand As Byte)

        'se chiamato allora devo resettare
        Device.ResetRunTestOrPlan()
        RemoteControl(False)
        RaiseEvent EventError(code, errorCommand)
    End Sub

    Private Delegate Sub RaiseOnConnected(ByVal connected As Boolean)
    Protected Overridable Sub OnConnected(ByVal connected As Boolean)
        RaiseEvent EventConnected(connected)
    End Sub

    Private Delegate Sub RaiseOnRemoteControl(ByVal enable As Boolean)
    Protected Overridable Sub OnRemoteControl(ByVal enable As Boolean)
        ' Enabling also forces Level to START, the level from which ProcessCommandToRunOrStop
        ' begins a run.
        If enable Then Device.Level = ProtocolEnums.DeviceLevel.START
        RaiseEvent EventRemoteControl(enable)
    End Sub

    Private Delegate Sub RaiseOnEventDeviceAlert(ByVal button As System.Windows.Forms.MessageBoxButtons, ByVal msg As String, ByVal icon As System.Windows.Forms.MessageBoxIcon)
    Protected Overridable Sub OnEventDeviceAlert(ByVal button As System.Windows.Forms.MessageBoxButtons, ByVal msg As String, ByVal icon As System.Windows.Forms.MessageBoxIcon)
        RaiseEvent EventDeviceAlert(button, msg, icon)
    End Sub

    Private Delegate Sub RaiseOnInternalError(ByVal message As String)
    Protected Overridable Sub OnInternalError(ByVal message As String)
        RaiseEvent EventInternalError(message)
    End Sub

    Private Delegate Sub RaiseOnStatusBar(ByVal message As String)
    Protected Overridable Sub OnStatusBar(ByVal message As String)
        RaiseEvent EventStatusBar(message)
    End Sub

    Private Delegate Sub RaiseOnDeviceStatus(ByVal status As ProtocolEnums.DeviceState, ByVal level As ProtocolEnums.DeviceLevel)
    Protected Overridable Sub OnDeviceStatus(ByVal status As ProtocolEnums.DeviceState, ByVal level As ProtocolEnums.DeviceLevel)

        ' Reached only for changes detected by UpdateDeviceInfo, which has already stored these
        ' values on Device.
        Device.State = status
        Device.Level = level
        RaiseEvent EventDeviceStatus(status, level)

    End Sub

    Private Delegate Sub RaiseOnDeviceAlert(ByVal button As System.Windows.Forms.MessageBoxButtons, ByVal msg As String)
    Protected Overridable Sub OnDeviceAlert(ByVal button As System.Windows.Forms.MessageBoxButtons, ByVal msg As String, ByVal icon As System.Windows.Forms.MessageBoxIcon)
        RaiseEvent EventDeviceAlert(button, msg, icon)
    End Sub

#End Region


#Region "Protected"

    Private Sub ResetComunication()
        ' Called on the connection thread, both from reply handlers and after the loop ends. Close
        ' stops the loop and reports the disconnect only while the loop is still marked open, so a
        ' second call does not report it twice. Resetting ComunicationState to IDLE lets a new
        ' connection send at once. Errors are ignored.
        Try
            Close()
            SyncLock Commands
                Commands.Clear()
            End SyncLock
            Device.ResetRunTestOrPlan()
            Device.ComunicationState = ProtocolEnums.ComunicationStatus.IDLE
            ' Reported as a status change unless the device was already NOT_CONNECTED at START.
            UpdateDeviceInfo(ProtocolEnums.DeviceState.NOT_CONNECTED, ProtocolEnums.DeviceLevel.START)
            g_fMain.BeginInvoke(New RaiseOnRemoteControl(AddressOf OnRemoteControl), False)
        Catch ex As Exception

        End Try
    End Sub

    Private Delegate Sub RaiseDeviceValues(ByVal Database As structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
    Protected Sub OnDeviceValues(ByVal Database As structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)

        Try

            ' Runs the caller's measure callback on g_fMain's side. Exceptions thrown by the
            ' callback are discarded.
            If EventDeviceValues IsNot Nothing Then EventDeviceValues.Invoke(Database, responceGetMeasure, KeepValueEnable)

        Catch ex As Exception

        End Try

    End Sub

    Private Delegate Sub RaiseOnGoToTest(ByVal OrdinalKey As Integer, ByVal Type As RESULT_TYPE)
    Protected Sub OnGoToTest(ByVal OrdinalKey As Integer, ByVal Type As RESULT_TYPE)

        Try
            ' Runs the plan callback with the key that has just started; exceptions from it are
            ' discarded.
            If EventGoToTest IsNot Nothing Then EventGoToTest.Invoke(OrdinalKey, Type)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Stores the new state and level on Device at once, so the connection thread sees them on its
    ''' next pass. OnDeviceStatus is posted only when either value changed. Example: at RUNTEST and
    ''' RUNNING, a Running measure reply posts nothing, while a HighLight reply moves the level to
    ''' TEST and posts one status event.
    ''' </summary>
    Private Sub UpdateDeviceInfo(ByVal deviceState As ProtocolEnums.DeviceState, ByVal deviceLevel As ProtocolEnums.DeviceLevel)

        Try

            Dim changed As Boolean = False

            If Not (Device.State = deviceState) Or Not (Device.Level = deviceLevel) Then changed = True

            Device.State = deviceState
            Device.Level = deviceLevel

            If changed Then
                g_fMain.BeginInvoke(New RaiseOnDeviceStatus(AddressOf OnDeviceStatus), deviceState, deviceLevel)
            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Builds progress text from bytes 4 to 7, each an index into MDMessages.ExecutionMessages,
    ''' joined with spaces. The value 255 ends the chain: a code is used only if it and every code
    ''' before it differ from 255. Example: codes 3, 5, 255, 7 give the texts for 3 and 5, and the 7
    ''' is ignored. An out-of-range index or any other exception yields an empty string.
    ''' </summary>
    Private Function ProcessMessageInformation(ByVal DeviceProtocol As ProtocolDeviceToPC) As String

        Dim Message As String
        Dim messageCode As Byte
        Dim subCodeStep As Byte
        Dim subCodeOrdinalKey As Byte
        Dim CodeDescription As Byte

        Try

            'first character
            messageCode = DeviceProtocol.DataMessage(4)
            subCodeStep = DeviceProtocol.DataMessage(5)
            subCodeOrdinalKey = DeviceProtocol.DataMessage(6)
            CodeDescription = DeviceProtocol.DataMessage(7)

            Message = ""

            If (messageCode <> 255) Then

                Message = MDMessages.ExecutionMessages(messageCode)

                If (subCodeStep <> 255) Then

                    Message = Message & " " & MDMessages.ExecutionMessages(subCodeStep)

                    If (subCodeOrdinalKey <> 255) Then

                        Message = Message & " " & MDMessages.ExecutionMessages(subCodeOrdinalKey)

                        If (CodeDescription <> 255) Then

                            Message = Message & " " & MDMessages.ExecutionMessages(CodeDescription)

                        End If

                    End If

                End If

            End If

            Return Message


        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' NOTYPE_ is the only object type for which SetType skips the device command.
    ''' </summary>
    Private Function IsGenericObjectType(ByVal type As OBJECT_TYPE) As Boolean

        Try

            If type = OBJECT_TYPE.NOTYPE_ Then
                Return True
            End If


        Catch ex As Exception

        End Try

        Return False

    End Function

    ''' <summary>
    ''' These two modules are the ones for which ExitType skips the device command. For single tests
    ''' GetObjectType also maps them to NOTYPE_, so no type was opened for them.
    ''' </summary>
    Private Function IsGenericTestType(ByVal type As MODULE_ID) As Boolean

        Try

            If type = MODULE_ID.MANUAL_MEASURE Then
                Return True
            End If

            If type = MODULE_ID.TANGENT_DELTAAUTO Then
                Return True
            End If


        Catch ex As Exception

        End Try

        Return False

    End Function


#End Region


End Class
