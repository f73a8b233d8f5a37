Option Explicit On
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' cFTP is a FTP Client project, most of the functions it contains are actually useful.
''' </summary>
''' <remarks>In order to use fully cFTP, you need to reference two events:
''' :ServerReplied which occurs each time the server send a reply
''' :ServerCalled which occurs every time
''' There is also two kind of function.
''' :Return a string. It's up to the user to interpret this return string. The best way
''' is to use this function from the command line window
''' :Return a boolean. All errors are evaluated by the code and if something goes wrong, reference the
''' .</remarks>
Public Class cFTP

    ''' <summary>
    ''' These delegates can be used to call asynchronously DNS requests.
    ''' This allows you to create a very responsive program with the select case function
    ''' </summary>
    ''' <param name="ar"></param>
    ''' <remarks></remarks>
    Public Delegate Sub DnsCallback(ar As IAsyncResult)

    ''' <summary>
    ''' Transferring event updates the current status in data transfer
    ''' </summary>
    ''' <param name="intTransferred"></param>
    ''' <param name="intTotalFile"></param>
    ''' <remarks></remarks>
    Public Event Transferring(intTransferred As Integer, intTotalFile As Integer)

    ' 2 buffer queues Reception and Data
    Private m_TCPClient As New TcpClient, m_NetStream As NetworkStream
    Private m_Bytes As Byte()
    Private m_BytesRec As Long

    Private m_DataStream As NetworkStream
    Private m_TCPData As New TcpClient
    Private m_ServerAddr As IPAddress

    ' Right now I only support one server
    Dim m_FTPPort As Int32 = 21, m_UserName As String, m_Pwd As String

    ' FTP response in the string
    Dim m_Connected As Boolean = False, m_FTPResponse As String
    Dim m_FTPSystName As String
    Public ReadOnly Property FTPConnected As Boolean
        Get
            Return m_Connected
        End Get
    End Property

    ''' <summary>
    ''' Use this string to return server replies.
    ''' This string will be refreshed when you look at the content.
    ''' </summary>
    ''' <value>The replies of the server. This string is cleared after reading.</value>
    ''' <returns>The replies of the server. This string is cleared after reading.</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FTPResponse() As String
        Get
            ' GetResponse appends every reply to this field, so this returns all replies since the
            ' last read and then clears them. Pasv2Port also reads the field directly.
            Dim str As String = m_FTPResponse
            m_FTPResponse = ""
            Return str
        End Get
    End Property

    Public Enum enumFTPSystType
        UNDEFINED
        WIN_CE_6
        ' others
    End Enum
    Public ReadOnly Property FTPSystType As enumFTPSystType
        Get
            ' Compares the first 10 characters of the name GetSystName stored. With no name, or a
            ' shorter one, the type is UNDEFINED.
            Dim SysType As String = Left(m_FTPSystName, 10)
            Select Case SysType
                Case "Windows_CE"
                    Return enumFTPSystType.WIN_CE_6
                Case Else
                    Return enumFTPSystType.UNDEFINED
            End Select
        End Get
    End Property


    ' Constants
    Private Const DFT_SLEEP_TIME As Integer = 250

    ' Used in some cases to specify the way data is transfered
    Public Enum FTPTypeMode As Int32
        ''' <summary>
        ''' Binary takes 1, following ASCII = 0 on the same line.
        ''' </summary>
        ASCII = 0 : Binary
    End Enum

    ''' <summary>
    ''' Lists all the codes used in FTP connections
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ErrorList
        NoError = 0
        ' 1 to 20
        OpenConnectionFailed = 1
        ConnectionClosingFailed = 2
        DirListFailed = 3
        ProtectedChannelFailed = 4
        DownloadFailed = 5
        UploadFailed = 6
        FTPCommandFailed = 7
        FTPGetFileFailed = 8
        FTPPutFileFailed = 9
        FTPGetCurrentDirFailed = 10
        FTPChangeWorkingDirFailed = 11
        FTPDeleteFileFailed = 12
        ' Between 30-130
        InvalidEntry = 30
        ServerNotValidAnswer = 31
        ServerRejectedUser = 32
        ServerRejectedPass = 33
        ServerDeniedDirList = 34
        InvalidFileLength = 35
        DownUpLoadFailure = 36
        Pasv2PortError = 37
        ResponseTimeoutExpired = 38
        ' After 9 000
        ConnectionTimeout = 9998
        UnknownError = 9999
    End Enum

    ' FTP reply codes
    Public Enum ReturnCodes
        ' 100
        RestartMarkerReplay = 110
        ServiceReadyInNNNMinutes = 120
        DataConnectionAlreadyOpen = 125
        FileStatusOkay = 150
        RequestedActionSuccessfullyCompleted = 200
        CommandNotImplemented = 202
        SystemStatus = 211
        DirectoryStatus = 212
        FileStatus = 213
        HelpMessage = 214
        NameSystemType = 215
        ServiceReady = 220
        ServiceClosing = 221
        DataConnectionOpen = 225
        RequestedFileActionSuccessful = 226
        ' PASV command answer
        EnteringPassiveMode = 227
        EnteringLongPassiveMode = 228
        EnteringExtendedPassiveMode = 229
        UserLoggedIn = 230
        UserLoggedOut = 231
        LogoutCommandNoted = 232
        RequestedFileActionOkay = 250
        PathNameCreated = 257
        UserNameOkayNeedPassword = 331
        NeedAccountForLogin = 332
        RequestedFileActionPendingFurtherInfo = 350
        ConnectionTimeout = 421
        CantOpenDataConnection = 425
        ConnectionClosed = 426
        InvalidUserNameOrPassword = 430
        RequestedHostUnavailable = 434
        RequestedActionAborted = 451
        RequestedActionNotTaken = 452
    End Enum

    ''' <summary>
    ''' Initialize the connection with a TCP handshake to the server on default port 21.
    ''' Default port FTP is 21, if a different port is used, you need to specify it.
    ''' </summary>
    ''' <param name="ServerAddr">Contain both the ip address of the server and the port used if any server listens
    ''' on a specific port.</param>
    ''' <param name="FtpPort">Optional parameter. If configured, contains the port used by the server
    ''' in the communication.</param>
    ''' <remarks>Once the two significant events were linked, you can use this function to
    ''' open a FTP connection.</remarks>
    Public Sub New(ServerAddr As IPAddress, FtpPort As Int32)
        ' Handlers can only be attached after New returns, so an ErrorOccured raised during this
        ' call reaches no handler. Check FTPConnected to learn whether the connection opened.
        OpenConnection(ServerAddr, FtpPort)
    End Sub

    ''' <summary>
    ''' Close the current FTP connection
    ''' </summary>
    ''' <remarks>Dispose() destroy any kind of communication already opened or being
    ''' used on the port.</remarks>
    Protected Sub Dispose()
        If (m_Connected = True) Then
            CloseConnection()
        End If
    End Sub

    ''' <summary>
    ''' Close the current FTP connection
    ''' </summary>
    ''' <remarks>Use CloseConnection() to close the connection,
    ''' this is the recommended way to close the connection</remarks>
    Public Sub CloseConnection()

        If (m_Connected = False) Then
            Exit Sub
        End If

        Dim strQuit As String

        ' Reset byte
        m_Bytes = Nothing
        Try
            strQuit = "QUIT" + vbCrLf
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(strQuit)

            ' Send the ftp message to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)
            RaiseEvent ServerCalled(strQuit)
            ' After the message was completely sent.
            ' The code below will retrieve the server's response to the ftp command sent.

            ' Retrieve the ftp response
            ' WINCE doesn't respond to QUIT command
            If Me.FTPSystType <> enumFTPSystType.WIN_CE_6 Then
                GetResponse()
            End If

            ' Close the connection
            m_TCPClient.Close()

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.ConnectionClosingFailed, ex.ToString)
        Finally
            ' The flag drops even when QUIT or the close fails, so every later call takes the
            ' not-connected path.
            m_Connected = False
        End Try

    End Sub

    ''' <summary>
    ''' This is the way to send any command through the FTP connection.
    ''' Each time you send a command, please send the adequate crLF at the
    ''' end of your command.
    ''' </summary>
    ''' <param name="strCommand">Message to send (placed into strCommand), keep in mind that it
    ''' should ends with 0x0D0x0A ( vbCrln convenient for that purpose).</param>
    ''' <returns>String containing the answer from the server, basicly the response is the same
    ''' as the one plunged into the response(s) event(s).</returns>
    ''' <remarks>This function actually serves as an interface between the events and the
    ''' assembly of the code. If there is a size mismatch in the return code or other
    ''' technical features, then the server probably did not understand the command sent.</remarks>
    Public Function FTPCommand(strCommand As String) As String
        FTPCommand = ""
        ' We want to return the response of the server.
        If (m_Connected = False) Then
            Exit Function
        End If
        ' CRLF is appended below, so strCommand should not end with one. The raw reply is returned
        ' without checking any code.
        Try
            ' Reset byte
            m_Bytes = Nothing
            ' Raise the event
            RaiseEvent ServerCalled(strCommand)
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(strCommand + vbCrLf)

            ' Send the ftp message to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' After the message was completely sent.
            ' The code below will retrieve the server's response to the ftp command sent.

            ' Retrieve the ftp response
            FTPCommand = GetResponse()

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.FTPCommandFailed, ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Open the socket on the server.
    ''' </summary>
    ''' <param name="ServerAddr"></param>
    ''' <param name="FtpPort"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function OpenConnection(ServerAddr As IPAddress, FtpPort As Int32) As Boolean
        ' Check port bounds
        If ((FtpPort <= 0) Or (FtpPort > 65535)) Then
            RaiseEvent ErrorOccured(ErrorList.InvalidEntry, "Port number must be between 1 and 65535.")
            ' Exit Function here returns False with m_Connected never set.
            Exit Function
        End If
        ' Set a class wide variable
        m_ServerAddr = ServerAddr
        m_FTPPort = FtpPort
        m_Connected = False
        Try
            ' Open a socket on the port and the address
            m_TCPClient.Connect(ServerAddr, FtpPort)
            ' Get stream to communicate with the server in byte mode
            m_NetStream = m_TCPClient.GetStream


            ' Retrieve the ftp response
            If ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.ServiceReady}) = "" Then
                RaiseEvent ErrorOccured(ErrorList.ServerNotValidAnswer, "The server response is not a valid opening connection answer.")
                Return False
            End If

            ' Set only after the 220 greeting, so every other public method does nothing until
            ' this point.
            m_Connected = True
            Return True
        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.OpenConnectionFailed, ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' This function allows the user to send a pair username password to a FTP server and
    ''' then get the appropriate answer (based on the return indicator).
    ''' </summary>
    ''' <param name="strID">This string contains the username used to login the server.
    ''' If the string is empty, then "anonymous" will replace it, thus allowing any anonymous
    ''' entry to the server, if the server can handle anonymous login.</param>
    ''' <param name="strPW">This string contains the password of the username used
    ''' to login the server. Remember to put an empty string (not a null one:""),
    ''' if there is no password.</param>
    ''' <returns>This function return true if the login succeeded. By succeed, the connection
    ''' is kept open (with a connection timeout of 254 seconds). 254 seconds various
    ''' from each server, however any command sent, usually before this period, is enough
    ''' to keep the connection alive.
    ''' If the login failed (wrong username, wrong password...), this function returns
    ''' false. It means that the user/admin must reenter the ftp, password and try one
    ''' more time.</returns>
    ''' <remarks>This function works the two way, it send the user and password. Remember
    ''' that several tries might result in choking the server connection and this can result
    ''' in the client being banned.</remarks>
    Public Function IdVerify(strID As String, strPW As String) As Boolean
        ' Check the connection is up
        If (m_Connected = False) Then
            Exit Function
        End If
        ' strID must not be Nothing. This method has no Try, so a stream failure reaches the
        ' caller as an exception instead of ErrorOccured.
        Dim strMsgUser As String
        ' Build string to request
        ' If the string is empty, then anonymous will replace it
        If (strID.Length = 0) Then strID = "anonymous"
        ' Then "USER " + strID + vbcrln will be sent to the server.
        strMsgUser = "USER " + strID + vbCrLf

        RaiseEvent ServerCalled(strMsgUser)

        m_Bytes = Text.Encoding.ASCII.GetBytes(strMsgUser)
        m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

        ' Only 331 is accepted after USER, so a server that logs the user in with 230 straight
        ' away is reported as rejecting the user.
        If Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.UserNameOkayNeedPassword}) = "" Then
            RaiseEvent ErrorOccured(ErrorList.ServerRejectedUser, "Server rejected USER " + strID + ".")
            Return False
        End If


        ' Then the string "PASS " + strPW +vbcrln will be sent to the server.
        strMsgUser = "PASS " + strPW + vbCrLf
        RaiseEvent ServerCalled(strMsgUser)
        m_Bytes = Text.Encoding.ASCII.GetBytes(strMsgUser)
        m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

        ' Only 230 counts as success. A 332 asking for an account ends as ServerRejectedPass.
        If (Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.UserLoggedIn}) = "") Then
            RaiseEvent ErrorOccured(ErrorList.ServerRejectedPass, "Server rejected passsword for USER " + strID + ".")
            Return False
        End If
        Return True

    End Function


    ''' <summary>
    ''' This function is called when the connection is established and made successfully.
    ''' It returns the FTP system name (if anyone knows, then this one should return something !)
    ''' into a string as the <![CDATA[m_FTPSystName]]> string.
    ''' </summary>
    ''' <returns>If a problem happens, it returns false</returns>
    ''' <remarks>In this code, SYST is expected to return the code "215" when successful.
    ''' So a call to <![CDATA[ValidateResponse(ReturnCodes.NameSystemType)]]> will
    ''' be tempted to validate the response before interpreting the string.
    ''' The return value is the full ftp string as returned by the server.
    ''' this procedure will have to extract the ftp system name from the ftp string returned by
    ''' ValidateResponse().</remarks>
    Public Function GetSystName() As Boolean
        ' Check the connection is up
        If (m_Connected = False) Then
            Exit Function
        End If
        Dim strMsgUser As String
        ' Build string to request

        strMsgUser = "SYST" + vbCrLf

        RaiseEvent ServerCalled(strMsgUser)
        m_Bytes = Text.Encoding.ASCII.GetBytes(strMsgUser)
        m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

        strMsgUser = Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.NameSystemType})
        If strMsgUser = "" Then
            Return False
        End If
        ' Keeps the text after "215 ". FTPSystType compares its first 10 characters.
        m_FTPSystName = Me.GetValueFromCode(strMsgUser, ReturnCodes.NameSystemType)
        Return True
    End Function

    ''' <summary>
    ''' Transform the PASV answer into a port
    ''' </summary>
    ''' <returns>Return the port used on the destination computer.</returns>
    ''' <remarks>The destination computer is the server itself. This function allows
    ''' you to find the port used by the server to allow a new connection to it</remarks>
    Public Function Pasv2Port() As Integer
        ' Returns 0 when not connected or on any failure. Callers in this class read from
        ' m_DataStream rather than using the returned port.
        If (m_Connected = False) Then
            Exit Function
        End If
        Try
            ' Reset byte
            m_Bytes = Nothing
            ' Request for data connection
            Dim ReqMsg As String = "PASV" + vbCrLf
            ' Raise an event to indicates what is asked
            RaiseEvent ServerCalled(ReqMsg)
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(ReqMsg)

            ' Send the ftpmessage to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' PASV cmd is strange:
            ' 1) After a few ore more connections to the server, it looks like many ports
            ' are reserved by the previous connections (not really closed). For this
            ' reason, the server cannot answer immediatly to the request and you must
            ' take some time. Supposadly after some time, the server only keeps the oldest
            ' connection open and simply closes the others.
            System.Threading.Thread.Sleep(DFT_SLEEP_TIME)

            ' Retrieve the ftp response
            ' Correct answer should come in the format (h1,h2,h3,h4,p1,p2)

            If (Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.EnteringPassiveMode}) = "") Then
                RaiseEvent ErrorOccured(ErrorList.Pasv2PortError, "Server didn't accept the entering passive mode command.")
                ' Leaving here returns 0 and opens no new data connection, so m_TCPData and
                ' m_DataStream still refer to whatever was opened before.
                Exit Try
            End If
            Dim strPort As String
            Dim Pos1 As Integer
            Dim Pos2 As Integer
            Dim strAddr As String

            ' m_FTPResponse holds every reply appended since it was last read, not just the PASV
            ' reply, so this parse relies on the 227 line being the latest text holding a ',' and
            ' a ')'.
            strPort = m_FTPResponse
            ' Extract the last 16 bytes
            Pos1 = strPort.LastIndexOf(",")
            Pos2 = strPort.LastIndexOf(")")
            Pasv2Port = CInt(strPort.Substring(Pos1 + 1, Pos2 - Pos1 - 1))
            ' Must go one step backward for the next part
            strAddr = strPort.Substring(1, Pos1 - 1)
            ' Extract the 16 bytes before
            Pos2 = Pos1
            Pos1 = strAddr.LastIndexOf(",")
            ' The address part was cut from index 1, so positions in strAddr sit one below the
            ' same characters in strPort, hence the extra 1 in the length. For "227 Entering
            ' Passive Mode (192,168,1,5,19,137)" the low byte is 137, the high byte 19, and the
            ' port is 19 * 256 + 137 = 5001.
            Pasv2Port = 256 * CInt(strAddr.Substring(Pos1 + 1, Pos2 - Pos1 - 2)) + Pasv2Port
            ' Open a socket on the port and the address
            m_TCPData = New TcpClient(m_ServerAddr.ToString, Pasv2Port)
            ' Change the default buffer size
            m_TCPData.ReceiveBufferSize = 16384
            ' Get stream to communicate with the server in byte mode
            m_DataStream = m_TCPData.GetStream
        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.Pasv2PortError, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' This function gets the Current Working Directory (CWD) from the server and returns it
    ''' into the string <c>strCurrentDir</c>
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>This function should work indifferently with full string receiption with the
    ''' string "259 '^' is current directory." or with the string "259 ^"</remarks>
    Public Function GetCurrentDir() As String

        ' Check the connection is open.
        If (m_Connected = False) Then
            Return ""
        End If

        ' Request for current directory
        Try
            Dim ReqMsg As String = "PWD" + vbCrLf
            ' Raise an event to indicates what is asked
            RaiseEvent ServerCalled(ReqMsg)
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(ReqMsg)

            ' Send the ftp message to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' Retrieve the ftp response
            ReqMsg = Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.PathNameCreated})
            If ReqMsg = "" Then
                RaiseEvent ErrorOccured(ErrorList.FTPGetCurrentDirFailed, "PWD command failed.")
                Return ""
            End If

            ' If values are returned (result other than ""), extract the string between '"'
            ReqMsg = Me.GetValueFromCode(ReqMsg, ReturnCodes.PathNameCreated)
            ' "257 "/pub" is current directory" gives /pub. With no pair of quotes, or with empty
            ' quotes, the result is "".
            Dim Pos1 As Int32 = ReqMsg.IndexOf("""")
            If Pos1 > -1 Then
                Pos1 += 1
                Dim Pos2 As Int32 = ReqMsg.IndexOf("""", Pos1)
                If Pos2 > Pos1 Then
                    Return ReqMsg.Substring(Pos1, Pos2 - Pos1)
                End If
            End If
            Return ""

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.FTPGetCurrentDirFailed, ex.ToString)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' This function send a string to the server that request a directory listing (LIST command).
    ''' Secondly, it gets the answers. There the answers can have 2 parts:
    ''' - Command answer
    ''' - Directory listing in multi-lines string.
    ''' Because there are 2 possible answers, each one has got to be compiled and checked.
    ''' For this purpose, please call GetResponse() to evaluate what is in the answer buffer
    ''' </summary>
    ''' <param name="cDirectory"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DirList(Optional cDirectory As String = "..") As String
        Dim ByteStream As New MemoryStream

        ' Check the connection is open.
        If (m_Connected = False) Then
            Return ""
        End If
        Try
            ' Request for data connection
            Pasv2Port()

            Dim ReqMsg As String
            ' Request for directory listing
            If (cDirectory = "..") Then
                ReqMsg = "LIST" + vbCrLf
            Else
                ReqMsg = "LIST " + cDirectory + vbCrLf
            End If
            RaiseEvent ServerCalled(ReqMsg)

            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(ReqMsg)
            ' Send the ftpmessage to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' LIST cmd is strange:
            ' 1) After a few ore more connections to the server, it looks like many ports
            ' are reserved by the previous connections (not really closed). For this
            ' reason, the server cannot answer immediatly to the request and you must
            ' take some time. Supposadly after some time, the server only keeps the oldest
            ' connection open and simply closes the others.
            System.Threading.Thread.Sleep(DFT_SLEEP_TIME)

            ' Detect return codes. 150 and 125 are the preliminary replies before the listing is
            ' sent; a 226 that arrives after the listing is read with the next command's reply.
            If Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.FileStatusOkay, ReturnCodes.DataConnectionAlreadyOpen, ReturnCodes.RequestedFileActionSuccessful}) = "" Then
                RaiseEvent ErrorOccured(ErrorList.ServerDeniedDirList, "Server denied DirListCommand.")
                Return ""
            End If
            ByteStream = Me.GetFileInfo()
            ' Big strings are returned by transforming the memory stream
            DirList = System.Text.Encoding.ASCII.GetString(ByteStream.ToArray, 0, ByteStream.Length)

            Return DirList

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.DirListFailed, ex.ToString)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' This function will allow to change the working directory of the user while in its client
    ''' session. Like for every other function, the server needs a CR at least
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>This function does not really brings something unles an encapsulation
    ''' of a command. It allow everyone to have a cookbook reading way to make this like
    ''' a real conversation between the server and the client.</remarks>
    Public Function SendCDUPCommand() As Boolean
        ' Check the connection is open.
        If (m_Connected = False) Then
            Exit Function
        End If

        ' Request for data connection
        Try
            Dim ReqMsg As String = "CDUP" + vbCrLf
            ' Raise an event to indicates what is asked
            RaiseEvent ServerCalled(ReqMsg)
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(ReqMsg)

            ' Send the ftpmessage to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' CDUP counts 200, 250 or 226 as success.
            If (Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.RequestedActionSuccessfullyCompleted, ReturnCodes.RequestedFileActionOkay, ReturnCodes.RequestedFileActionSuccessful}) = "") Then
                RaiseEvent ErrorOccured(ErrorList.FTPChangeWorkingDirFailed, "CWD command failed.")
                Return False
            End If
            Return True

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.FTPChangeWorkingDirFailed, ex.ToString)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' This function allows to change the working directory in the current user session
    ''' </summary>
    ''' <param name="cDirectory">This variable points to the dirctory to use once the command ended</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeWorkingDir(cDirectory As String) As Boolean
        ' Check the connection is open.
        If (m_Connected = False) Then
            Exit Function
        End If

        ' Request for data connection
        Try
            Dim ReqMsg As String = "CWD " + cDirectory + vbCrLf
            ' Raise an event to indicates what is asked
            RaiseEvent ServerCalled(ReqMsg)
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(ReqMsg)

            ' Send the ftpmessage to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' CWD counts 250 or 226 as success.
            If (Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.RequestedFileActionOkay, ReturnCodes.RequestedFileActionSuccessful}) = "") Then
                RaiseEvent ErrorOccured(ErrorList.FTPChangeWorkingDirFailed, "CWD command failed.")
                Return False
            End If
            Return True

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.FTPChangeWorkingDirFailed, ex.ToString)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' This function return a bytestream containing the file to be downloaded.
    ''' </summary>
    ''' <param name="TypeMode">Should be ASCII or Binary.</param>
    ''' <param name="strFN">Name and path of file to be downloaded.</param>
    ''' <returns>Returns a memory stream containing the file</returns>
    ''' <remarks>Even if ASCII mode could be used, it only allows <c>plain text</c> handling.
    ''' So the string should be passed the proper encoding to avoid it silently erases extended
    ''' characters (and possibly injects many <c>unknown</c> or garbage characters that can damage
    ''' your byte content</remarks>
    Public Function FTPGetFile(TypeMode As FTPTypeMode, strFN As String, intSize As Int64) As MemoryStream
        ' Change the type
        Dim Msg As String
        Dim MyStream As New MemoryStream

        ' Check the connection is open.
        If (m_Connected = False) Then
            ' Not connected returns an empty stream, whereas every failure below returns Nothing.
            Return MyStream
        End If

        Try
            Select Case TypeMode
                Case FTPTypeMode.ASCII
                    Msg = "TYPE A" + vbCrLf
                Case FTPTypeMode.Binary
                    Msg = "TYPE I" + vbCrLf
                Case Else
                    RaiseEvent ErrorOccured(ErrorList.UnknownError, "Type mode not defined.")
                    Return Nothing
            End Select

            RaiseEvent ServerCalled(Msg)

            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(Msg)

            ' Send the ftp message to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' TYPE counts 200, 250 or 226 as success.
            If Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.RequestedActionSuccessfullyCompleted, ReturnCodes.RequestedFileActionOkay, ReturnCodes.RequestedFileActionSuccessful}) = "" Then
                RaiseEvent ErrorOccured(ErrorList.DownUpLoadFailure, "Transfer failure.")
                Return Nothing
            End If

            ' Request for data connection
            Pasv2Port()
            Msg = "RETR " + strFN + vbCrLf
            RaiseEvent ServerCalled(Msg)

            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(Msg)

            ' Send the ftpmessage to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' RETR cmd is strange:
            ' 1) After a few ore more connections to the server, it looks like many ports
            ' are reserved by the previous connections (not really closed). For this
            ' reason, the server cannot answer immediatly to the request and you must
            ' take some time. Supposadly after some time, the server only keeps the oldest
            ' connection open and simply closes the others.
            System.Threading.Thread.Sleep(DFT_SLEEP_TIME)


            ' 150 is accepted here because it is the preliminary reply before data is sent. A 226
            ' that arrives after the data is not validated and is read with the next command's reply.
            If (Me.ValidateResponse(New List(Of ReturnCodes) From
                {
                    ReturnCodes.FileStatusOkay,
                    ReturnCodes.DataConnectionAlreadyOpen,
                    ReturnCodes.RequestedActionSuccessfullyCompleted,
                    ReturnCodes.RequestedFileActionOkay,
                    ReturnCodes.RequestedFileActionSuccessful
                }) = "") Then
                RaiseEvent ErrorOccured(ErrorList.DownUpLoadFailure, "Transfer failure.")
                Return Nothing
            End If

            ' intSize is the expected byte count. 0 reads until the data connection has nothing
            ' buffered.
            Return GetFileInfo(intSize)
        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.FTPGetFileFailed, ex.ToString)
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Send a file to the ftp server
    ''' </summary>
    ''' <param name="FilePath">Complete path of the file to transmit</param>
    ''' <param name="FileName">Name of the file to transmit</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FTPPutFile(FilePath As String, FileName As String) As Boolean
        ' Change the type (ASCII/Binary)
        Dim Msg As String
        Dim ByteStream As New MemoryStream
        Dim strFile As FileStream

        ' Check the connection is open.
        If (m_Connected = False) Then
            Exit Function
        End If

        Try
            Msg = "TYPE I" + vbCrLf
            RaiseEvent ServerCalled(Msg)
            m_Bytes = Text.Encoding.ASCII.GetBytes(Msg)
            ' The TYPE reply is not read here. It stays on the socket and is read by the
            ' GetResponse inside Pasv2Port along with the 227 reply. The line scan in
            ' ValidateResponse and the last-comma parse still find the 227.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)
            ' Ok so a new port has been choosen
            Pasv2Port()
            ' Request for source file

            ' Delay is added here because this is the second TCP connection
            ' to make.
            System.Threading.Thread.Sleep(DFT_SLEEP_TIME)

            Msg = "STOR " + FileName + vbCrLf
            RaiseEvent ServerCalled(Msg)
            m_Bytes = Text.Encoding.ASCII.GetBytes(Msg)
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)
            ' STOR cmd is the same as RETR cmd is strange:
            ' 1) After a few or more connections to the server, it looks like many ports
            ' are reserved by the previous connections (not really closed). For this
            ' reason, the server cannot answer immediatly to the request and you must
            ' take some time. Supposadly after some time, the server only keeps the oldest
            ' connection open and simply closes the others.
            System.Threading.Thread.Sleep(DFT_SLEEP_TIME)

            ' 150 is accepted here because it is the preliminary reply before data is sent. The
            ' 226 completion is checked after the data connection is closed.
            If (Me.ValidateResponse(New List(Of ReturnCodes) From
                {
                    ReturnCodes.FileStatusOkay,
                    ReturnCodes.DataConnectionAlreadyOpen,
                    ReturnCodes.RequestedActionSuccessfullyCompleted,
                    ReturnCodes.RequestedFileActionOkay,
                    ReturnCodes.RequestedFileActionSuccessful
                }) = "") Then
                RaiseEvent ErrorOccured(ErrorList.UploadFailed, "Upload failed.")
                Return False
            End If

            ' Create a byte buffer
            ReDim m_Bytes(CInt(FileLen(FilePath)))
            ' Read the file and write it to the memory stream
            ' We need to do that because NetworkStream does not
            ' handle properly Microsoft.VisualBasic.FileSystem.FileOpen
            strFile = File.OpenRead(FilePath)
            m_BytesRec = strFile.Read(m_Bytes, 0, FileLen(FilePath))
            ByteStream.Write(m_Bytes, 0, m_Bytes.Length - 1)
            ByteStream.WriteTo(m_DataStream)
            ' Send the file to the connected ftp server.
            ' Note that connection closure will raise a timeout error
            m_DataStream.Close()
            m_TCPData.Close()
            ByteStream.Close()
            strFile.Close()

            ' Extract the result
            If (Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.RequestedFileActionSuccessful}) = "") Then
                RaiseEvent ErrorOccured(ErrorList.UploadFailed, "Transfer failure.")
                Return False
            End If
            Return True

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.UploadFailed, ex.ToString)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Delete a file on the ftp server
    ''' </summary>
    ''' <param name="strFile"></param>
    ''' <param name="intSize"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FTPDeleteFile(strFile As String, intSize As Int64) As Boolean
        FTPDeleteFile = False
        ' Check the connection is open.
        If (m_Connected = False) Then
            Exit Function
        End If

        Try
            Dim ReqMsg As String = "DELE " + strFile + vbCrLf
            ' Raise an event to indicates what is asked
            RaiseEvent ServerCalled(ReqMsg)
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(ReqMsg)

            ' Send the ftpmessage to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)

            ' Get status
            If (Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.RequestedActionSuccessfullyCompleted, ReturnCodes.RequestedFileActionSuccessful, ReturnCodes.RequestedFileActionOkay}) = "") Then
                RaiseEvent ErrorOccured(ErrorList.FTPDeleteFileFailed, "An error occured while deleting file " + strFile)
                Return False
            End If
            Return True

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.FTPDeleteFileFailed, ex.ToString)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Get a file status on the ftp server
    ''' </summary>
    ''' <param name="strFN"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FTPGetFileDetails(strFN As String) As String
        Dim ByteStream As New MemoryStream
        ' Used in response analysis
        FTPGetFileDetails = ""

        ' Check the connection is open.
        If (m_Connected = False) Then
            Exit Function
        End If


        ' Here is a good example of interactive command line
        Try
            ' Set command to request information before opening next channel
            ' Request for data connection
            Pasv2Port()

            Dim ReqMsg As String = "LIST " + strFN + vbCrLf
            ' Raise an event to indicates what is asked
            RaiseEvent ServerCalled(ReqMsg)
            ' Translate the passed message into ASCII and store it as a Byte array.
            m_Bytes = Text.Encoding.ASCII.GetBytes(ReqMsg)

            ' Send the ftpmessage to the connected ftp server.
            m_NetStream.Write(m_Bytes, 0, m_Bytes.Length)


            ' The data is read before the control reply is checked, so the string is returned even
            ' when the 150 check below fails.
            ByteStream = Me.GetFileInfo()
            ' Big strings are returned by transforming the memory stream
            FTPGetFileDetails = System.Text.Encoding.ASCII.GetString(ByteStream.ToArray, 0, ByteStream.Length)


            ' Only 150 is sought here. A 226 that arrives later is not validated and is read with
            ' the next command's reply.
            If (Me.ValidateResponse(New List(Of ReturnCodes) From {ReturnCodes.FileStatusOkay}) = "") Then
                RaiseEvent ErrorOccured(ErrorList.ServerDeniedDirList, "Server denied DirListCommand.")
            End If
        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.DirListFailed, ex.ToString)
        End Try
    End Function


    ''' <summary>
    ''' Wait for a response from an ftp server
    ''' </summary>
    ''' <param name="Timeout">Define the waiting timeout</param>
    ''' <returns>The response in string format</returns>
    ''' <remarks></remarks>
    Private Function GetResponse(Optional Timeout As Int32 = 3000) As String
        Dim strResponse As String = ""
        Dim StartTick As Int32
        ' Reset response
        StartTick = Environment.TickCount
        ' Wait for available data stream
        If (m_NetStream.DataAvailable = False) Then
            Do While m_NetStream.DataAvailable = False
                Threading.Thread.Sleep(100)
                If Environment.TickCount - StartTick > Timeout Then
                    Exit Do
                End If
            Loop
        End If
        ' If no data available at this point, it timed out
        If m_NetStream.DataAvailable Then
            ' Read the response data
            Do
                ' ReDim gives ReceiveBufferSize + 1 elements, one more than is read. Reading stops
                ' as soon as nothing more is buffered, and bytes arriving later are left for the
                ' next GetResponse.
                ReDim m_Bytes(m_TCPClient.ReceiveBufferSize)
                ' Read only up to the maximum size used to create the byte array.
                m_BytesRec = m_NetStream.Read(m_Bytes, 0, m_TCPClient.ReceiveBufferSize)
                strResponse &= Text.Encoding.ASCII.GetString(m_Bytes, 0, CInt(m_BytesRec))
            Loop While (m_NetStream.DataAvailable = True)

            If strResponse.Length > 0 Then
                RaiseEvent ServerReplied(strResponse)
            End If
        Else
            RaiseEvent ErrorOccured(ErrorList.ResponseTimeoutExpired, "Response timeout expired.")
        End If
        ' Appended even when empty after a timeout. The buffer only shrinks when FTPResponse is
        ' read.
        m_FTPResponse = m_FTPResponse + strResponse
        Return strResponse
    End Function

    ''' <summary>
    ''' This function is absolutely fundamental
    ''' It reads the response from the server and analyses it.
    ''' If a code entered into the string CodeList is returned,
    ''' then the response received is directly sent to the caller else it returns a null string.
    ''' This function also detects the connection timeout response code 421 and raises
    ''' an error accordingly.
    ''' </summary>
    ''' <param name="CodeList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidateResponse(CodeList As List(Of ReturnCodes)) As String
        Dim Code As ReturnCodes
        Dim index As Integer
        Dim strResponse As String = GetResponse()
        ' Need to detect here if nothing has been returned or if the connection timeout
        ' Return an error if found
        If Trim(strResponse) = "" Then Return ""
        ' CRLF is collapsed before lone LF is replaced, so a CRLF pair yields one line break
        ' rather than an empty line between two.
        strResponse = strResponse.Replace(vbCrLf, vbCr)
        strResponse = strResponse.Replace(vbLf, vbCr)
        Dim Answer() As String = Split(strResponse, vbCr)
        For index = Answer.GetLowerBound(0) To Answer.GetUpperBound(0)
            Answer(index) = Trim(Answer(index))
            ' Lines of three characters or fewer, including blanks left by the split, are skipped.
            If Answer(index).Length > 3 Then
                For Each Code In CodeList
                    If Val(Answer(index).Substring(0, 3)) = Code Then
                        ' The whole normalized response is returned, not only the matching line,
                        ' with CR as its only line separator.
                        Return strResponse
                    End If
                    ' A 421 line ends the scan with an error only when no earlier line carried an
                    ' accepted code. With an empty CodeList, no line is examined for 421.
                    If Val(Answer(index).Substring(0, 3)) = ReturnCodes.ConnectionTimeout Then
                        RaiseEvent ErrorOccured(ErrorList.ConnectionTimeout, "Connection timeout.")
                        Return ""
                    End If
                Next
            End If
        Next
        ' "" means either no reply within the timeout or no accepted code. Callers cannot tell
        ' these apart from the return value.
        Return ""
    End Function

    ''' <summary>
    ''' This is an extremely useful function that scan a line of the server response code
    ''' and return the code found in the code line.
    ''' </summary>
    ''' <param name="Response"></param>
    ''' <param name="MyCode"></param>
    ''' <returns></returns>
    ''' <remarks>This function note that the code looking for is enumerated in the
    ''' enum type <b>ReturnCodes</b></remarks>
    Private Function GetValueFromCode(Response As String, MyCode As ReturnCodes) As String
        Dim index As Integer
        GetValueFromCode = ""
        ' This function returns the value corresponding to the MyCode entry (Directory Name for instance)
        Response = Response.Replace(vbCrLf, vbCr)
        Response = Response.Replace(vbLf, vbCr)
        Dim Answer() As String = Split(Response, vbCr)
        If Answer Is Nothing Then
            Exit Function
        End If

        For index = Answer.GetLowerBound(0) To Answer.GetUpperBound(0)
            Answer(index) = Trim(Answer(index))
            ' The code is read before the length is checked, so a line shorter than three
            ' characters that comes before the match throws. The split leaves an empty entry after
            ' a trailing CR. Skipping four characters drops the code and its separator: "215 UNIX
            ' Type: L8" gives "UNIX Type: L8".
            If (Val(Answer(index).Substring(0, 3)) = MyCode) AndAlso (Answer(index).Length > 4) Then
                Return Answer(index).Substring(4, Answer(index).Length - 4)
            End If
        Next
        Return ""
    End Function


    ''' <summary>
    ''' This event is called each time a reply from the server is detected
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ServerReplied(ServerReply As String)

    ''' <summary>
    ''' This event is called each time the client send a command to the server
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ServerCalled(CallMsg As String)

    ''' <summary>
    ''' This event is called each time an error occurs.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ErrorOccured(ErrorCode As Int32, ErrMessage As String)

    ' Read the data connection into a memory stream and close it
    Private Function GetFileInfo(Optional BytesWillRec As Int64 = 0) As MemoryStream
        Dim ByteStream As New MemoryStream
        Dim Counter As Int64

        ' Check the expected length
        If BytesWillRec < 0 Then
            ' A negative length returns an empty stream without reading from the data connection.
            RaiseEvent ErrorOccured(ErrorList.InvalidFileLength, "Invalid file length.")
            Return ByteStream
        End If

        'if BytesWillRec=0, data reception until the end of file
        Try
            ' Getting first bulk
            ReDim m_Bytes(m_TCPData.ReceiveBufferSize)
            ' The first Read blocks until data arrives or the server closes the connection.
            m_BytesRec = m_DataStream.Read(m_Bytes, 0, m_TCPData.ReceiveBufferSize)
            ByteStream.Write(m_Bytes, 0, CInt(m_BytesRec))
            ' Count the number of bytes transferred
            Counter = m_BytesRec

            ' After every bulk, raise the transferring event
            RaiseEvent Transferring(Counter, BytesWillRec)

            ' Loops until file is completed.
            If BytesWillRec = 0 Then
                ' With no expected size, the loop ends the first time no bytes are buffered. The
                ' 100 ms sleep between reads gives the server time to refill the buffer.
                Do While m_DataStream.DataAvailable
                    ReDim m_Bytes(m_TCPData.ReceiveBufferSize)
                    ' The next line throws an exception if timeout
                    m_BytesRec = m_DataStream.Read(m_Bytes, 0, m_TCPData.ReceiveBufferSize)
                    ByteStream.Write(m_Bytes, 0, CInt(m_BytesRec))
                    Counter += m_BytesRec
                    Threading.Thread.Sleep(100)
                    ' DoEvents runs pending Windows Forms messages between chunks, so UI event
                    ' handlers can run during the transfer.
                    Application.DoEvents()
                Loop
            Else
                ' With a known size, reads go on until at least BytesWillRec bytes have arrived.
                ' Read blocks while waiting.
                Do While Counter < BytesWillRec
                    ReDim m_Bytes(m_TCPData.ReceiveBufferSize)
                    ' The next line throws an exception if timeout
                    m_BytesRec = m_DataStream.Read(m_Bytes, 0, m_TCPData.ReceiveBufferSize)
                    ByteStream.Write(m_Bytes, 0, CInt(m_BytesRec))
                    Counter += m_BytesRec
                    Threading.Thread.Sleep(100)
                    Application.DoEvents()
                Loop

            End If

            ' Each transfer uses its own data connection. The next one comes from Pasv2Port.
            m_TCPData.Close()
            Return ByteStream

        Catch ex As Exception
            RaiseEvent ErrorOccured(ErrorList.DownloadFailed, ex.ToString)
        End Try
        Return ByteStream

    End Function

End Class
