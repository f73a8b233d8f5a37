Option Compare Text

Imports System.Net.Sockets
Imports System.Text.RegularExpressions

''' <summary>
''' The links MDConnection opens to the instrument: a plain TCP socket (ETHERNET) or an FTP
''' session through 003's cFTP (FTP).
''' </summary>
Public Module MDEthernet

    Public Enum FTP_SET_CURRENT_DIR
        HEADERS_
        RESULTS_
    End Enum

    ''' <summary>
    ''' One file of an FTP listing; DateTime is the listing's own date text.
    ''' </summary>
    Public Structure st_FTPFileInfo
        Dim FileName As String
        Dim Size As Long
        Dim DateTime As String
    End Structure

    ''' <summary>
    ''' Opens the socket to ConnProperties' address and port. Polling then writes ENQ on it and
    ''' InstrumentDisconnect closes it.
    ''' </summary>
    Public Function EthConnect() As Boolean
        Try
            Instrument.ConnProperties.TCPConn.Client = New TcpClient(Instrument.ConnProperties.IPAddress, Instrument.ConnProperties.PortNumber)
            Instrument.ConnProperties.TCPConn.NetStream = Instrument.ConnProperties.TCPConn.Client.GetStream()
            Return True
        Catch ex As Exception
            Instrument.ConnProperties.TCPConn.Client = Nothing
            Instrument.ConnProperties.TCPConn.NetStream = Nothing
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Opens g_cFTP and logs in. True only when the server greeted and accepted the login.
    ''' </summary>
    Public Function FTPConnect(ByVal IP As String, ByVal Port As Integer, ByVal User As String, ByVal Password As String) As Boolean
        Try
            g_cFTP = New FTPClient.cFTP(Net.IPAddress.Parse(IP), Port)
            If g_cFTP.FTPConnected AndAlso g_cFTP.IdVerify(User, Password) Then
                ' CloseConnection reads the system name to know whether the server answers QUIT.
                g_cFTP.GetSystName()
                Return True
            End If
        Catch ex As Exception
        End Try
        FTPDisconnect()
        Return False
    End Function

    Public Sub FTPDisconnect()
        If g_cFTP Is Nothing Then Exit Sub
        g_cFTP.CloseConnection()
        g_cFTP = Nothing
    End Sub

    ' "-rw-r--r-- 1 owner group 1234 Dec 14 22:56 name" (Unix) and "12-14-26  10:56PM  1234 name"
    ' (DOS, as Windows servers list). Directories and links match neither and are left out.
    Private ReadOnly UnixLine As New Regex("^-\S{9}\s+\d+\s+\S+\s+\S+\s+(?<size>\d+)\s+(?<date>\w{3}\s+\d{1,2}\s+[\d:]{4,5})\s+(?<name>.+)$")
    Private ReadOnly DosLine As New Regex("^(?<date>\d{2}-\d{2}-\d{2,4}\s+\d{1,2}:\d{2}\s*([AP]M)?)\s+(?<size>\d+)\s+(?<name>.+)$", RegexOptions.IgnoreCase)

    ''' <summary>
    ''' Reads the files of a LIST answer into FileList. An empty text gives False and Nothing.
    ''' </summary>
    Public Function FTPParseFileList(ByVal FileListText As String, ByRef FileList() As st_FTPFileInfo) As Boolean
        Dim files As New List(Of st_FTPFileInfo)
        Dim found As Match
        Dim file As st_FTPFileInfo

        FileList = Nothing
        If String.IsNullOrEmpty(FileListText) Then Return False

        For Each line As String In FileListText.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            found = UnixLine.Match(line)
            If Not found.Success Then found = DosLine.Match(line)
            If found.Success Then
                file.FileName = found.Groups("name").Value
                file.Size = CLng(found.Groups("size").Value)
                file.DateTime = Regex.Replace(found.Groups("date").Value, "\s+", " ")
                files.Add(file)
            End If
        Next

        If files.Count > 0 Then FileList = files.ToArray
        Return True
    End Function

End Module
