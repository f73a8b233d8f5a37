' Stand-in for the test instrument, a device that is not rebuilt: its FTP server, as 003's cFTP
' talks to it. The instrument's disk is a folder (root) holding STS5000DATA/RESULTS and
' STS5000DATA/HEADERS, the folders the program changes to. Listings are Unix style; LIST and
' RETR send the data before the final reply, so cFTP finds its code when it reads, 250 ms on.

Public Class FtpServer

    Private ReadOnly m_Root As String
    Private ReadOnly m_Listener As TcpListener

    Public Sub New(ByVal root As String, ByVal port As Integer)
        m_Root = Path.GetFullPath(root)
        Directory.CreateDirectory(Path.Combine(m_Root, "STS5000DATA", "RESULTS"))
        Directory.CreateDirectory(Path.Combine(m_Root, "STS5000DATA", "HEADERS"))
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
                Dim client As TcpClient = m_Listener.AcceptTcpClient()
                Dim t As New Thread(AddressOf Session)
                t.IsBackground = True
                t.Start(client)
            End While
        Catch ex As Exception
            ' listener stopped (SocketException, or InvalidOperationException under Mono)
        End Try
    End Sub

    Private Sub Session(ByVal state As Object)
        Dim client As TcpClient = state
        Dim stream As NetworkStream = client.GetStream()
        Dim reader As New StreamReader(stream, Encoding.UTF8)
        Dim cwd As String = "/"
        Dim passive As TcpListener = Nothing

        Dim reply = Sub(text As String)
                        Dim bytes = Encoding.UTF8.GetBytes(text & vbCrLf)
                        stream.Write(bytes, 0, bytes.Length)
                    End Sub

        Try
            reply("220 Instrument FTP ready")
            While True
                Dim line As String = reader.ReadLine()
                If line Is Nothing Then Exit While
                If line.Trim() = "" Then Continue While ' cFTP's NOOP ends with two CRLFs

                Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
                Dim arg As String = If(line.Length > verb.Length, line.Substring(verb.Length + 1), "")

                Select Case verb
                    Case "USER" : reply("331 Password required")
                    Case "PASS" : reply("230 Logged in")
                    Case "SYST" : reply("215 UNIX Type: L8")
                    Case "TYPE" : reply("200 Type set to " & arg)
                    Case "NOOP" : reply("200 NOOP ok")
                    Case "PWD", "XPWD" : reply("257 """ & cwd & """ is the current directory")
                    Case "CWD", "CDUP"
                        Dim target As String = Combine(cwd, If(verb = "CDUP", "..", arg))
                        If Directory.Exists(Local(target)) Then
                            cwd = target
                            reply("250 Directory changed to " & cwd)
                        Else
                            reply("550 " & arg & ": no such directory")
                        End If
                    Case "PASV"
                        If passive IsNot Nothing Then passive.Stop()
                        passive = New TcpListener(IPAddress.Loopback, 0)
                        passive.Start()
                        Dim p As Integer = CType(passive.LocalEndpoint, IPEndPoint).Port
                        Dim ip As String = CType(client.Client.LocalEndPoint, IPEndPoint).Address.ToString().Replace("."c, ","c)
                        reply(String.Format("227 Entering Passive Mode ({0},{1},{2})", ip, p \ 256, p Mod 256))
                    Case "LIST", "NLST"
                        Dim folder As String = Local(If(arg = "" OrElse arg.StartsWith("-"), cwd, Combine(cwd, arg)))
                        Using data = OpenData(passive)
                            If data Is Nothing Then reply("425 No data connection") : Continue While
                            Dim bytes = Encoding.UTF8.GetBytes(Listing(folder, verb = "NLST"))
                            data.GetStream().Write(bytes, 0, bytes.Length)
                        End Using
                        reply("150 Here comes the directory listing" & vbCrLf & "226 Directory send OK")
                    Case "RETR"
                        Dim file As String = Local(Combine(cwd, arg))
                        Using data = OpenData(passive)
                            If data Is Nothing Then reply("425 No data connection") : Continue While
                            If Not IO.File.Exists(file) Then reply("550 " & arg & ": no such file") : Continue While
                            Dim bytes = IO.File.ReadAllBytes(file)
                            reply("125 Data connection already open; transfer starting (" & bytes.Length & " bytes)")
                            data.GetStream().Write(bytes, 0, bytes.Length)
                        End Using
                        reply("226 Transfer complete")
                    Case "STOR"
                        Dim file As String = Local(Combine(cwd, arg))
                        If Not Directory.Exists(Path.GetDirectoryName(file)) Then reply("550 " & arg & ": no such directory") : Continue While
                        reply("150 Ok to send data")
                        Using data = OpenData(passive)
                            If data Is Nothing Then reply("425 No data connection") : Continue While
                            Using target = IO.File.Create(file)
                                data.GetStream().CopyTo(target)
                            End Using
                        End Using
                        reply("226 Transfer complete")
                    Case "DELE"
                        Dim file As String = Local(Combine(cwd, arg))
                        If IO.File.Exists(file) Then
                            IO.File.Delete(file)
                            reply("250 Deleted " & arg)
                        Else
                            reply("550 " & arg & ": no such file")
                        End If
                    Case "SIZE"
                        Dim file As String = Local(Combine(cwd, arg))
                        If IO.File.Exists(file) Then reply("213 " & New FileInfo(file).Length) Else reply("550 " & arg & ": no such file")
                    Case "QUIT"
                        reply("221 Goodbye")
                        Exit While
                    Case Else
                        reply("502 " & verb & " not implemented")
                End Select
            End While
        Catch ex As IOException
            ' client gone
        Finally
            If passive IsNot Nothing Then passive.Stop()
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The data connection cFTP opened right after reading the PASV reply (waits up to 10 s).
    ''' </summary>
    Private Shared Function OpenData(ByVal passive As TcpListener) As TcpClient
        If passive Is Nothing Then Return Nothing
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        While Not passive.Pending()
            If DateTime.Now > until Then Return Nothing
            Thread.Sleep(10)
        End While
        Dim data As TcpClient = passive.AcceptTcpClient()
        passive.Stop()
        Return data
    End Function

    Private Shared Function Listing(ByVal folder As String, ByVal namesOnly As Boolean) As String
        Dim text As New StringBuilder
        If Not Directory.Exists(folder) Then Return ""
        Dim stamp = Function(t As DateTime) t.ToString("MMM dd HH:mm", Globalization.CultureInfo.InvariantCulture)
        For Each d In New DirectoryInfo(folder).GetDirectories()
            If namesOnly Then text.Append(d.Name & vbCrLf) Else text.AppendFormat("drwxr-xr-x 2 ftp ftp {0,10} {1} {2}{3}", 4096, stamp(d.LastWriteTime), d.Name, vbCrLf)
        Next
        For Each f In New DirectoryInfo(folder).GetFiles()
            If namesOnly Then text.Append(f.Name & vbCrLf) Else text.AppendFormat("-rw-r--r-- 1 ftp ftp {0,10} {1} {2}{3}", f.Length, stamp(f.LastWriteTime), f.Name, vbCrLf)
        Next
        Return text.ToString()
    End Function

    ''' <summary>
    ''' An FTP path (absolute, or relative to cwd) made absolute, with "." and ".." resolved; never above "/".
    ''' </summary>
    Private Shared Function Combine(ByVal cwd As String, ByVal path_ As String) As String
        Dim parts As New List(Of String)
        Dim full As String = If(path_.StartsWith("/"), path_, cwd & "/" & path_)
        For Each part In full.Split({"/"c, "\"c}, StringSplitOptions.RemoveEmptyEntries)
            If part = ".." Then
                If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
            ElseIf part <> "." Then
                parts.Add(part)
            End If
        Next
        Return "/" & String.Join("/", parts)
    End Function

    Private Function Local(ByVal ftpPath As String) As String
        Return Path.Combine(m_Root, ftpPath.TrimStart("/"c).Replace("/"c, Path.DirectorySeparatorChar))
    End Function

End Class
