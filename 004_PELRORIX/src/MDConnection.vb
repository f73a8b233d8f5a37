' Manages the one instrument held in the module-level Instrument record. It opens and closes the
' link over TCP or FTP, checks that the link is alive, and lists, uploads, downloads and deletes
' result files. Each connection function branches on ConnProperties.ConnectionType: FTP branches
' drive the shared g_cFTP client, the Ethernet branch uses the TcpClient and NetworkStream kept in
' TCPConn, and FTDI branches do no transfer work. File operations run only when Connected is set
' and IsBusy is clear, hold IsBusy for the call and clear it at exit. Option Compare Text makes
' every string "=" in the module case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Net.Sockets


'-----------------------------------------------------------
'----------------------------------------------------------- MODULE START
'-----------------------------------------------------------
Public Module MDConnection

    ''' <summary>
    ''' PACKET_LEN is both the header size (two STX bytes plus a four-byte length) and the block
    ''' size that CreatePacket pads payloads to; GetPacket uses the same value, so changing it
    ''' changes the framing on both sides.
    ''' </summary>
    Public Const PACKET_LEN As Integer = 6
    Public Const TMR_POLLING_DELAY As Integer = 5000    '   ms
    Public Const DFT_CONN_KEEPALIVE As Integer = 30000  '   ms

    ''' <summary>
    ''' Results of Polling; GetPollAnswDesc gives text for every value except OK.
    ''' </summary>
    Public Enum POLL_ANSW
        NOT_CONNECTED = 0
        ERR = 1
        OK = 2
        TCP_DOWN = 3
        ISPOLLING = 4
        EXCEPTION = 5
    End Enum

    Public Enum INSTRUMENT_TYPE
        STS_3000
        STS_4000
        STS_5000
    End Enum

    Public Enum CONNECTION_CHAR  'ASCI char for handshake and packets exchange
        C_STX = 2
        C_ETX = 3
        C_ENQ = 5
        C_ACK = 6
        C_NACK = 19
    End Enum

    'connection
    Public Structure st_Toolset
        Dim Connected As Boolean
        Dim InstrumentType As INSTRUMENT_TYPE
        Dim FWMachine As Integer
        Dim SerialNumber As String
        Dim ConnProperties As st_ConnProperties
        Dim IsBusy As Boolean
    End Structure
    ''' <summary>
    ''' Single module-wide state read and written by every function here; since st_Toolset and its
    ''' nested structures are value types, the code updates fields in place through the full path
    ''' (Instrument.ConnProperties.TCPConn...) rather than through a local copy.
    ''' </summary>
    Public Instrument As st_Toolset

    Public Structure st_ConnProperties
        Dim ConnectionType As CONNECTION_TYPE
        Dim IPAddress As String
        Dim PortNumber As Integer
        Dim PortRemoteControl As Integer
        Dim TCPConn As st_TCPConnection
        Dim TCPConnCount As Integer
        ''' <summary>
        ''' Holds Environment.TickCount, in milliseconds, taken when InstrumentDisconnect closes an
        ''' Ethernet link.
        ''' </summary>
        Dim TCPLastDisconnectTickCount As Integer
    End Structure

    Public Structure st_TCPConnection
        Dim Client As TcpClient
        Dim NetStream As NetworkStream
    End Structure

    ''' <summary>
    ''' Guards Polling against overlapping calls; it is set only after the Connected check passes,
    ''' and ExitPoint clears it.
    ''' </summary>
    Private IsPolling As Boolean

    ''' <summary>
    ''' Passing the first array element ByRef gives the native routine the buffer's address, so it
    ''' reads Length bytes from there; Result is likewise the first byte of the caller's output
    ''' array, and False means the checksum could not be computed.
    ''' </summary>
    Public Declare Function GetChecksum Lib "DRTS66.dll" (ByRef Buffer As Byte, ByVal Length As Integer, ByRef Result As Byte) As Boolean

    '-----------------------------------------------------------
    '----------------------------------------------------------- UTILITIES
    '-----------------------------------------------------------
    Public Function GetMachineName() As String
        ' Maps the stored instrument type to its display name; any value outside the three enum
        ' members yields an empty string.
        Select Case Instrument.InstrumentType
            Case INSTRUMENT_TYPE.STS_3000
                GetMachineName = "STS 3000"
            Case INSTRUMENT_TYPE.STS_4000
                GetMachineName = "STS 4000"
            Case INSTRUMENT_TYPE.STS_5000
                GetMachineName = "STS 5000"
            Case Else
                GetMachineName = ""
        End Select
    End Function

    '----------------------------
    '----This function creates the packet to be sent in serial mode,return false if an error occurs
    Function CreatePacket(ByRef MyBuffer() As Byte) As Boolean
        Dim mypacket() As Byte
        Dim LenInt() As Byte = New Byte(3) {}
        Dim ChkSum() As Byte = New Byte(3) {}
        Dim Count As Integer
        Dim index As Integer
        Try
            ' The checksum covers only the caller's unpadded bytes; an empty buffer makes
            ' MyBuffer(0) throw, which the Catch turns into False.
            If GetChecksum(MyBuffer(0), MyBuffer.Length, ChkSum(0)) = False Then
                Return False
            End If
            '-- Calculate Byte buffer len
            index = Int((MyBuffer.Length - 1) \ PACKET_LEN + 1)
            index = index * PACKET_LEN

            '-----Set Packet len in bytes(serial buffer) 
            ReDim mypacket(index - 1 + PACKET_LEN + 6)

            ' The new array is zero-filled and holds index + 12 bytes: two STX, the 4-byte length,
            ' the payload padded with zeros, 4 checksum bytes and two ETX; for a 10-byte payload
            ' that is 24 bytes, with the checksum at 18–21 and ETX at 22–23.
            mypacket(0) = CONNECTION_CHAR.C_STX
            mypacket(1) = CONNECTION_CHAR.C_STX

            ' The length field carries the padded size, not the caller's size, so GetPacket on the
            ' receiving side returns the padded payload (12 bytes in the example above);
            ' BitConverter uses the machine's byte order.
            LenInt = BitConverter.GetBytes(index)

            For Count = 0 To 3
                mypacket(Count + 2) = LenInt(Count)
            Next
            'fill packet with bytes from MybyteBuffer
            For Count = 0 To MyBuffer.Length - 1
                mypacket(Count + PACKET_LEN) = MyBuffer(Count)
            Next

            'copy Checksum bytes to mypacket buffer
            For Count = 0 To 3
                ' The checksum follows the padding, at offset 6 + index.
                mypacket(Count + PACKET_LEN + index) = ChkSum(Count)
            Next
            mypacket(PACKET_LEN + index + 4) = CONNECTION_CHAR.C_ETX
            mypacket(PACKET_LEN + index + 5) = CONNECTION_CHAR.C_ETX

            'Convert Packet Array to MybyteBuffer Array
            ReDim MyBuffer(mypacket.Length - 1)
            ' Because MyBuffer is ByRef, the caller's variable now refers to the framed packet.
            MyBuffer = mypacket

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    '----This function check the  received packet in serial mode, return false if an error occurs
    Function GetPacket(ByRef MyBuffer() As Byte) As Boolean
        Dim counter As Integer
        Dim PacketLen As Integer
        Try
            'check packet syntax and extract the len
            If MyBuffer.Length < PACKET_LEN + 6 Then
                Return False
            End If

            ' Reads the length from offsets 2–5, and it must equal the total minus the 12 framing
            ' bytes; a 24-byte packet must declare 12.
            PacketLen = BitConverter.ToInt32(MyBuffer, 2)
            If PacketLen <> MyBuffer.Length - (PACKET_LEN + 6) Then
                Return False
            End If

            ' Shifts every byte left by 6, dropping the STX pair and length field; the ReDim
            ' Preserve then keeps only PacketLen bytes, so the checksum and ETX bytes are cut off
            ' and a 24-byte packet becomes 12 payload bytes.
            For counter = 0 To MyBuffer.Length - PACKET_LEN - 1
                MyBuffer(counter) = MyBuffer(counter + PACKET_LEN)
            Next
            'keep in MybyteBuffer only the data bytes moved above
            ReDim Preserve MyBuffer(MyBuffer.Length - (PACKET_LEN + 6) - 1)

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function


    '-----------------------------------------------------------
    '----------------------------------------------------------- CONNECTION
    '-----------------------------------------------------------
    Function InstrumentConnect() As Boolean
        ' Pushes this routine's name onto the gcNomProc name collection; ExitPoint removes the
        ' last entry, so every path must leave through ExitPoint to keep the collection balanced.
        gcNomProc.Add("MDConnection:InstrumentConnect")
        On Error GoTo ErrorHandler

        InstrumentConnect = False

        '-- Go away if actually connected
        If Instrument.Connected Then GoTo ExitPoint

        ' For Ethernet and FTP, Connected takes the transport's own result; the FTDI branch does
        ' nothing, so the function still returns True while Connected stays False.
        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
                Instrument.Connected = MDEthernet.EthConnect
                If Not Instrument.Connected Then GoTo ExitPoint
            Case CONNECTION_TYPE.FTDI
            Case CONNECTION_TYPE.FTP
                ' Connects on FTP port 21 and, on success, caches the server's current directory
                ' in g_FTPServerDir, which InstrumentSetCurrentDir compares against before
                ' changing directory.
                Instrument.Connected = FTPConnect(g_EnvironmentPref.ConnTCPIPAddress, 21, "FTP_USER", "FTP_PASSWORD")
                If Instrument.Connected Then
                    g_FTPServerDir = g_cFTP.GetCurrentDir
                Else
                    GoTo ExitPoint
                End If
        End Select

        ' Clears any stale busy flag so the file operations can start after a connect.
        Instrument.IsBusy = False

        InstrumentConnect = True

        GoTo ExitPoint
