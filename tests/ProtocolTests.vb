Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports PELRORIX

Public Class ProtocolTests

    ' Writes a frame into one end of a loopback connection and lets the program's reader decode
    ' it from the other end. With split, the bytes from split on follow a moment later.
    Private Shared Function ReadBack(frame As Byte(), reader As ProtocolDeviceToPC, Optional split As Integer = 0) As Boolean
        ' Port 0 lets the system pick a free port, and the real port is read back from
        ' LocalEndpoint when the client connects.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Try
            Using client As New TcpClient()
                client.Connect(IPAddress.Loopback, CType(listener.LocalEndpoint, IPEndPoint).Port)
                Using server = listener.AcceptTcpClient()
                    ' With no split, cut is the whole frame and the thread writes zero bytes; with
                    ' split 10, bytes 0 to 9 go now and the rest follows 300 ms later.
                    Dim cut As Integer = If(split > 0, split, frame.Length)
                    client.GetStream().Write(frame, 0, cut)
                    ' The rest is written on another thread because DecodeData reads the server
                    ' stream on this one. The send-side shutdown then ends the reader's stream
                    ' once the whole frame is written.
                    Dim rest As New Threading.Thread(Sub()
                                                         Threading.Thread.Sleep(If(split > 0, 300, 0))
                                                         client.GetStream().Write(frame, cut, frame.Length - cut)
                                                         client.Client.Shutdown(SocketShutdown.Send)
                                                     End Sub)
                    rest.Start()
                    Dim decoded As Boolean = reader.DecodeData(server.GetStream())
                    ' Join before returning, so the writer has finished with the client before the
                    ' Using blocks dispose it.
                    rest.Join()
                    Return decoded
                End Using
            End Using
        Finally
            ' Finally stops the listener even when DecodeData or a write throws.
            listener.Stop()
        End Try
    End Function

    <Fact>
    Public Sub SendTestFrameReadsBackAsSent()
        ' Module 2 and a data length of 0x102 put an STX into both DATA and LEN, so both get stuffed.
        Dim xml = "<a>" & New String("x"c, 248) & "</a>"
        Dim command As New ProtocolPCToDevice
        command.SendTest(STSPrint.structures.MODULE_ID.TANGENT_DELTAAUTO, xml)

        Dim reader As New ProtocolDeviceToPC
        Assert.True(ReadBack(command.DataToSend, reader))
        ' Group, type and module 2 come first, then the XML bytes unchanged: any stuffing added on
        ' send must be removed exactly by the reader.
        Dim expected As New List(Of Byte) From {ProtocolEnums.CommandGroup.Run, ProtocolEnums.CommandType.SEND_TEST, 2}
        expected.AddRange(Text.Encoding.UTF8.GetBytes(xml))
        Assert.Equal(expected.ToArray(), reader.DataMessageDestuffed)
    End Sub

    ' A reply whose header arrives in two reads (cut inside its description) is read whole.
    <Fact>
    Public Sub FrameArrivingInPartsReadsBack()
        Dim command As New ProtocolPCToDevice
        command.RunTest(2, 0)
        Dim reader As New ProtocolDeviceToPC
        ' Splitting at byte 10 makes the reader take the frame in at least two reads.
        Assert.True(ReadBack(command.DataToSend, reader, 10))
        Assert.Equal(ProtocolEnums.CommandType.RUN_TEST, CType(reader.DataMessage(1), ProtocolEnums.CommandType))
    End Sub

    <Fact>
    Public Sub FrameWithWrongLrcIsRefused()
        Dim command As New ProtocolPCToDevice
        command.RunTest(2, 0)
        ' Clone leaves the command's own buffer untouched. Flipping the lowest bit of the last
        ' byte, which the test takes as the LRC, makes the check fail.
        Dim frame = CType(command.DataToSend.Clone(), Byte())
        frame(frame.Length - 1) = frame(frame.Length - 1) Xor CByte(1)

        Dim reader As New ProtocolDeviceToPC
        Assert.False(ReadBack(frame, reader))
        Assert.Equal(ProtocolEnums.ResponseCommand.KO, reader.Responce)
    End Sub

    <Fact>
    Public Sub FileListKeepsTheFilesOfUnixAndDosListings()
        ' The listing holds one Unix and one DOS directory entry, which must be dropped. It also
        ' has one file of each style, whose names contain spaces.
        Dim listing = "drwxr-xr-x 2 ftp ftp 4096 Dec 14 22:56 HEADERS" & vbCrLf &
                      "-rw-r--r-- 1 ftp ftp 1234 Dec 14 22:56 CT bay 1 20261214225600.sts" & vbCrLf &
                      "12-14-26  10:56PM       <DIR>          RESULTS" & vbCrLf &
                      "12-14-26  10:57PM                 5678 PT 20261214225700.sts" & vbCrLf
        Dim files() As MDEthernet.st_FTPFileInfo = Nothing

        Assert.True(MDEthernet.FTPParseFileList(listing, files))
        Assert.Equal({"CT bay 1 20261214225600.sts", "PT 20261214225700.sts"}, files.Select(Function(f) f.FileName))
        Assert.Equal({1234L, 5678L}, files.Select(Function(f) f.Size))
        ' For a DOS line, the date and time columns are joined with a single space.
        Assert.Equal("12-14-26 10:57PM", files(1).DateTime)

        ' An empty listing returns False and sets files to Nothing.
        Assert.False(MDEthernet.FTPParseFileList("", files))
        Assert.Null(files)
    End Sub

End Class
