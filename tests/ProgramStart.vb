Imports System.IO
Imports PELRORIX
Imports STSPrint

''' <summary>
''' What MDMain.Main does before Application.Run, for tests: the settings are a temp copy of the
''' program's STSPRO.ini (the test host's startup folder is the SDK's), the main window is shown
''' and loaded. One program per test process: later calls return the same window. Test classes
''' that use it join the "Program" collection, which runs alone, on one thread.
''' </summary>
Friend Module ProgramStart

    ''' <summary>The settings file the program reads and saves in this test process.</summary>
    Friend IniPath As String

    Friend Function Start() As FrmMain
        If g_fMain Is Nothing Then
            Setup()
            g_fMain.Show()
            Application.DoEvents()
        End If
        Return g_fMain
    End Function

    Private Sub Setup()
        Utilities.gcNomProc = New Collection

        Dim folder = Path.Combine(Path.GetTempPath(), "pelrorix-tests-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(folder)
        IniPath = Path.Combine(folder, IniMngr._INIFILENAME)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, IniMngr._INIFILENAME), IniPath, True)
        IniMngr.g_IniFilePath = IniPath
        IniMngr.g_IniInterface = New IniInterface With {.IniPathFile = IniPath}
        If Not IniMngr.g_IniInterface.OpenIni() Then Throw New IOException("Settings not read: " & IniPath)

        MDConnection.Instrument.ConnProperties.ConnectionType = g_EnvironmentPref.ConnectionType
        MDConnection.Instrument.ConnProperties.IPAddress = g_EnvironmentPref.ConnTCPIPAddress
        MDConnection.Instrument.ConnProperties.PortNumber = g_EnvironmentPref.ConnTCPPortNumber
        MDConnection.Instrument.ConnProperties.PortRemoteControl = g_EnvironmentPref.ConnTCPPortRemoteControl

        MDMessages.InitializeLanguageResources()
        STSPrint.Resources.InitializeResources()

        ' Plant files unzip into the startup folder's Templates\temp: a temp folder here instead.
        GetType(General).GetField("DIR_UNZIP_STB").SetValue(Nothing, Path.Combine(folder, "stb") & Path.DirectorySeparatorChar)

        g_fMain = New FrmMain
    End Sub

    ''' <summary>
    ''' Runs action while a timer hands each window that opens meanwhile (dialogs, message boxes)
    ''' to answer once; answer closes or fills it as a user would. Returns the windows seen; an
    ''' answer that throws closes its window, cancels the others still open and fails the call.
    ''' </summary>
    Friend Function WithDialogs(action As Action, answer As Action(Of Form)) As List(Of Form)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim seen As New List(Of Form)
        Dim failure As Exception = Nothing
        Using timer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                           If before.Add(f) Then
                                               seen.Add(f)
                                               ' Posted, so the tick ends first: Mono fires no tick of a timer whose
                                               ' tick is running, and the answer may open a dialog of its own.
                                               f.BeginInvoke(Sub()
                                                                 Try
                                                                     answer(f)
                                                                 Catch ex As Exception
                                                                     If failure Is Nothing Then failure = ex
                                                                     ' A window whose answer is spent would wait for ever: all are cancelled.
                                                                     For Each w In seen.Where(Function(s) s.Visible).ToList()
                                                                         w.DialogResult = DialogResult.Cancel
                                                                     Next
                                                                     f.Close()
                                                                 End Try
                                                             End Sub)
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
            timer.Stop()
        End Using
        If failure IsNot Nothing Then Throw New InvalidOperationException("Answering a dialog failed", failure)
        Return seen
    End Function

End Module

''' <summary>Tests that drive the one program of the test process run one at a time, alone.</summary>
<CollectionDefinition("Program", DisableParallelization:=True)>
Public Class ProgramCollection
End Class