' GestError's answer picks the recovery: 1 re-runs the failing statement, 2 continues with the
' next one, and 0 falls through to ExitPoint with the result still False from the start.
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 :
        End Select

ExitPoint:
        ' A VB Collection is 1-based, so Remove(Count) drops the name added on entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    Function InstrumentDisconnect() As Boolean
        gcNomProc.Add("MDConnection:InstrumentDisconnect")
        On Error GoTo ErrorHandler

        InstrumentDisconnect = False

        ' Returns False when there is no connection to close.
        If Instrument.Connected = False Then GoTo ExitPoint

        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
                ' Both references are set to Nothing after closing, so Polling sees TCP_DOWN
                ' instead of using a closed stream.
                If Instrument.ConnProperties.TCPConn.Client IsNot Nothing Then
                    Instrument.ConnProperties.TCPConn.Client.Close()
                    Instrument.ConnProperties.TCPConn.NetStream.Close()
                    Instrument.ConnProperties.TCPConn.NetStream.Dispose()
                    Instrument.ConnProperties.TCPConn.Client = Nothing
                    Instrument.ConnProperties.TCPConn.NetStream = Nothing
                End If
                Instrument.Connected = False
                Instrument.ConnProperties.TCPLastDisconnectTickCount = System.Environment.TickCount
            Case CONNECTION_TYPE.FTDI
            Case CONNECTION_TYPE.FTP
                ' The FTP session is closed through FTPDisconnect before Connected is cleared.
                FTPDisconnect()
                Instrument.Connected = False
        End Select

        Instrument.IsBusy = False

        InstrumentDisconnect = True
        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 :
        End Select

