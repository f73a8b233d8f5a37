' Stand-in for the test instrument, a device that is not rebuilt: a console program that serves
' what the program's link code expects of it on this machine (127.0.0.1 only): FTP with the
' results and headers folders on disk, and the framed protocol on which tests are run.
'   Instrument.exe --model STS5000 --serial 123456 [--ftp-port 21] [--port 2040] [--root folder]

Public Module Program

    Public Function Main(ByVal args() As String) As Integer
        Dim options As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To args.Length - 2 Step 2
            options(args(i).TrimStart("-"c)) = args(i + 1)
        Next

        Dim model As STSMODEL
        If Not options.ContainsKey("model") OrElse Not options.ContainsKey("serial") OrElse
           Not ParseModel(options("model"), model) Then
            Console.Error.WriteLine("Instrument.exe --model <" & String.Join("|", [Enum].GetNames(GetType(STSMODEL)).Skip(1)) &
                                    "> --serial <board serial> [--ftp-port 21] [--port 2040] [--root folder]")
            Return 2
        End If

        Dim root As String = If(options.ContainsKey("root"), options("root"), "InstrumentData")
        Dim ftp As New FtpServer(root, IntOption(options, "ftp-port", 21))
        Dim device As New DeviceServer(model, options("serial"), IntOption(options, "port", 2040))
        ftp.Start()
        device.Start()
        Console.WriteLine("Instrument {0} serial {1}: FTP 127.0.0.1:{2} ({3}), protocol 127.0.0.1:{4}",
                          model, options("serial"), ftp.Port, Path.GetFullPath(root), device.Port)
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

    ''' <summary>
    ''' A model by its name with or without the trailing underscore (STS5000 or STS5000_) or by number.
    ''' </summary>
    Public Function ParseModel(ByVal text As String, ByRef model As STSMODEL) As Boolean
        Dim name As String = text.TrimEnd("_"c) & "_"
        If [Enum].TryParse(name, True, model) OrElse [Enum].TryParse(text, True, model) Then
            Return model <> STSMODEL.NOMODEL_ AndAlso [Enum].IsDefined(GetType(STSMODEL), model)
        End If
        Return False
    End Function

    Private Function IntOption(ByVal options As Dictionary(Of String, String), ByVal name As String, ByVal value As Integer) As Integer
        If options.ContainsKey(name) Then Return CInt(options(name))
        Return value
    End Function

End Module
