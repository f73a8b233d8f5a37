Imports System.IO
Imports System.Linq
Imports System.Threading
Imports PELRORIX
Imports STSPrint
Imports STSPrint.structures

' Run alone: ClientManager's window messages and cFTP's DoEvents must not meet other tests' controls.
<CollectionDefinition("Instrument", DisableParallelization:=True)>
Public Class InstrumentCollection
End Class

' The program's own link code against the instrument stand-in (stubs/Instrument), started in
' this process on 127.0.0.1.
<Collection("Instrument")>
Public Class InstrumentTests

    ' Pumps the window messages ClientManager posts with BeginInvoke until done() holds.
    Private Shared Function Until(ByVal done As Func(Of Boolean)) As Boolean
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return done()
    End Function

    ' CT ratio by current, as ucCTRatioI starts it: remote control, GET_MODEL, then StartTest runs
    ' SetType, GoToTest, SendTest, RunTest, GET_MEASURE until HighLight, ExitTest and ExitType.
    ' ClientManager connects to port 2040 as its code fixes it.
    <Fact>
    Public Sub CTRatioRunsThroughClientManager()
        IniMngr.g_EnvironmentPref.ConnTCPIPAddress = "127.0.0.1"
        Dim device As New Global.Instrument.DeviceServer(CommonEnums.STSMODEL.STS5000_, "TEST-SERIAL", 2040)
        device.Start()
        Dim previous As FrmMain = g_fMain
        g_fMain = New FrmMain
        Dim handle As IntPtr = g_fMain.Handle
        Dim link As New ClientManager
        Dim states As New List(Of ProtocolEnums.ResponseValueGetMeasure)
        Dim last As struct_CT_RATIOI = Nothing
        Try
            link.ConnectToDevice(True)
            link.RemoteControl(True)
            Assert.True(Until(Function() link.Device.HWInfo.HW_XWB115xx IsNot Nothing))
            Assert.Equal("TEST-SERIAL", link.Device.HWInfo.HW_XWB115xx(0).BoardNum)

            ' a 400/5 A tap; the test's nominal ratio says 80.8, so the ratio error shows
            Dim db As New MDDatabase.structDatabase
            db.CT_Header = {New struct_CT_HEADER With {.SecondaryCurrent = 5, .Taps = {New struct_CTTAP With {.Number = 1, .PrimaryCurrent = 400}}}}
            db.CT_RatioI = {New struct_CT_RATIOI With {.OrdinalKey = 1, .Tap = 1, .NomIPrimary = 404, .NomISecondary = 5, .NomIRatio = 80.8, .TestI = 100}}
            link.StartTest(db, 1, MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE,
                           Sub(result, state, keep)
                               states.Add(state)
                               last = result.CT_RatioI(0)
                           End Sub)

            Assert.True(Until(Function() states.Contains(ProtocolEnums.ResponseValueGetMeasure.HighLight)))
            Assert.Equal(ProtocolEnums.ResponseValueGetMeasure.Running, states.First())
            Assert.Equal(100, last.MeasIPrimary, 6)
            Assert.Equal(1.25, last.MeasISecondary, 6)
            Assert.Equal(80, last.ResRatio, 6)
            Assert.Equal(-0.990099, last.ResErrorPer100, 5)
            Assert.Equal(EXECUTION_.EXECUTED_, last.Evaluation.execution)
            Assert.True(Until(Function() link.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not link.Device.IsRunTestPressed))
        Finally
            link.ConnectToDevice(False)
            device.Stop()
            g_fMain.Dispose()
            g_fMain = previous
        End Try
    End Sub

    ' Stop pressed while no test runs: the link is fine, so the error says the device's state.
    <Fact>
    Public Sub StopWithoutARunningTestReportsTheDeviceState()
        IniMngr.g_EnvironmentPref.ConnTCPIPAddress = "127.0.0.1"
        Dim device As New Global.Instrument.DeviceServer(CommonEnums.STSMODEL.STS5000_, "TEST-SERIAL", 2040)
        device.Start()
        Dim previous As FrmMain = g_fMain
        g_fMain = New FrmMain
        Dim handle As IntPtr = g_fMain.Handle
        Dim link As New ClientManager
        Dim codes As New List(Of ProtocolEnums.ErrorProtocol)
        AddHandler link.EventError, Sub(code, command) codes.Add(code)
        Try
            link.ConnectToDevice(True)
            link.RemoteControl(True)
            Assert.True(Until(Function() link.Device.HWInfo.HW_XWB115xx IsNot Nothing))
            link.StopTestPlan()
            Assert.True(Until(Function() codes.Count > 0))
            Assert.Equal(ProtocolEnums.ErrorProtocol.ERROR_DEVICE_IS_RUNNING, codes.Single())
        Finally
            link.ConnectToDevice(False)
            device.Stop()
            g_fMain.Dispose()
            g_fMain = previous
        End Try
    End Sub

    ' Results download, header upload and delete as MDConnection does them over FTP (the
    ' connection itself through FTPConnect, since InstrumentConnect fixes port 21).
    <Fact>
    Public Sub ResultFilesGoThroughMDConnection()
        Dim root As String = Path.Combine(Path.GetTempPath(), "instrument-" & Guid.NewGuid().ToString("N"))
        Dim ftp As New Global.Instrument.FtpServer(root, 0)
        Dim cwd As String = Environment.CurrentDirectory
        ftp.Start()
        Try
            Dim result As String = Path.Combine(root, "STS5000DATA", "RESULTS", "CT bay 1 20261214225600.sts")
            File.WriteAllText(result, "<STS_RESULT_DB />")
            Utilities.gcNomProc = New Collection
            MDConnection.Instrument.ConnProperties.ConnectionType = IniMngr.CONNECTION_TYPE.FTP
            MDConnection.Instrument.Connected = MDEthernet.FTPConnect("127.0.0.1", ftp.Port, "FTP_USER", "FTP_PASSWORD")
            Assert.True(MDConnection.Instrument.Connected)
            g_FTPServerDir = g_cFTP.GetCurrentDir

            ' GetFileName cuts the folder at a backslash only, so the header goes by its bare name
            Environment.CurrentDirectory = root
            File.WriteAllText("CT bay 2", "<STS_RESULT_DB />")
            Assert.True(InstrumentSetCurrentDir(MDEthernet.FTP_SET_CURRENT_DIR.HEADERS_))
            Assert.True(InstrumentFilePut("CT bay 2"))
            Assert.True(File.Exists(Path.Combine(root, "STS5000DATA", "HEADERS", "CT bay 2.sts")))

            Assert.True(InstrumentSetCurrentDir(MDEthernet.FTP_SET_CURRENT_DIR.RESULTS_))
            Dim files() As MDDatabase.st_FileHeader = Nothing
            Assert.Equal(1, InstrumentResultsGetList(files))
            Dim data As MemoryStream = Nothing
            Assert.True(InstrumentFileGet(files(0).FileIdx, files(0).FileName, files(0).FileLength, data))
            Assert.Equal("<STS_RESULT_DB />", Text.Encoding.UTF8.GetString(data.ToArray()))
            Assert.True(InstrumentFileDelete(files(0).FileIdx, files(0).FileName, files(0).FileLength))
            Assert.False(File.Exists(result))
        Finally
            Environment.CurrentDirectory = cwd
            InstrumentDisconnect()
            ftp.Stop()
            Directory.Delete(root, True)
        End Try
    End Sub

End Class