ExitPoint:
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    '-----------------------------
    '----------------------------- Instrument Polling
    '-----------------------------
    Function Polling() As POLL_ANSW
        ' Retry budget: up to 3 ENQ sends, each followed by up to 5 waits of 300 ms, so a silent
        ' instrument yields ERR after at least about 15 × 300 = 4500 ms.
        Dim MaxTout As Integer = 3
        Dim MaxTCPPoll As Integer = 5
        Dim VData() As Byte

        If Not Instrument.Connected Then
            Polling = POLL_ANSW.NOT_CONNECTED
            GoTo ExitPoint
        End If


        ' An overlapping call returns ISPOLLING instead of sending a second ENQ on the same
        ' stream.
        If IsPolling = True Then
            Polling = POLL_ANSW.ISPOLLING
            GoTo ExitPoint
        End If

        IsPolling = True

        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
                If Instrument.ConnProperties.TCPConn.Client Is Nothing Then
                    Polling = POLL_ANSW.TCP_DOWN
                    GoTo ExitPoint
                End If
                If Instrument.ConnProperties.TCPConn.NetStream Is Nothing Then
                    Polling = POLL_ANSW.TCP_DOWN
                    GoTo ExitPoint
                End If

                'Send poll request
                Dim i, AttempCnt As Integer
                Dim vTimeOut As Integer = 300 'ms

                Try
                    While AttempCnt < MaxTout
                        AttempCnt += 1


                        ReDim VData(0)
                        VData(0) = CONNECTION_CHAR.C_ENQ
                        ' Each attempt sends a single ENQ byte and then waits for an ACK.
                        Instrument.ConnProperties.TCPConn.NetStream.WriteByte(VData(0))

                        i = 0


                        While i < MaxTCPPoll
                            i += 1

                            Call GenerateDelay(vTimeOut, False)

                            ' The link state is checked again after every delay, because
                            ' InstrumentDisconnect can clear Connected, Client and NetStream
                            ' meanwhile; without these checks, the stream access below would throw
                            ' on Nothing.
                            If Instrument.Connected = False Then
                                Polling = POLL_ANSW.NOT_CONNECTED
                                GoTo ExitPoint
                            End If

                            If Instrument.ConnProperties.TCPConn.Client Is Nothing Then
                                Polling = POLL_ANSW.TCP_DOWN
                                GoTo ExitPoint
                            End If
                            If Instrument.ConnProperties.TCPConn.NetStream Is Nothing Then
                                Polling = POLL_ANSW.TCP_DOWN
                                GoTo ExitPoint
                            End If

                            ' Takes the stream from the client again before reading, so the read
                            ' uses the stream belonging to the current Client.
                            Instrument.ConnProperties.TCPConn.NetStream = Instrument.ConnProperties.TCPConn.Client.GetStream()


                            If Instrument.ConnProperties.TCPConn.NetStream.DataAvailable Then
                                ' VData gets ReceiveBufferSize + 1 elements (a VB ReDim bound is
                                ' the upper index); only VData(0) decides the result, so a first
                                ' byte other than ACK just means waiting again, and the rest of
                                ' what was read is discarded.
                                Dim NumberOfBytesRead As Integer = Instrument.ConnProperties.TCPConn.Client.ReceiveBufferSize
                                ReDim VData(NumberOfBytesRead)

                                Instrument.ConnProperties.TCPConn.NetStream.Read(VData, 0, Instrument.ConnProperties.TCPConn.Client.ReceiveBufferSize)

                                If NumberOfBytesRead > 0 Then
                                    Select Case VData(0)
                                        Case CONNECTION_CHAR.C_ACK
                                            Polling = POLL_ANSW.OK
                                            GoTo ExitPoint
                                    End Select
                                End If
                            End If

                        End While

                    End While

                    ' Reached only when every attempt finished without an ACK; an exception skips
                    ' this line and leaves the enum's default value, NOT_CONNECTED.
                    Polling = POLL_ANSW.ERR
                Catch ex As Exception
                End Try

            Case CONNECTION_TYPE.FTDI
            Case CONNECTION_TYPE.FTP
                If g_cFTP Is Nothing Then
                    Polling = POLL_ANSW.ERR
                Else
                    ' FTP liveness is a NOOP command: any non-empty reply counts as OK, an empty
                    ' one as NOT_CONNECTED.
                    If g_cFTP.FTPCommand("NOOP" & vbCrLf) <> "" Then
                        Polling = POLL_ANSW.OK
                    Else
                        Polling = POLL_ANSW.NOT_CONNECTED
                    End If
                End If
        End Select

