Imports System.IO
Imports PELRORIX
Imports STSPrint

''' <summary>
''' What MDMain.Main does before Application.Run, for tests: the settings are a temp copy of the
''' program's STSPRO.ini (the test host's startup folder is the SDK's), the main window is shown
''' and loaded. One program per test process: later calls return the same window.
''' </summary>
Friend Module ProgramStart

    ''' <summary>The settings file the program reads and saves in this test process.</summary>
    Friend IniPath As String

    Friend Function Start() As FrmMain
        If g_fMain IsNot Nothing AndAlso Not g_fMain.IsDisposed Then Return g_fMain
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

        g_fMain = New FrmMain
        g_fMain.Show()
        Application.DoEvents()
        Return g_fMain
    End Function

    ''' <summary>
    ''' Runs action while a timer hands each window that opens meanwhile (dialogs, message boxes)
    ''' to answer once; answer closes or fills it as a user would. Returns the windows seen.
    ''' </summary>
    Friend Function WithDialogs(action As Action, answer As Action(Of Form)) As List(Of Form)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim seen As New List(Of Form)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                           If before.Add(f) Then
                                               seen.Add(f)
                                               answer(f)
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
            timer.Stop()
        End Using
        Return seen
    End Function

End Module
