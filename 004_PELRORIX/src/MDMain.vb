Option Compare Text

''' <summary>
''' Program start: reads the settings file from the startup folder, hands its connection values to
''' the instrument link, fills the text tables and opens the main window.
''' </summary>
Public Module MDMain

    Public Sub Main()
        Utilities.gcNomProc = New Collection

        IniMngr.OpenIniFile()
        MDConnection.Instrument.ConnProperties.ConnectionType = g_EnvironmentPref.ConnectionType
        MDConnection.Instrument.ConnProperties.IPAddress = g_EnvironmentPref.ConnTCPIPAddress
        MDConnection.Instrument.ConnProperties.PortNumber = g_EnvironmentPref.ConnTCPPortNumber
        MDConnection.Instrument.ConnProperties.PortRemoteControl = g_EnvironmentPref.ConnTCPPortRemoteControl

        ' The message tables and phase letters are Nothing until filled, and FrmMain's load
        ' translates the message tables.
        MDMessages.InitializeLanguageResources()
        STSPrint.Resources.InitializeResources()

        g_fMain = New FrmMain
        Application.Run(g_fMain)
    End Sub

End Module