ExitPoint:
        ' Every path, including the early returns, clears the flag here.
        IsPolling = False

    End Function

    Function GetPollAnswDesc(ByVal PollAnsw As POLL_ANSW) As String
        Select Case PollAnsw
            Case POLL_ANSW.ERR
                GetPollAnswDesc = "Generic error"
            Case POLL_ANSW.EXCEPTION
                GetPollAnswDesc = "Generic exception"
            Case POLL_ANSW.ISPOLLING
                GetPollAnswDesc = "is polling"
            Case POLL_ANSW.NOT_CONNECTED
                GetPollAnswDesc = "instrument not connected"
            Case POLL_ANSW.TCP_DOWN
                GetPollAnswDesc = "TCP link is down"
            Case Else
                GetPollAnswDesc = "?"
        End Select
    End Function

    '-----------------------------------------------------------
    '----------------------------------------------------------- Ethernet commands
    '-----------------------------------------------------------
    'STS
    Function InstrumentSetCurrentDir(ByVal CurrentDir As FTP_SET_CURRENT_DIR) As Boolean
        gcNomProc.Add("MDConnection:InstrumentSetCurrentDir")
        On Error GoTo ErrorHandler

        InstrumentSetCurrentDir = False

        '-- Go away if not connected
        If Instrument.Connected = False Then GoTo ExitPoint

        '-- Go away if it is busy
        If Instrument.IsBusy Then GoTo ExitPoint

        ' Claims the instrument so the other file operations return at their busy check until
        ' ExitPoint clears the flag.
        Instrument.IsBusy = True

        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
                InstrumentSetCurrentDir = True
            Case CONNECTION_TYPE.FTDI
                InstrumentSetCurrentDir = True
            Case CONNECTION_TYPE.FTP
                Dim Cont As Integer
                Dim strCurrentDir As String
                ' Only HEADERS_ and RESULTS_ map to server paths; any other value leaves through
                ' ExitPoint returning False.
                Select Case CurrentDir
                    Case FTP_SET_CURRENT_DIR.HEADERS_
                        strCurrentDir = "/STS5000DATA/HEADERS"
                    Case FTP_SET_CURRENT_DIR.RESULTS_
                        strCurrentDir = "/STS5000DATA/RESULTS"
                    Case Else
                        GoTo ExitPoint
                End Select
                Cont = 0
                ' Makes up to 5 ChangeWorkingDir attempts, each verified by reading the server's
                ' directory back; if the cached directory already matches (case-insensitively,
                ' through Option Compare Text), no command is sent.
                While Not g_FTPServerDir = strCurrentDir And Cont < 5
                    g_cFTP.ChangeWorkingDir(strCurrentDir)
                    g_FTPServerDir = g_cFTP.GetCurrentDir
                    Cont = Cont + 1
                End While
                If Not g_FTPServerDir = strCurrentDir Then GoTo ExitPoint
                InstrumentSetCurrentDir = True
        End Select

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 :
        End Select

