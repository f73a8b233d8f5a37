Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports FTPClient

''' <summary>
''' Each test runs cFTP against an in-process scripted server, so replies, timing and connection
''' drops are controlled from the test.
''' </summary>
Public Class FTPClientTests

    ' A scripted FTP server on 127.0.0.1 (port 0) for one session. It stops on QUIT, on a closed
    ' connection, after 10 s without a command, or when disposed.
    Private Class LoopbackServer
        Implements IDisposable
        ''' <summary>
        ''' This is the port the operating system chose for the port-0 listener; the client must
        ''' connect here.
        ''' </summary>
        Public ReadOnly Port As Integer
        ''' <summary>
        ''' Maps names to contents. LIST, RETR, STOR and DELE use it on the server thread, and tests
        ''' read it only after Wait so that the session has ended.
        ''' </summary>
        Public ReadOnly Files As New Dictionary(Of String, Byte())
        Private ReadOnly m_Greeting, m_PassReply As String
        Private ReadOnly m_Drop As Boolean
        Private ReadOnly m_DataDelay As Integer
        Private ReadOnly m_Listener As New TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly m_Thread As Thread
        ''' <summary>
        ''' Set on the server thread once a client connects, and closed from Dispose on the test
        ''' thread to break a blocked read.
        ''' </summary>
        Private m_Control As TcpClient

        ' drop: reset the connection right after the greeting. dataDelay: ms between the 150 reply
        ' and the data of LIST and RETR.
        Sub New(Optional greeting As String = "220 Ready", Optional passReply As String = "230 Logged in", Optional drop As Boolean = False, Optional dataDelay As Integer = 0)
            m_Greeting = greeting : m_PassReply = passReply : m_Drop = drop : m_DataDelay = dataDelay
            ' The listener must be started before LocalEndpoint reports the port it was given.
            m_Listener.Start()
            Port = CType(m_Listener.LocalEndpoint, IPEndPoint).Port
            ' A background thread is used so a session still blocked cannot keep the test process
            ' alive.
            m_Thread = New Thread(AddressOf Serve) With {.IsBackground = True}
            m_Thread.Start()
        End Sub

        Private Shared Sub Send(s As Stream, reply As String)
            ' FTP replies are ASCII lines ended by CRLF.
            Dim b = Encoding.ASCII.GetBytes(reply & vbCrLf)
            s.Write(b, 0, b.Length)
        End Sub

        Private Sub Serve()
            Dim data As TcpClient = Nothing
            Try
                m_Control = m_Listener.AcceptTcpClient()
                ' After 10 s with no command, ReadLine throws; the Catch below swallows it and the
                ' session ends.
                m_Control.ReceiveTimeout = 10000
                Dim s = m_Control.GetStream()
                Send(s, m_Greeting)
                If m_Drop Then
                    ' A zero linger time makes Close reset the connection instead of closing it in
                    ' order, so the client sees an abrupt drop.
                    m_Control.LingerState = New LingerOption(True, 0)
                    m_Control.Close()
                    Exit Sub
                End If
                ' Commands are read through the reader, while replies are written straight to the
                ' same stream.
                Dim reader As New StreamReader(s, Encoding.ASCII)
                Do
                    Dim line = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    ' The verb is the first space-separated word, and the argument is everything
                    ' after the single space that follows it. For example, "RETR a.sts" gives
                    ' "RETR" and "a.sts", and "PWD" gives "".
                    Dim verb = line.Split(" "c)(0).ToUpper()
                    Dim arg = If(line.Length > verb.Length, line.Substring(verb.Length + 1), "")
                    Select Case verb
                        Case "USER" : Send(s, "331 Password required")
                        Case "PASS" : Send(s, m_PassReply)
                        Case "SYST" : Send(s, "215 UNIX Type: L8")
                        Case "PWD" : Send(s, "257 ""/data"" is current directory")
                        Case "CDUP" : Send(s, "250 Directory changed")
                        Case "TYPE" : Send(s, "200 Type set")
                        Case "PASV"
                            Dim pasv As New TcpListener(IPAddress.Loopback, 0)
                            pasv.Start()
                            Dim p = CType(pasv.LocalEndpoint, IPEndPoint).Port
                            ' The port goes out as high and low bytes: for port 50000 that is 195
                            ' and 80, since 195 × 256 + 80 = 50000.
                            Send(s, String.Format("227 Entering Passive Mode (127,0,0,1,{0},{1})", p \ 256, p Mod 256))
                            ' Blocks until the client opens the data connection, before the next
                            ' command is read. The listener then stops, so each PASV serves
                            ' exactly one transfer.
                            data = pasv.AcceptTcpClient()
                            pasv.Stop()
                        Case "LIST", "RETR"
                            ' LIST ignores its argument and sends every key on its own CRLF-ended
                            ' line. RETR on a missing name throws KeyNotFoundException, which ends
                            ' the session through the Catch.
                            Dim body = If(verb = "LIST", Encoding.ASCII.GetBytes(String.Join(vbCrLf, Files.Keys) & vbCrLf), Files(arg))
                            Send(s, "150 Opening data connection")
                            ' The delay puts a gap between the 150 reply and the data; the second
                            ' half of the first test relies on it.
                            Thread.Sleep(m_DataDelay)
                            data.GetStream().Write(body, 0, body.Length)
                            ' Closing the data connection marks the end of the transfer for the
                            ' client, so the 226 reply is sent only after it.
                            data.Close()
                            Send(s, "226 Transfer complete")
                        Case "STOR"
                            Send(s, "150 Opening data connection")
                            Dim ms As New MemoryStream()
                            ' CopyTo reads until the client closes its end, so the upload is
                            ' complete before it is stored and the 226 reply is sent.
                            data.GetStream().CopyTo(ms)
                            data.Close()
                            Files(arg) = ms.ToArray()
                            Send(s, "226 Transfer complete")
                        Case "DELE"
                            Files.Remove(arg)
                            Send(s, "250 Deleted")
                        Case "QUIT"
                            Send(s, "221 Bye")
                            Exit Do
                        Case Else : Send(s, "500 Unknown command")
                    End Select
                Loop
            Catch ex As Exception
            Finally
                ' Any end of the session, whether QUIT, timeout, reset or an exception, closes
                ' both connections here.
                If data IsNot Nothing Then data.Close()
                If m_Control IsNot Nothing Then m_Control.Close()
            End Try
        End Sub

        ' Waits until the session has ended.
        Public Sub Wait()
            ' The 10 s limit lets the test go on even if the session thread is still running.
            m_Thread.Join(10000)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener makes a pending AcceptTcpClient throw, and closing the control
            ' connection breaks a pending ReadLine; both are caught in Serve before Wait joins.
            m_Listener.Stop()
            If m_Control IsNot Nothing Then m_Control.Close()
            Wait()
        End Sub
    End Class

    <Fact>
    Public Sub ConnectsListsGetsPutsAndDeletes()
        Dim upload = Path.GetTempFileName()
        ' The upload source holds known text, so the server's stored copy can be compared with it
        ' afterwards.
        File.WriteAllText(upload, "<header/>")
        Using server As New LoopbackServer()
            server.Files("a.sts") = Encoding.ASCII.GetBytes("<result/>")
            ' The constructor connects and reads the greeting, which is why FTPConnected is
            ' checked with no further call.
            Dim ftp As New cFTP(IPAddress.Loopback, server.Port)
            Assert.True(ftp.FTPConnected)
            Assert.True(ftp.IdVerify("user", "pw"))
            Assert.True(ftp.GetSystName())
            Assert.Equal("/data", ftp.GetCurrentDir())
            Assert.True(ftp.SendCDUPCommand())
            Assert.Contains("a.sts", ftp.DirList(".."))
            ' The 9 passed is the byte length of "<result/>".
            Assert.Equal("<result/>", Encoding.ASCII.GetString(ftp.FTPGetFile(cFTP.FTPTypeMode.Binary, "a.sts", 9).ToArray()))
            Assert.True(ftp.FTPPutFile(upload, "h.sts"))
            Assert.True(ftp.FTPDeleteFile("a.sts", 9))
            ftp.CloseConnection()
            Assert.False(ftp.FTPConnected)
            ' CloseConnection sends QUIT; waiting for the session to end makes sure STOR and DELE
            ' have updated Files before it is read.
            server.Wait()
            Assert.Equal("<header/>", Encoding.ASCII.GetString(server.Files("h.sts")))
            Assert.False(server.Files.ContainsKey("a.sts"))
        End Using
        File.Delete(upload)

        ' A server that sends the data half a second after its 150 reply, the 226 after the data.
        Using server As New LoopbackServer(dataDelay:=500)
            server.Files("a.sts") = Encoding.ASCII.GetBytes("<result/>")
            Dim ftp As New cFTP(IPAddress.Loopback, server.Port)
            Dim codes As New List(Of Integer)
            ' Every ErrorOccured code is collected; an empty list at the end means the late data
            ' raised no error.
            AddHandler ftp.ErrorOccured, Sub(code, msg) codes.Add(code)
            Assert.True(ftp.IdVerify("user", "pw"))
            Assert.Contains("a.sts", ftp.DirList(".."))
            Assert.Equal("<result/>", Encoding.ASCII.GetString(ftp.FTPGetFile(cFTP.FTPTypeMode.Binary, "a.sts", 9).ToArray()))
            ftp.CloseConnection()                               ' no GetSystName before it
            Assert.Empty(codes)
        End Using
    End Sub

    <Fact>
    Public Sub NotConnectedCallsReturnEmptyResults()
        Dim ftp As New cFTP(IPAddress.Loopback, 0)              ' port out of range: no connection
        Assert.False(ftp.FTPConnected)
        ' With no connection, every call returns an empty string, zero length or False rather than
        ' throwing.
        Assert.False(ftp.IdVerify("user", "pw"))
        Assert.Equal("", ftp.DirList(".."))
        Assert.Equal(0, ftp.FTPGetFile(cFTP.FTPTypeMode.Binary, "a.sts", 9).Length)
        Assert.False(ftp.FTPPutFile("a.sts", "a.sts"))
        Assert.False(ftp.FTPDeleteFile("a.sts", 9))
        Assert.Equal("", ftp.FTPCommand("NOOP"))
        ftp.CloseConnection()
    End Sub

    <Fact>
    Public Sub GreetingOtherThan220LeavesClientDisconnected()
        ' A 421 greeting is not 220, so the constructor leaves the client not connected.
        Using server As New LoopbackServer(greeting:="421 Too many users")
            Dim ftp As New cFTP(IPAddress.Loopback, server.Port)
            Assert.False(ftp.FTPConnected)
        End Using
    End Sub

    <Fact>
    Public Sub RejectedPasswordFailsLoginWithItsErrorCode()
        Using server As New LoopbackServer(passReply:="530 Login incorrect")
            Dim ftp As New cFTP(IPAddress.Loopback, server.Port)
            Dim codes As New List(Of Integer)
            AddHandler ftp.ErrorOccured, Sub(code, msg) codes.Add(code)
            Assert.False(ftp.IdVerify("user", "bad"))
            ' The rejected password is reported exactly once, as ServerRejectedPass.
            Assert.Equal({CInt(cFTP.ErrorList.ServerRejectedPass)}, codes)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteOnBrokenConnectionReportsDeleteFailure()
        Using server As New LoopbackServer(drop:=True)
            Dim ftp As New cFTP(IPAddress.Loopback, server.Port)
            Dim codes As New List(Of Integer)
            AddHandler ftp.ErrorOccured, Sub(code, msg) codes.Add(code)
            ' Waits until the server has reset the connection. The short sleep then gives the
            ' reset time to reach the client's socket before the delete tries to use it.
            server.Wait()
            Thread.Sleep(200)
            Assert.False(ftp.FTPDeleteFile("a.sts", 9))
            ' The broken link is reported only as a delete failure, with exactly one code.
            Assert.Equal({CInt(cFTP.ErrorList.FTPDeleteFileFailed)}, codes)
        End Using
    End Sub
End Class
