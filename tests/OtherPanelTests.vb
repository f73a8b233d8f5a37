Imports System.Linq
Imports System.Reflection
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
        If Not Until(Function() main.RemoteControl AndAlso main.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE) Then
            Disconnect(device)
            Assert.Fail("no remote control")
        End If
        Return device
    End Function

    Private Shared Sub Disconnect(ByVal device As Global.Instrument.DeviceServer)
        ' as the main window disconnects: remote control off, the link closes on the device's answer
        g_fMain.TCPProtocol.RemoteControl(False)
        Until(Function() Not g_fMain.TCPProtocol.CheckComunication() AndAlso Not g_fMain.RemoteControl)
        device.Stop()
    End Sub

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Call_(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Function

    ''' <summary>
    ''' A new result of resultType (LoadForm, as its AddNew button makes it), its header typed by
    ''' header, and the panel of moduleId opened from the plan (ManageButtonsClick, as the test's
    ''' button does), its values set by setup as a user types them. Then the panel's own Start
    ''' handler (its Start button stays hidden without a licence) and the messages pumped until the
    ''' link is back at START. Returns the result's database.
    ''' </summary>
    Private Shared Function RunPanel(ByVal resultType As MD_STSPRO.RESULT_TYPE, ByVal moduleId As MODULE_ID, ByVal panelName As String,
                                     ByVal setup As Action(Of Control), Optional ByVal check As Action(Of Control) = Nothing,
                                     Optional ByVal header As Action(Of FrmResult) = Nothing) As MDDatabase.structDatabase
        Dim device = Connect()
        Dim result As FrmResult = Nothing
        Try
            Dim before = g_fMain.MdiChildren.OfType(Of FrmResult).ToList()
            Call_(g_fMain, "LoadForm", resultType)
            result = g_fMain.MdiChildren.OfType(Of FrmResult).Except(before).Single()
            If header IsNot Nothing Then header(result)
            Call_(result, "ManageButtonsClick", moduleId, resultType)
            Dim panel As Control = result.GetType().GetProperty(panelName, Flags).GetValue(result)
            Application.DoEvents()
            If setup IsNot Nothing Then setup(panel)
            Call_(panel, "btnStart_Click", panel, EventArgs.Empty)
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.IsRunTestPressed))
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not g_fMain.TCPProtocol.Device.IsRunTestPressed))
            Application.DoEvents()
            If check IsNot Nothing Then check(panel)
            Return result.PT_MyDatabase
        Finally
            Disconnect(device)
            If result IsNot Nothing Then
                g_fMain.CloseMDIChildrenWithoutAsk = True
                result.Close()
                g_fMain.CloseMDIChildrenWithoutAsk = False
            End If
        End Try
    End Function

    ' A value typed into a textbox of the panel.
    Private Shared Sub Type(ByVal panel As Control, ByVal name As String, ByVal value As Double)
        CType(panel.Controls.Find(name, True).Single(), Ext_Controls.Ext_Textbox).PT_TxtValue = value
    End Sub

    ' VT burden, the test voltage across a burden rated 25 VA at power factor 0.8. The executed
    ' test handed back to the panel (UpdateData) with another secondary voltage is shown and kept.
    <Fact>
    Public Sub VTBurdenRunsFromItsPanel()
        Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER, MODULE_ID.VT_BURDEN, "UcVTBurden",
                          Sub(p)
                              Type(p, "txtVARating", 25)
                              Type(p, "txtPowerFactor", 0.8)
                          End Sub,
                          Sub(p)
                              Dim again = CType(p.FindForm(), FrmResult).PT_MyDatabase.VT_Burden(0)
                              again.MeasVSecondary = 57.7
                              Call_(p, "UpdateData", again)
                              Assert.Equal(57.7, CType(p.Controls.Find("txtMeasVSecondary", True).Single(), Ext_Controls.Ext_Textbox).PT_TxtValue, 3)
                          End Sub)
        Dim t = db.VT_Burden(0)
        Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
        Assert.Equal(25, t.ResBurden, 6)
        Assert.Equal(0.8, t.ResPowerFactor, 6)
        Assert.Equal(57.7, t.MeasVSecondary, 3)
    End Sub

    ' Micro-ohm resistance of a circuit breaker, the panel's test current through its nominal.
    <Fact>
    Public Sub ResistanceRunsFromItsPanel()
        Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER, MODULE_ID.CB_RESISTANCE, "UcResistance",
                          Sub(p) Type(p, "txtNomResistance", 0.002))
        Dim t = db.CB_Resistance(0)
        Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
        Assert.Equal(0.002, t.ResMeasuredRes, 9)
        Assert.Equal(t.TestI, t.MeasCurrentDC, 9)
    End Sub

    ' Electronic VT ratio through the VT header's windings.
    <Fact>
    Public Sub VTRatioElectronicRunsFromItsPanel()
        ' Then Line-Line typed on a new plain ratio test: the electronic one, shown again, keeps its own type.
        Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER, MODULE_ID.VT_RATIO_ELECTRONICS, "UcVTRatio", Nothing,
                          Sub(p)
                              Call_(p.FindForm(), "ManageButtonsClick", MODULE_ID.VT_RATIO, MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER)
                              Dim prim = CType(p.Controls.Find("cmbNomVPrimType", True).Single(), ComboBox)
                              prim.SelectedIndex = 1
                              Call_(p.FindForm(), "ShowUC", 0, 0, False)
                              Assert.Equal(0, prim.SelectedIndex)
                          End Sub)
        Dim t = db.VT_RatioElec(0)
        Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
        Assert.True(t.MeasVSecondary > 0)
        Assert.Equal(t.MeasVPrimary / t.MeasVSecondary, t.ResRatio, 9)
    End Sub

    ' Tan delta on the test added to the panel's table, at the nominal capacitance and
    ' dissipation factor it carries; a stand-alone tan delta result keeps it as the panel saves it
    ' (SaveOnlyCurrentChange, as on leaving the panel).
    <Fact>
    Public Sub TanDeltaRunsFromItsPanel()
        Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.TANDELTA, MODULE_ID.TANGENT_DELTAAUTO, "UcTANDeltaAuto",
                          Sub(p) Call_(p, "TestTableAdd_Click", p, EventArgs.Empty),
                          Sub(p) Call_(p, "SaveOnlyCurrentChange"))
        Dim test = db.TAN_DELTAAUTO(0).Tests(0)
        Dim d = test.TestDetails(0)
        Assert.Equal(EXECUTION_.EXECUTED_, d.Evaluation.execution)
        Assert.True(test.Cnom > 0 AndAlso d.Voltage > 0)
        Assert.Equal(test.Cnom, d.Cp, 15)
        Assert.Equal(test.DFNom, d.Td, 9)
        Assert.Equal(d.Voltage * 2 * Math.PI * d.Frequency * d.Cp * Math.Sqrt(1 + d.Td * d.Td), d.Iout, 9)
    End Sub

    ' A manual measure on the first output at the 2 typed as its value, read back on the
    ' first input; kept as the panel saves it (SaveOnlyCurrentChange, as on leaving the panel).
    <Fact>
    Public Sub ManualMeasureRunsFromItsPanel()
        Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.MANUAL_MEASURES, MODULE_ID.MANUAL_MEASURE, "UcManMeasures",
                          Sub(p)
                              Dim o = CType(p.Controls.Find("cmbOutput", True).Single(), ComboBox)
                              o.SelectedIndex = 1
                              Call_(p, "rcmbOutput_Validated", o, EventArgs.Empty)
                              Type(p, "txtOutputValue", 2)
                          End Sub,
                          Sub(p) Call_(p, "SaveOnlyCurrentChange"))
        Dim t = db.Man_Measure(0)
        Assert.Equal(EXECUTION_.EXECUTED_, t.Evaluation.execution)
        Assert.Equal(2, t.TestSettings.OutputValue, 9)
        Assert.Equal(2, t.Measures.Last().Meas1.value, 9)
    End Sub

    ' The sampled-value capture library is Windows-only. The VT run goes through; the
    ' first values start the capture, whose missing library the panel's handler swallows: no
    ' capture timers run and nothing is stored. A voltage typed then keeps to the chosen range.
    <Fact>
    Public Sub VTRatioIEC9CaptureEndsWithoutTheLibrary()
        Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER, MODULE_ID.VT_RATIO_POLARITY_IEC9, "UcVTRatioIEC9", Nothing,
                          Sub(p)
                              Assert.True(CBool(p.GetType().GetField("IsCapturing", Flags).GetValue(p)))
                              Assert.False(CType(p.GetType().GetProperty("tmrPollingIEC9", Flags).GetValue(p), Windows.Forms.Timer).Enabled)
                              ' Then the 500 V range chosen and 800 V typed: that range's limit caps it.
                              CType(p.Controls.Find("cmbTestRange", True).Single(), ComboBox).SelectedIndex = 2
                              Dim v = CType(p.Controls.Find("txtTestV", True).Single(), Ext_Controls.Ext_Textbox)
                              Dim f = CType(p.Controls.Find("txtTestFrequency", True).Single(), Ext_Controls.Ext_Textbox).PT_TxtValue
                              v.PT_TxtValue = 800
                              Call_(v, "OnValidated", EventArgs.Empty)
                              Assert.Equal(ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, f, False), v.PT_TxtValue, 3)
                          End Sub)
        Assert.Null(db.VT_IEC9)
    End Sub

    ' Wenner spacings of 2, 4 and 8 m on the soil the 1.5 Ω typed into the ground-grid header
    ' stands for, ρ = 2π·2·1.5 = 18.85 Ω·m (its box keeps one decimal). The spacings come with the
    ' panel's template for a new test (its point menu stays disabled); the panel shows the result and
    ' stores it under its plan row.
    <Fact>
    Public Sub SoilResistivityRunsFromItsPanel()
        ProgramStart.Start() ' which sets the templates
        Dim template = defaults.def_GGSOILRESISTIVITY
        defaults.def_GGSOILRESISTIVITY.TestPoints = {2, 4, 8}.Select(Function(a, k) New struct_GGSOIL With {.Number = k + 1, .Distance = a}).ToArray
        Try
            Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.GROUND_GRID, MODULE_ID.GG_SOILRESISTIVITY, "UcGGSoilResistivity", Nothing,
                              Sub(p) Assert.Equal(2 * Math.PI * 2 * 1.5, CType(p.Controls.Find("txtResSoilResistivity", True).Single(), Ext_Controls.Ext_Textbox).PT_TxtValue, 1),
                              Sub(r) r.UcGGHeader.txtResistance.PT_TxtValue = 1.5)
            Dim soil As struct_GGSOIL_RESISTIVITY = db.GG_SoilResistivity.Single()
            Assert.Equal(soil.OrdinalKey, db.GG_TestPlan.Single().OrdinalKey.Single())
            Assert.Equal(EXECUTION_.EXECUTED_, soil.Evaluation.execution)
            Assert.Equal(2 * Math.PI * 2 * 1.5, soil.ResResistivity, 1)
            Assert.Equal({1.5, 0.75, 0.375}, soil.TestPoints.Select(Function(t) Math.Round(t.R, 3)))
        Finally
            defaults.def_GGSOILRESISTIVITY = template
        End Try
    End Sub

    ' A ground grid of 2.4 Ω typed into its header, probes at 10, 20, 30 and 40 m with the
    ' panel's template for a new test (its point menu stays disabled), the resistance read at 30.9 m
    ' (the electrode at 50 m): the panel shows the result and stores it under its plan row.
    <Fact>
    Public Sub EarthResistanceRunsFromItsPanel()
        ProgramStart.Start() ' which sets the templates
        Dim template = defaults.def_GGEARTHRESISTANCE
        defaults.def_GGEARTHRESISTANCE.ResDistance = 30.9
        defaults.def_GGEARTHRESISTANCE.TestPoints = {10, 20, 30, 40}.Select(Function(x, k) New struct_GGEARTH With {.Number = k + 1, .Distance = x}).ToArray
        Try
            Dim db = RunPanel(MD_STSPRO.RESULT_TYPE.GROUND_GRID, MODULE_ID.GG_EARTHRESISTANCE, "UcGGEarthResistance", Nothing,
                              Sub(p) Assert.Equal(2.446, CType(p.Controls.Find("txtResistance", True).Single(), Ext_Controls.Ext_Textbox).PT_TxtValue, 3),
                              Sub(r) r.UcGGHeader.txtResistance.PT_TxtValue = 2.4)
            Dim earth As struct_GGEARTH_RESISTANCE = db.GG_EarthResistance.Single()
            Assert.Equal(earth.OrdinalKey, db.GG_TestPlan.Single().OrdinalKey.Single())
            Assert.Equal(EXECUTION_.EXECUTED_, earth.Evaluation.execution)
            Assert.All(earth.TestPoints, Sub(p) Assert.Equal(EXECUTION_.EXECUTED_, p.Evaluate.execution))
            Assert.Equal({0.12, 1.52, 2.32, 3.72}, earth.TestPoints.Select(Function(p) Math.Round(p.R, 2)))
            Assert.Equal(2.446, earth.ResResistance, 3)
        Finally
            defaults.def_GGEARTHRESISTANCE = template
        End Try
    End Sub

    ' A soil resistivity and an earth resistance test added to a new ground grid's plan from their
    ' panels, then removed there: neither the test nor its plan row is kept.
    <Fact>
    Public Sub GroundGridTestsRemovedFromTheirPanelsLeaveThePlan()
        ProgramStart.Start()
        For Each item In {Tuple.Create(MODULE_ID.GG_SOILRESISTIVITY, "UcGGSoilResistivity"), Tuple.Create(MODULE_ID.GG_EARTHRESISTANCE, "UcGGEarthResistance")}
            Dim before = g_fMain.MdiChildren.OfType(Of FrmResult).ToList()
            Call_(g_fMain, "LoadForm", MD_STSPRO.RESULT_TYPE.GROUND_GRID)
            Dim result = g_fMain.MdiChildren.OfType(Of FrmResult).Except(before).Single()
            Try
                Call_(result, "ManageButtonsClick", item.Item1, MD_STSPRO.RESULT_TYPE.GROUND_GRID)
                Dim panel As Control = result.GetType().GetProperty(item.Item2, Flags).GetValue(result)
                Call_(panel, "btnAddTap_Click", Nothing, EventArgs.Empty)
                Assert.Single(result.PT_MyDatabase.GG_TestPlan.Single().OrdinalKey)
                Call_(panel, "btnRemoveTap_Click", Nothing, EventArgs.Empty)
                Assert.Empty(result.PT_MyDatabase.GG_TestPlan)
                Assert.Null(result.PT_MyDatabase.GetFirstTest(item.Item1))
            Finally
                g_fMain.CloseMDIChildrenWithoutAsk = True
                result.Close()
                g_fMain.CloseMDIChildrenWithoutAsk = False
            End Try
        Next
    End Sub

End Class
