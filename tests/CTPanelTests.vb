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
<Collection("Program")>
Public Class CTPanelTests
    Implements IClassFixture(Of CTPanelTests.Link)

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
    ''' The main window in remote control of a stand-in of the configured model, no licence for its
    ''' serial: one link for the class, as ClientManager's reading thread outlives a quick reconnect.
    ''' </summary>
    Public NotInheritable Class Link
        Implements IDisposable

        Private ReadOnly m_Device As Global.Instrument.DeviceServer

        Public Sub New()
            Dim main As FrmMain = ProgramStart.Start()
            IniMngr.g_EnvironmentPref.ConnTCPIPAddress = "127.0.0.1"
            m_Device = New Global.Instrument.DeviceServer(IniMngr.g_EnvironmentPref.HW_STSModel, "TEST-SERIAL", 2040)
            m_Device.Start()
            For attempt = 1 To 3
                main.TCPProtocol.ConnectToDevice(True)
                main.TCPProtocol.RemoteControl(True)
                If Until(Function() main.RemoteControl AndAlso main.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE) Then Exit For
                ' The reading thread of an earlier test class's link can outlive its disconnect and take
                ' the replies: the link is made again, as a user reconnects.
                main.TCPProtocol.ConnectToDevice(False)
                Threading.Thread.Sleep(2000)
            Next
        End Sub

        ' Remote control released before the link closes, as the program's disconnect does.
        Public Sub Dispose() Implements IDisposable.Dispose
            g_fMain.TCPProtocol.RemoteControl(False)
            Until(Function() Not g_fMain.RemoteControl)
            g_fMain.TCPProtocol.ConnectToDevice(False)
            m_Device.Stop()
        End Sub
    End Class

    Public Sub New(ByVal link As Link)
        Assert.True(g_fMain.RemoteControl)
        Assert.False(g_fMain.isBaseLicenseValid)
    End Sub

    ''' <summary>A new result of the type, and the panel of moduleId opened from its plan, as a user gets there.</summary>
    Private NotInheritable Class Session
        Implements IDisposable

        Public ReadOnly Result As FrmResult
        Public ReadOnly Panel As UserControl

        Public Sub New(ByVal moduleId As MODULE_ID, ByVal panelField As String, Optional ByVal type As MD_STSPRO.RESULT_TYPE = MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
            Dim before = g_fMain.MdiChildren.OfType(Of FrmResult).ToList()
            Invoke(g_fMain, "LoadForm", type)
            Result = g_fMain.MdiChildren.OfType(Of FrmResult).Except(before).Single()
            Invoke(Result, "ManageButtonsClick", moduleId, type)
            Panel = Member(Of UserControl)(Result, panelField)
            Application.DoEvents()
        End Sub

        ''' <summary>The panel's Start handler, then messages pumped until the device is back at START.</summary>
        Public Function Run() As Boolean
            Invoke(Panel, "btnStart_Click", Panel, EventArgs.Empty)
            Return Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not g_fMain.TCPProtocol.Device.IsRunTestPressed)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Result IsNot Nothing Then
                g_fMain.CloseMDIChildrenWithoutAsk = True
                Result.Close()
                g_fMain.CloseMDIChildrenWithoutAsk = False
            End If
        End Sub
    End Class

    ' Winding resistance with the panel's defaults (0.1 ohm copper at 40 °C, 25 °C
    ' ambient, 5 A): the reading at ambient, compensated back; stored through the panel's boxes.
    <Fact>
    Public Sub CTWindingRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, "UcCTWinding")
            Assert.True(s.Run())
            Dim t As struct_CT_WINDING = s.Result.PT_MyDatabase.CT_Winding(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(5, t.MeasCurrentDC, 3)
            Assert.Equal(0.1 * 260 / 275, t.ResMeasuredRes, 4)
            Assert.Equal(0.1, t.ResCompensatedRes, 4)
        End Using
    End Sub

    ' Tap 2 appended in the header (half of tap 1: 400/1 A), the test's plan button clicked again,
    ' tap 2 chosen in the panel with 820 A typed as its primary, and run: the first run of a tap.
    Private Shared Function RunTap2(ByVal s As Session, ByVal moduleId As MODULE_ID) As Boolean
        Invoke(s.Result, "ShowHeader", False)
        Invoke(s.Result.UcCTHeader, "EventClick_mnuTaps", Member(Of ToolStripMenuItem)(s.Result.UcCTHeader, "mnuTapsAppend"), EventArgs.Empty)
        Invoke(s.Result, "ManageButtonsClick", moduleId, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Member(Of ComboBox)(s.Panel, "cmbTaps").SelectedIndex = 1
        Member(Of Ext_Controls.Ext_Textbox)(s.Panel, "txtNomIPrimary").PT_TxtValue = 820
        Return s.Run()
    End Function

    ' CT ratio by current on the new result's 800/1 A tap, the panel's 200 A; then tap 2,
    ' measured as the header's tap 2, not as the typed nominal.
    <Fact>
    Public Sub CTRatioIRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, "UcCTRatioI")
            Assert.True(s.Run())
            Dim t As struct_CT_RATIOI = s.Result.PT_MyDatabase.CT_RatioI(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(t.TestI / 800, t.MeasISecondary, 6)
            Assert.Equal(800, t.ResRatio, 3)
            Assert.True(RunTap2(s, MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE))
            Assert.Equal(400, s.Result.PT_MyDatabase.CT_RatioI.Single(Function(x) x.Tap = 2).ResRatio, 3)
        End Using
    End Sub

    ' Burden from the secondary side, the header's 20 VA at 1 A (20 ohm) at the panel's 5 A,
    ' on the range its combo shows (AC 6A, the only one).
    <Fact>
    Public Sub CTBurdenRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_BURDEN_SECONDARY_SIDE, "UcCTBurdenSS")
            ' The test picked again in the plan: its 5 A is shown in the current box, whose focus is left alone.
            Dim current = Member(Of Ext_Controls.Ext_Textbox)(s.Panel, "txtTestI")
            current.PT_TxtValue = 3
            Invoke(s.Result, "ManageButtonsClick", MODULE_ID.CT_BURDEN_SECONDARY_SIDE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
            Assert.Equal(5, current.PT_TxtValue, 3)
            Assert.False(current.ContainsFocus)
            ' The 3 V input picked, Help shows the 3 V wiring.
            Member(Of ComboBox)(s.Panel, "cmbExternalV").SelectedIndex = 1
            Dim help As String = Nothing
            ProgramStart.WithDialogs(Sub() Invoke(s.Panel, "btnHelp_Click", s.Panel, EventArgs.Empty),
                Sub(f)
                    help = CType(f, FrmHelpImage).Filename
                    f.Close()
                End Sub)
            Assert.EndsWith("CT - Burden Secondary Side 3V input.jpg", help)
            Assert.True(s.Run())
            Dim t As struct_CT_BURDEN = s.Result.PT_MyDatabase.CT_BurdenSS(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(CommonEnums.RANGE_OUTPUTS.AC_6A_, t.TestRange)
            Assert.Equal(t.TestI * 20, t.MeasVSecondary, 3)
            Assert.Equal(20, t.ResBurden, 3)
        End Using
    End Sub

    ' CT ratio by voltage on the 800/1 A tap, then on tap 2 as in the ratio-by-current test.
    <Fact>
    Public Sub CTRatioVRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, "UcCTRatioV")
            Assert.True(s.Run())
            Dim t As struct_CT_RATIOV = s.Result.PT_MyDatabase.CT_RatioV(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(t.TestV / 800, t.MeasVPrimary, 6)
            Assert.Equal(800, t.ResRatio, 3)
            Assert.True(RunTap2(s, MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE))
            Assert.Equal(400, s.Result.PT_MyDatabase.CT_RatioV.Single(Function(x) x.Tap = 2).ResRatio, 3)
        End Using
    End Sub

    ' Withstand across the header's insulation capacitance (Cn1), I = V·2πf·C.
    <Fact>
    Public Sub CTWithstandRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_VOLTAGE_WITHSTAND, "UcCTWithstand")
            Assert.True(s.Run())
            Dim db As MDDatabase.structDatabase = s.Result.PT_MyDatabase
            Dim t As struct_CT_WITHSTAND = db.CT_Withstand(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(t.TestVoltage * 2 * Math.PI * t.TestFrequency * db.CT_Header(0).Cn1, t.MeasCurrentAC, 7)
            Assert.Equal(t.TestTime, t.ResTime, 3)
        End Using
    End Sub

    ' VT side: the same test from ucVTWithstand in a VT result.
    <Fact>
    Public Sub VTWithstandRunsFromItsPanel()
        Using s As New Session(MODULE_ID.VT_VOLTAGE_WITHSTAND, "UcVTWithstand", MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER)
            ' 1800 V typed at 50 Hz, Enter, the box left: within the 2 kV range's limit, kept.
            Dim voltage = Member(Of Ext_Controls.Ext_Textbox)(s.Panel, "txtTestVoltage")
            Assert.StartsWith("200", voltage.Controls(0).Text)
            voltage.Controls(0).Text = "1800"
            Invoke(voltage.Controls(0), "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Invoke(voltage, "OnValidated", EventArgs.Empty)
            Assert.True(s.Run())
            Dim db As MDDatabase.structDatabase = s.Result.PT_MyDatabase
            Dim t As struct_CT_WITHSTAND = db.VT_Withstand(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(1800, t.TestVoltage, 3)
            ' stored as its box shows it, in tenths of a mA
            Assert.Equal(Math.Round(t.TestVoltage * 2 * Math.PI * t.TestFrequency * db.VT_Header(0).Cn1, 4), t.MeasCurrentAC, 7)
            ' Then the 500 V range chosen: its own limit caps the 1800 V.
            Dim limit = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, t.TestFrequency, False)
            Member(Of ComboBox)(s.Panel, "cmbTestRange").SelectedIndex = 2
            Assert.Equal(limit, voltage.PT_TxtMaxValue)
            Assert.Equal(limit, voltage.PT_TxtValue, 3)
        End Using
    End Sub

    ' Excitation curve in chart mode up to the panel's 200 V, below the header's 400 V /
    ' 0.05 A knee: ten points on the linear part, no knee found.
    <Fact>
    Public Sub CTExcitationRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_EXCITATION_CURVE, "UcCTExcitation")
            Assert.True(s.Run())
            Dim t As struct_CT_EXCITATION = s.Result.PT_MyDatabase.CT_Excitation(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(10, t.XValues(0).Length)
            Assert.Equal(t.TestVmax, t.YValues(0).Last(), 3)
            Assert.Equal(0.05 * t.TestVmax / 400, t.XValues(0).Last(), 6)
            Assert.False(t.ResKnee(0).KneeValid)
        End Using
    End Sub

    ' After the run: the chart exported to a .bmp file is a bitmap.
    <Fact>
    Public Sub CTExcitationExportsItsChartAsABitmap()
        Using s As New Session(MODULE_ID.CT_EXCITATION_CURVE, "UcCTExcitation")
            Assert.True(s.Run())
            Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".bmp")
            ProgramStart.WithDialogs(Sub() Invoke(s.Panel, "ExportBMP", CommonEnums.CTEXC_CURVE_MODE.CURVE_CHART_),
                Sub(f)
                    f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                    CType(f.AcceptButton, Button).PerformClick()
                End Sub)
            Assert.Equal("BM", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(file), 0, 2))
            IO.File.Delete(file)
        End Using
    End Sub

    ' Polarity by impulses on a point added to the panel's table (the device sends no values).
    ' A VT result shows the same panel, headed for VTs.
    <Fact>
    Public Sub CTPolarityRunsFromItsPanel()
        ' The headers are texts the program reads beside its exe (the test host's startup folder has none).
        g_fMain.LoadTranslations(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "en-US.resources"))
        Using s As New Session(MODULE_ID.CT_POLARITY_BY_IMPULSES, "UcCTPolarity")
            Assert.Equal("CTs - Polarity Check", Member(Of Label)(s.Panel, "lblHeader").Text)
            Invoke(s.Panel, "TableAdd_Click", s.Panel, EventArgs.Empty)
            Assert.Null(s.Result.PT_MyDatabase.CT_Polarity)
            Assert.True(s.Run())
            Assert.Single(s.Result.PT_MyDatabase.CT_Polarity(0).TestPoints)
        End Using
        Using s As New Session(MODULE_ID.VT_POLARITY_BY_IMPULSES, "UcCTPolarity", MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER)
            Assert.Equal("VTs - Polarity Check", Member(Of Label)(s.Panel, "lblHeader").Text)
        End Using
    End Sub

    ' Low-power CT at its nominal ratio: the measured ratio is the nominal one.
    <Fact>
    Public Sub CTLowPowerRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_LOW_POWER_RATIO, "UcCTLowPower")
            Assert.True(s.Run())
            Dim t As struct_CT_LOWPOWER = s.Result.PT_MyDatabase.CT_LowPower(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(t.TestI * t.NomVSecondary / t.NomIPrimary, t.MeasVSecondary, 3)
            Assert.Equal(t.NomRatio, t.ResRatio, 3)
            Assert.Equal(0, t.ResErrorPer100, 3)
        End Using
    End Sub

    ' Rogowski coil, its voltage following current and frequency; corrected to nominal it
    ' is the nominal secondary voltage.
    <Fact>
    Public Sub CTRogowskiRunsFromItsPanel()
        Using s As New Session(MODULE_ID.CT_ROGOWSKY_RATIO, "UcCTRogowski")
            ' Automatic unticked on the single test, the stability tab shown and left: still unticked.
            Dim auto = Member(Of CheckBox)(s.Panel, "chkAuto")
            Dim tabs = Member(Of TabControl)(s.Panel, "tabMeasures")
            auto.Checked = False
            tabs.SelectedIndex = 1
            Assert.True(auto.Checked)
            tabs.SelectedIndex = 0
            Assert.False(auto.Checked)
            auto.Checked = True
            Assert.True(s.Run())
            Dim t As struct_CT_ROGOWSKI = s.Result.PT_MyDatabase.CT_Rogowski(0)
            Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
            Assert.Equal(t.NomVSecondary * t.TestI / t.NomIPrimary * t.TestFrequency / t.NomFrequency, t.MeasVSecondary, 3)
            Assert.Equal(90, t.MeasVSecondaryAngle, 3)
            Assert.Equal(t.NomVSecondary, t.CorrectedVSec, 3)
        End Using
    End Sub

    ' The sampled-value capture library is Windows-only. The run goes through; the first
    ' values start the capture, whose missing library the panel's handler swallows: no capture
    ' timers run and nothing is stored.
    <Fact>
    Public Sub CTRatioIEC9CaptureEndsWithoutTheLibrary()
        Using s As New Session(MODULE_ID.CT_RATIO_POLARITY_IEC9, "UcCTRatioIEC9")
            Assert.True(s.Run())
            Assert.True(CBool(s.Panel.GetType().GetField("IsCapturing", Flags).GetValue(s.Panel)))
            Assert.False(Member(Of Windows.Forms.Timer)(s.Panel, "tmrPollingIEC9").Enabled)
            Assert.Null(s.Result.PT_MyDatabase.CT_IEC9)
        End Using
        ' an executed test handed to the panel of an added tap is shown and stored
        Using s As New Session(MODULE_ID.CT_RATIO_POLARITY_IEC9, "UcCTRatioIEC9")
            Invoke(s.Panel, "btnAddTap_Click", s.Panel, EventArgs.Empty)
            Dim update = CType(s.Result.PT_MyDatabase.CT_IEC9(0).Clone, struct_CT_IEC9)
            update.Evaluation.execution = EXECUTION_.EXECUTED_
            update.MeasIPrimary = 7
            Invoke(s.Panel, "UpdateData", update)
            Assert.Equal(7.0, s.Result.PT_MyDatabase.CT_IEC9(0).MeasIPrimary, 3)
        End Using
    End Sub

    ' Stop mid-run: the device ends the test unfinished, and the panel stores nothing.
    <Fact>
    Public Sub StoppedRunStoresNothing()
        Using s As New Session(MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, "UcCTWinding")
            Invoke(s.Panel, "btnStart_Click", s.Panel, EventArgs.Empty)
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING))
            Invoke(s.Panel, "btnStop_Click", s.Panel, EventArgs.Empty)
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not g_fMain.TCPProtocol.Device.IsRunTestPressed))
            Assert.Null(s.Result.PT_MyDatabase.CT_Winding)
        End Using
    End Sub

    ' The ALF panel has no Start; it lists the ALF rows a result holds (as the instrument
    ' writes them) when its plan row is shown, as CreateByCurrentPlan shows it.
    <Fact>
    Public Sub CTALFListsTheResultsRows()
        Using s As New Session(MODULE_ID.CT_ALF, "UcCTALF")
            Dim db As MDDatabase.structDatabase = s.Result.PT_MyDatabase
            Dim row As Integer = db.CT_TestPlan.Length - 1
            db.CT_TestPlan(row).OrdinalKey = {7}
            db.CT_ALF = {New struct_CT_ALF With {.OrdinalKey = 7, .NomALF = 20, .NomVARating = 20, .NomISecondary = 1,
                         .AlfResults = {New struct_CT_ALF_Results With {.tapnr = 1, .tapname = "Tap 1", .burdenR = 0.8, .windingR = 0.2, .alfCalc = 25.5}}}}
            Dim panel As ucCTALF = s.Panel
            panel.PT_MyData = db
            panel.PlanTestIndex = row
            panel.Init(s.Result)
            Dim grid = Member(Of DataGridView)(panel, "grdResults")
            Dim cells = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Single().Cells
            Assert.Equal("Tap 1", cells("colTap").FormattedValue)
            Assert.Equal(Utilities.FormatValue(25.5, "", 3, True), cells("colALF").FormattedValue)
        End Using
    End Sub

    ' The tap dialog opened from the CT header's tap grid (double-click) edits the tap;
    ' the knee current is typed in mA and kept in A.
    <Fact>
    Public Sub CTTapEditDialogEditsTheHeaderTap()
        Dim before = g_fMain.MdiChildren.OfType(Of FrmResult).ToList()
        Invoke(g_fMain, "LoadForm", MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Dim result As FrmResult = g_fMain.MdiChildren.OfType(Of FrmResult).Except(before).Single()
        Try
            Dim header As ucCTHeader = result.UcCTHeader
            Dim grid = Member(Of DataGridView)(header, "griCTTaps")
            ' the click that enters the first row, then the double-click
            Invoke(header, "EventRowEnter_griCTTaps", grid, New DataGridViewCellEventArgs(0, 0))
            Dim seen = ProgramStart.WithDialogs(
                Sub() Invoke(header, "EventMouseDoubleClick_griCTTaps", grid, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)),
                Sub(f)
                    Member(Of Ext_Controls.Ext_Textbox)(f, "txtCurrentKnee").PT_TxtValue = 80
                    Member(Of Button)(f, "btnOk").PerformClick()
                End Sub)
            Assert.IsType(Of FrmCTTapEdit)(seen.Single())
            Assert.Equal(0.08, header.PT_CT_HEADER.Taps(0).CurrentKnee, 6)
            Assert.Equal(800, header.PT_CT_HEADER.Taps(0).PrimaryCurrent, 6)
        Finally
            g_fMain.CloseMDIChildrenWithoutAsk = True
            result.Close()
            g_fMain.CloseMDIChildrenWithoutAsk = False
        End Try
    End Sub

End Class