ExitPoint:
        ' Clears the busy flag on every exit.
        Instrument.IsBusy = False
        gcNomProc.Remove(gcNomProc.Count)
    End Function


    Function InstrumentResultsGetList(ByRef FileList() As MDDatabase.st_FileHeader) As Integer
        gcNomProc.Add("MDConnection:InstrumentResultsGetList")
        On Error GoTo ErrorHandler
        Dim Len As Integer
        Dim Result As Boolean
        Dim i As Integer

        InstrumentResultsGetList = 0

        '-- Go away if not connected
        If Instrument.Connected = False Then GoTo ExitPoint

        '-- Go away if it is busy
        If Instrument.IsBusy Then GoTo ExitPoint

        Instrument.IsBusy = True

        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
            Case CONNECTION_TYPE.FTDI
            Case CONNECTION_TYPE.FTP

                ' Without an FTP client the function returns 0.
                If g_cFTP Is Nothing Then GoTo ExitPoint

                Dim FileListText As String
                ' Lists the parent of the current server directory and parses it into the shared
                ' g_FTPFileList, which later calls overwrite.
                FileListText = g_cFTP.DirList("..")
                Result = FTPParseFileList(FileListText, g_FTPFileList)

                If Result Then

                    If g_FTPFileList Is Nothing Then GoTo ExitPoint

                    ' Len is the last filled index of FileList, starting at -1; with three listed
                    ' files of which two end in "sts", it goes to 0 then 1, the files get FileIdx
                    ' 1 and 2, and the function returns 2.
                    Len = -1
                    For i = g_FTPFileList.GetLowerBound(0) To g_FTPFileList.GetUpperBound(0)
                        ' Only files whose extension is "sts" (any case) are copied; others are
                        ' skipped.
                        If getExtension(g_FTPFileList(i).FileName).ToLower = "sts" Then
                            Len = Len + 1
                            ReDim Preserve FileList(Len)
                            With FileList(Len)
                                .FileIdx = Len + 1
                                .FileName = g_FTPFileList(i).FileName
                                ' A size beyond the Integer range raises an error here, which is
                                ' handled by ErrorHandler.
                                .FileLength = CType(g_FTPFileList(i).Size, Integer)
                                .FileDate = g_FTPFileList(i).DateTime
                                .FileSelected = False
                                .FileVersion = 0
                            End With
                        End If
                    Next

                    ' Returns the number of matching files; with none, it returns 0 and FileList
                    ' is left as the caller passed it.
                    InstrumentResultsGetList = Len + 1

                End If

        End Select

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 :
        End Select

