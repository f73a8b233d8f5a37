Option Compare Text

''' <summary>
''' Program-wide objects: the main window, the FTP session to the instrument and the callbacks
''' ClientManager hands results to.
''' </summary>
Public Module MDGlobal

    Public g_fMain As FrmMain

    ''' <summary>
    ''' Made by FTPConnect, released by FTPDisconnect.
    ''' </summary>
    Public g_cFTP As FTPClient.cFTP
    ''' <summary>
    ''' The server's working directory as last read with PWD.
    ''' </summary>
    Public g_FTPServerDir As String = ""
    ''' <summary>
    ''' The last listing read by FTPParseFileList.
    ''' </summary>
    Public g_FTPFileList() As MDEthernet.st_FTPFileInfo

    ''' <summary>
    ''' A panel's callback for each GET_MEASURE reply carrying values.
    ''' </summary>
    Public Delegate Sub DelegateEventDeviceValues(ByVal Database As MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)

    ''' <summary>
    ''' Called when the instrument accepts RUN_TEST during a plan: the test now running.
    ''' </summary>
    Public Delegate Sub DelegateEventGoToTest(ByVal OrdinalKey As Integer, ByVal Type As RESULT_TYPE)

End Module
