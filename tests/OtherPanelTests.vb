Imports System.Linq
Imports System.Threading
Imports PELRORIX
Imports STSPrint
Imports STSPrint.structures

' Ground-grid, voltage-transformer, tan delta, manual and resistance tests through the program's
' ClientManager (the main window's link, after the program's start) to the instrument stand-in
' (stubs/Instrument) on 127.0.0.1:2040.
<Collection("Instrument")>
Public Class OtherPanelTests

    ' Pumps the window messages ClientManager posts with BeginInvoke until done() holds.
    Private Shared Function Until(ByVal done As Func(Of Boolean)) As Boolean
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return done()
    End Function

    ''' <summary>
    ''' The main window in remote control of a stand-in of the configured model, as Connect leaves it.
    ''' </summary>
    Private Shared Function Connect() As Global.Instrument.DeviceServer
        Dim main As FrmMain = ProgramStart.Start()
        IniMngr.g_EnvironmentPref.ConnTCPIPAddress = "127.0.0.1"
        Dim device As New Global.Instrument.DeviceServer(IniMngr.g_EnvironmentPref.HW_STSModel, "TEST-SERIAL", 2040)
        device.Start()
        main.TCPProtocol.ConnectToDevice(True)
        main.TCPProtocol.RemoteControl(True)
        Assert.True(Until(Function() main.RemoteControl AndAlso main.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE))
        Return device
    End Function

    Private Shared Sub Disconnect(ByVal device As Global.Instrument.DeviceServer)
        g_fMain.TCPProtocol.ConnectToDevice(False)
        device.Stop()
    End Sub

    ''' <summary>
    ''' Runs test (the only element of its array in db) as the panels start it, returns the last
    ''' database the device sent back once the link is back at START.
    ''' </summary>
    Private Shared Function Run(ByVal db As MDDatabase.structDatabase, ByVal moduleId As MODULE_ID, ByVal key As Integer) As MDDatabase.structDatabase
        Dim states As New List(Of ProtocolEnums.ResponseValueGetMeasure)
        Dim last As MDDatabase.structDatabase = Nothing
        g_fMain.TCPProtocol.StartTestWithIndex(db, key, moduleId,
                                               Sub(result, state, keep)
                                                   states.Add(state)
                                                   last = result
                                               End Sub, 0, 0)
        Assert.True(Until(Function() states.Contains(ProtocolEnums.ResponseValueGetMeasure.HighLight)))
        Assert.Equal(ProtocolEnums.ResponseValueGetMeasure.Running, states.First())
        Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not g_fMain.TCPProtocol.Device.IsRunTestPressed))
        Return last
    End Function

    ' Job 42: a ground grid of 2 Ω (header), probes at 10, 30, 61.8 and 90 m with the 61.8 % rule
    ' at 61.8 m; the test's nominal 2.5 Ω shows the error.
    <Fact>
    Public Sub EarthResistanceRunsThroughClientManager()
        Dim device = Connect()
        Try
            Dim ground As New MDDatabase.structDatabase
            ground.GG_Header = {New struct_GG_HEADER With {.NomResistance = 2}}
            Dim test As struct_GGEARTH_RESISTANCE = defaults.def_GGEARTHRESISTANCE.Clone
            test.OrdinalKey = 1
            test.NomResistance = 2.5
            test.ResDistance = 61.8
            test.TestCurrent = 1
            test.TestPoints = {10, 30, 61.8, 90}.Select(Function(x, k) New struct_GGEARTH With {.Number = k + 1, .Distance = x}).ToArray
            Dim db = ground.CreateDummyTest(MODULE_ID.GG_EARTHRESISTANCE, test)

            Dim earth As struct_GGEARTH_RESISTANCE = Run(db, MODULE_ID.GG_EARTHRESISTANCE, 1).GG_EarthResistance(0)
            Assert.Equal(EXECUTION_.EXECUTED_, earth.Evaluation.execution)
            Assert.All(earth.TestPoints, Sub(p) Assert.Equal(EXECUTION_.EXECUTED_, p.Evaluate.execution))
            Assert.Equal(2, earth.TestPoints(2).R, 6)
            Assert.True(earth.TestPoints(1).R < 2 AndAlso earth.TestPoints(3).R > 2)
            Assert.Equal(2, earth.ResResistance, 6)
            Assert.Equal(-20, earth.ResError100, 6)
        Finally
            Disconnect(device)
        End Try
    End Sub

End Class