ExitPoint:
        Instrument.IsBusy = False
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    Function InstrumentFilePut(ByVal FilePath As String) As Boolean
        gcNomProc.Add("MDConnection:InstrumentFilePut")
        On Error GoTo ErrorHandler

        InstrumentFilePut = False

        '-- Go away if not connected
        If Instrument.Connected = False Then GoTo ExitPoint

        '-- Go away if it is busy
        If Instrument.IsBusy Then GoTo ExitPoint

        Instrument.IsBusy = True

        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
                ' The Ethernet and FTDI branches report success without transferring anything.
                InstrumentFilePut = True
            Case CONNECTION_TYPE.FTDI
                InstrumentFilePut = True
            Case CONNECTION_TYPE.FTP

                If g_cFTP Is Nothing Then GoTo ExitPoint

                ' The remote name is getFileName's result for FilePath with ".sts" appended; the
                ' result is whatever FTPPutFile returns.
                InstrumentFilePut = g_cFTP.FTPPutFile(FilePath, getFileName(FilePath) & ".sts")

        End Select

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 :
        End Select

ExitPoint:
        Instrument.IsBusy = False
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    Function InstrumentFileGet(ByVal FileIdx As Integer, ByVal FileName As String, ByVal FileSize As Integer, ByRef FileMS As MemoryStream) As Boolean
        gcNomProc.Add("MDConnection:InstrumentFileGet")
        On Error GoTo ErrorHandler

        InstrumentFileGet = False

        '-- Go away if not connected
        If Instrument.Connected = False Then GoTo ExitPoint

        '-- Go away if it is busy
        If Instrument.IsBusy Then GoTo ExitPoint

        Instrument.IsBusy = True

        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
            Case CONNECTION_TYPE.FTDI
            Case CONNECTION_TYPE.FTP

                If g_cFTP Is Nothing Then GoTo ExitPoint

                ' Downloads in binary mode and replaces the caller's FileMS with the returned
                ' stream; Nothing means the download failed and the function returns False.
                FileMS = g_cFTP.FTPGetFile(FTPClient.cFTP.FTPTypeMode.Binary, FileName, FileSize)
                If FileMS Is Nothing Then GoTo ExitPoint

        End Select
        ' The Ethernet and FTDI branches also reach this line, returning True with FileMS
        ' unchanged.
        InstrumentFileGet = True

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 :
        End Select

ExitPoint:
        Instrument.IsBusy = False
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    Function InstrumentFileDelete(ByVal FileIdx As Integer, ByVal FileName As String, ByVal FileSize As Integer) As Boolean
        gcNomProc.Add("MDConnection:InstrumentFileDelete")
        On Error GoTo ErrorHandler

        InstrumentFileDelete = False

        '-- Go away if not connected
        If Instrument.Connected = False Then GoTo ExitPoint

        '-- Go away if it is busy
        If Instrument.IsBusy Then GoTo ExitPoint

        Instrument.IsBusy = True

        Select Case Instrument.ConnProperties.ConnectionType
            Case CONNECTION_TYPE.ETHERNET
            Case CONNECTION_TYPE.FTDI
            Case CONNECTION_TYPE.FTP

                If g_cFTP Is Nothing Then GoTo ExitPoint

                ' A failed delete returns False; the Ethernet and FTDI branches skip this and
                ' return True.
                If g_cFTP.FTPDeleteFile(FileName, FileSize) = False Then GoTo ExitPoint
        End Select

        InstrumentFileDelete = True

        GoTo ExitPoint
ErrorHandler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 :
        End Select

ExitPoint:
        Instrument.IsBusy = False
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    '-----------------------------------------------------------
    '-----------------------------------------------------------
    '----------------------------------------------------------- MODULE END
    '-----------------------------------------------------------
    '-----------------------------------------------------------
End Module
