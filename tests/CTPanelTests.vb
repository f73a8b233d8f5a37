Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports PELRORIX
Imports STSPrint
Imports STSPrint.structures

' The CT test panels run as a user runs them: the program's main window, a new CT result (LoadForm,
' as the CT button makes it), the test's button in the plan (ManageButtonsClick), then the panel's
' own Start handler — the Start button itself stays hidden, as no licence is made for the stand-in's
' serial — through ClientManager to the instrument stand-in (stubs/Instrument) on 127.0.0.1:2040.
<Collection("Instrument")>
Public Class CTPanelTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ' Pumps the window messages ClientManager posts with BeginInvoke until done() holds.
    Private Shared Function Until(ByVal done As Func(Of Boolean)) As Boolean
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return done()
    End Function

    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Sub

    ' A WithEvents field is a property over a hidden field.
    Private Shared Function Member(Of T)(ByVal target As Object, ByVal name As String) As T
        Return CType(target.GetType().GetProperty(name, Flags).GetValue(target), T)
    End Function

    ''' <summary>
    ''' The main window in remote control of a stand-in of the configured model (no licence for its
    ''' serial), a new CT result and the panel of moduleId opened from the plan, as a user gets there.
    ''' </summary>
    Private NotInheritable Class Session
        Implements IDisposable

        Public ReadOnly Device As Global.Instrument.DeviceServer
        Public ReadOnly Result As FrmResult
        Public ReadOnly Panel As UserControl

        Public Sub New(ByVal moduleId As MODULE_ID, ByVal panelField As String)
            Dim main As FrmMain = ProgramStart.Start()
            IniMngr.g_EnvironmentPref.ConnTCPIPAddress = "127.0.0.1"
            Device = New Global.Instrument.DeviceServer(IniMngr.g_EnvironmentPref.HW_STSModel, "TEST-SERIAL", 2040)
            Device.Start()
            main.TCPProtocol.ConnectToDevice(True)
            main.TCPProtocol.RemoteControl(True)
            Assert.True(Until(Function() main.RemoteControl AndAlso main.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE))
            Assert.False(main.isBaseLicenseValid)

            Dim before = main.MdiChildren.OfType(Of FrmResult).ToList()
            Invoke(main, "LoadForm", MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
            Result = main.MdiChildren.OfType(Of FrmResult).Except(before).Single()
            Invoke(Result, "ManageButtonsClick", moduleId, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
            Panel = Member(Of UserControl)(Result, panelField)
            Application.DoEvents()
        End Sub

        ''' <summary>The panel's Start handler, then messages pumped until the device is back at START.</summary>
        Public Function Run() As Boolean
            Invoke(Panel, "btnStart_Click", Panel, EventArgs.Empty)
            Return Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not g_fMain.TCPProtocol.Device.IsRunTestPressed)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            g_fMain.TCPProtocol.ConnectToDevice(False)
            Device.Stop()
            If Result IsNot Nothing Then
                g_fMain.CloseMDIChildrenWithoutAsk = True
                Result.Close()
                g_fMain.CloseMDIChildrenWithoutAsk = False
            End If
        End Sub
    End Class

    ' Job 22: winding resistance with the panel's defaults (0.1 ohm copper at 40 °C, 25 °C
    ' ambient, 5 A): the reading at ambient, compensated back; stored through the panel's boxes.
    <Fact>
    Public Sub CTWindingRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, "UcCTWinding")
            Assert.True(s.Run())
            Dim t As struct_CT_WINDING = s.Result.PT_MyDatabase.CT_Winding(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(5, t.MeasCurrentDC, 3)
            Assert.Equal(0.1 * 260 / 275, t.ResMeasuredRes, 5)
            Assert.Equal(0.1, t.ResCompensatedRes, 5)
        End Using
    End Sub

End Class
