Imports System.Reflection
Imports System.Threading
Imports PELRORIX
Imports STSPrint
Imports STSPrint.structures

' The power-transformer test panels run as a user runs them, against the instrument stand-in
' (stubs/Instrument) on 127.0.0.1:2040: the main window's link (CTPanelTests.Link: remote
' control, GET_MODEL), a new PT object from the program's defaults, the test's button in the
' result window, then the panel's own Start handler (the Start button itself stays hidden behind
' the licence check, which no test gets past).
<Collection("Program")>
Public Class PTPanelTests
    Implements IClassFixture(Of CTPanelTests.Link)

    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase

    Public Sub New(ByVal link As CTPanelTests.Link)
        Assert.True(g_fMain.RemoteControl)
        Assert.False(g_fMain.isBaseLicenseValid)
    End Sub

    Private Shared Function Until(ByVal done As Func(Of Boolean)) As Boolean
        Dim limit As DateTime = DateTime.Now.AddSeconds(30)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return done()
    End Function

    Private Shared Function [Call](ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Function

    ''' <summary>
    ''' A new PT result window (as the New PT button makes it) with the test of moduleId added to
    ''' its plan.
    ''' </summary>
    Private Class Bench
        Implements IDisposable
        Public Result As FrmResult
        ' Leaving a panel's test value validates it, which asks before resetting results: No
        ' (then OK to any other message), as a user keeping the results answers.
        Private ReadOnly Answer As New System.Windows.Forms.Timer With {.Interval = 200}

        ' header, when given, changes the new PT's header; the PT is then opened again from its
        ' database, as a saved .sts opens.
        Public Sub New(ByVal moduleId As MODULE_ID, Optional ByVal header As Func(Of struct_PT_HEADER, struct_PT_HEADER) = Nothing)
            AddHandler Answer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                            Dim buttons = box.Controls.OfType(Of Button)()
                                            If buttons.Any(Function(b) b.Text = "No") Then buttons.First(Function(b) b.Text = "No").PerformClick() Else buttons.First().PerformClick()
                                        Next
                                    End Sub
            Answer.Start()
            Dim before = g_fMain.MdiChildren.ToList()
            [Call](g_fMain, "LoadForm", MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER)
            Result = g_fMain.MdiChildren.OfType(Of FrmResult).Single(Function(f) Not before.Contains(f))
            Application.DoEvents()
            If header IsNot Nothing Then
                Dim db = Result.PT_MyDatabase
                db.PT_Header(0) = header(db.PT_Header(0))
                Close()
                Result = New FrmResult With {.TestType = MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER, .PT_MyDatabase = db, .MdiParent = g_fMain}
                Result.Show()
                Application.DoEvents()
            End If
            [Call](Result, "ManageButtonsClick", moduleId, MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER)
            Application.DoEvents()
        End Sub

        Public Function Panel(ByVal name As String) As Control
            Return Result.Controls.Find(name, True).Single()
        End Function

        ' The panel's Start handler, then window messages until the device is back at rest.
        Public Sub Start(ByVal panel As Control)
            [Call](panel, "btnStart_Click", panel, EventArgs.Empty)
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING))
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not g_fMain.TCPProtocol.Device.IsRunTestPressed))
            Application.DoEvents()
        End Sub

        Private Sub Close()
            g_fMain.CloseMDIChildrenWithoutAsk = True
            Result.Close()
            g_fMain.CloseMDIChildrenWithoutAsk = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            Answer.Dispose()
        End Sub
    End Class

    ' The required end-to-end run: a three-phase automatic winding resistance on the HV side of
    ' the default PT (YN, RWindHV 1 ohm): each phase winding measures 1 ohm (two measures a phase); the
    ' result window keeps the values, and the waves (zip archives read back through the panel's
    ' own Decompress) give R = V / I once the current has settled.
    <Fact>
    Public Sub WindingAutoRunsThroughClientManager()
        Using bench As New Bench(MODULE_ID.PT_WINDING_RESISTANCE_AUTO)
            Dim panel = bench.Panel("UcPTWindingAuto")
            bench.Start(panel)

            Dim stored = bench.Result.PT_MyDatabase.PT_WindingAuto
            Assert.NotNull(stored)
            Dim test = stored(0)
            Assert.Equal(6, test.Measures.Length)
            For Each m In test.Measures
                Assert.Equal(EXECUTION_.EXECUTED_, m.Evaluate.execution)
                Dim r As Double = 1.0
                Assert.Equal(test.TestI, m.IDC, 6)
                Assert.Equal(r, m.Rmeas, 6)
                Assert.Equal(General.CorrectResultsWithTemperature(r, test.Material, test.TempAmbientTemp, test.TempReferenceTemp, test.TempType), m.Rcomp, 6)
                Assert.Equal(m.Rcomp - m.Rnom, m.ErrorR, 6)
                Dim v() As Byte = CType([Call](panel, "Decompress", m.WaveVoltageValues), Byte())
                Dim i() As Byte = CType([Call](panel, "Decompress", m.WaveCurrentValues), Byte())
                Dim last As Integer = v.Length - 4
                Assert.Equal(r, BitConverter.ToInt32(v, last) / BitConverter.ToInt32(i, last), 3)
            Next
        End Using
    End Sub

    ' A PT with an on-load tap changer on HV (three taps, their own winding resistances): with
    ' the tap changer driven from tap 1 (STCS) and the test current typed again, the first measure
    ' of each phase runs the taps up and measures tap 1's resistance; its current wave carries the
    ' tap change, and the Up graph's Manage times opens the timing shifting dialog with a curve a
    ' phase, whose markers OK keeps in the measure.
    <Fact>
    Public Sub WindingAutoTapChangeShowsInTheTimingShiftingDialog()
        Dim oltc = Function(h As struct_PT_HEADER)
                       h.OLTCpresent = True
                       h.OLTCside = PT_WINDING_SIDE.HV_
                       h.OLTCtaps = Enumerable.Range(1, 3).Select(Function(n) New struct_PTTAP With {.Number = n, .Name = CStr(n), .Voltage = 400000.0 + 10000 * (2 - n), .RWindPresent = True, .RWind = 1 + 0.02 * (2 - n)}).ToArray()
                       Return h
                   End Function
        Using bench As New Bench(MODULE_ID.PT_WINDING_RESISTANCE_AUTO, oltc)
            Dim panel = bench.Panel("UcPTWindingAuto")
            CType(bench.Panel("chkSTCS"), CheckBox).Checked = True
            Dim auto = CType(bench.Panel("cmbSTCSAutoTap"), ComboBox)
            auto.SelectedIndex = Enumerable.Range(0, auto.Items.Count).First(Function(i) Combos.GetOutputTrasfoAutoTap(i) = CommonEnums.PT_TAPTYPE.OLTC_)
            CType(bench.Panel("cmbSTCSStopTap"), ComboBox).SelectedIndex = 2
            CType(bench.Panel("cmbSTCSStartTap"), ComboBox).SelectedIndex = 0
            [Call](bench.Panel("txtTestI"), "OnValidating", New System.ComponentModel.CancelEventArgs())
            bench.Start(panel)

            Dim stored = bench.Result.PT_MyDatabase.PT_WindingAuto.Single(Function(t) t.Tap = 1)
            Assert.Equal(PTWINDING_DIRECTION_.UP_, stored.Measures(0).TestDir)
            Assert.Equal(1.02, stored.Measures(0).Rmeas, 6)
            Dim shown As frmTimingShifting = Nothing
            Dim points As Integer = 0
            Dim up = bench.Panel("btnManageTimesUp")
            ProgramStart.WithDialogs(Sub() [Call](panel, "btnManageTimes_Click", up, EventArgs.Empty),
                                     Sub(d)
                                         shown = TryCast(d, frmTimingShifting)
                                         If shown Is Nothing Then
                                             d.Close()
                                         Else
                                             points = {shown.SeriePhaseA, shown.SeriePhaseB, shown.SeriePhaseC}.Where(Function(x) x IsNot Nothing).Sum(Function(x) x.Points.Count)
                                             CType(shown.Controls.Find("btnOk", True).Single(), Button).PerformClick()
                                         End If
                                     End Sub)
            Assert.NotNull(shown)
            Assert.NotNull(shown.SeriePhaseA)
            Assert.True(points > 0)
            Dim kept = CType(panel.GetType().GetField("m_DummyData", Flags).GetValue(panel), struct_PT_WINDINGAUTO)
            Assert.Equal(shown.MarkersPhaseA, kept.Measures(0).TimingShiftingMarkerUp)
        End Using
    End Sub

    ' Stop while the device runs: the device ends the test before its conclusion, the measures
    ' stay unfinished and the result window keeps no executed value.
    <Fact>
    Public Sub WindingAutoStopEndsTheRunWithoutResults()
        Using bench As New Bench(MODULE_ID.PT_WINDING_RESISTANCE_AUTO)
            Dim panel = bench.Panel("UcPTWindingAuto")
            [Call](panel, "btnStart_Click", panel, EventArgs.Empty)
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING))
            [Call](panel, "btnStop_Click", panel, EventArgs.Empty)
            Assert.True(Until(Function() g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.START AndAlso Not g_fMain.TCPProtocol.Device.IsRunTestPressed))
            Application.DoEvents()

            Dim stored = bench.Result.PT_MyDatabase.PT_WindingAuto
            Assert.True(stored Is Nothing OrElse stored.All(Function(t) t.Measures.All(Function(m) m.Evaluate.execution <> EXECUTION_.EXECUTED_)))
        End Using
    End Sub

    ' Winding resistance by hand: the default PT's HV winding (1 ohm) at the test current.
    <Fact>
    Public Sub WindingRunsThroughClientManager()
        Using bench As New Bench(MODULE_ID.PT_WINDING_RESISTANCE)
            bench.Start(bench.Panel("UcPTWinding"))

            Dim test = bench.Result.PT_MyDatabase.PT_Winding(0)
            Assert.Equal(EXECUTION_.EXECUTED_, test.Evaluation.execution)
            Assert.Equal(test.TestI, test.MeasCurrentDC, 6)
            Assert.Equal(1.0, test.ResMeasuredRes, 6)

            ' a winding test handed over as from an automatic process is shown and kept
            Dim update = CType(test.Clone(), struct_CT_WINDING)
            update.ResMeasuredRes = 2.0
            [Call](bench.Panel("UcPTWinding"), "UpdateData", update)
            Assert.Equal(2.0, bench.Result.PT_MyDatabase.PT_Winding(0).ResMeasuredRes, 6)
        End Using
    End Sub

    ' Ratio per tap on the default PT made YNd1: 400 kV YN over 135 kV d, every phase
    ' 400 / √3 / 135, the nominal turns ratio (kept to the three decimals its box shows).
    <Fact>
    Public Sub RatioTapRunsThroughClientManager()
        Dim ynd1 = Function(h As struct_PT_HEADER)
                       h.PtConfiguration.VectorGroup.Secondary = Combos.GROUP_SECONDARY_.d_
                       h.PtConfiguration.VectorGroup.NumberSecondary = GROUP_NUMBER_._1_
                       Return h
                   End Function
        ' The vector group lists are texts the program reads beside its exe (the test host's
        ' startup folder has none).
        g_fMain.LoadTranslations(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "en-US.resources"))
        Using bench As New Bench(MODULE_ID.PT_RATIO, ynd1)
            bench.Start(bench.Panel("UcPTRatioTap"))

            Dim test = bench.Result.PT_MyDatabase.PT_RatioTap(0)
            For Each m In test.Measures
                Assert.Equal(EXECUTION_.EXECUTED_, m.Evaluation.execution)
                Assert.Equal(400 / Math.Sqrt(3) / 135, m.Ratio, 6)
                Assert.Equal(0, m.Err100, 1)
            Next
        End Using
    End Sub

    ' Vector group of the default PT (YNy0, 400 / 135 kV): the connection and clock number read
    ' back from the measured voltages.
    <Fact>
    Public Sub VectorGroupRunsThroughClientManager()
        Using bench As New Bench(MODULE_ID.PT_VECTORGROUP)
            bench.Start(bench.Panel("UcPTVectorGroup"))

            Dim test = bench.Result.PT_MyDatabase.PT_VectorGroup(0)
            Assert.Equal(EXECUTION_.EXECUTED_, test.Evaluation.execution)
            Assert.Equal(test.MeasGenVRS1 * 135 / 400, test.MeasMeasVRS1, 6)
            Assert.Equal("YNy0", test.ResConnection)
        End Using
    End Sub

    ' Demagnetizer on the HV winding of the default PT (1 ohm): the last reversal's current and
    ' voltage give the winding resistance back and the HV A flag is set.
    <Fact>
    Public Sub DemagnetizerRunsThroughClientManager()
        Using bench As New Bench(MODULE_ID.PT_DEMAGNETIZER)
            bench.Start(bench.Panel("ucPTDemagnetizer"))

            Dim test = bench.Result.PT_MyDatabase.PT_Demagnetizer(0)
            Assert.Equal(EXECUTION_.EXECUTED_, test.Evaluation.execution)
            Assert.Equal(1.0, test.ResMeasuredRes, 6)
            Assert.Equal(10, test.DemagnetizeSamples(0).Count)
            Assert.True(test.ResTestExecuted(CInt(test.TestWinding) * 3 + CInt(test.TestPhase)))

            ' a demagnetizer test handed over as from an automatic process is shown and kept
            Dim update = CType(test.Clone(), struct_PT_DEMAGNETIZER)
            update.ResMeasuredRes = 2.0
            [Call](bench.Panel("ucPTDemagnetizer"), "UpdateData", update)
            Assert.Equal(2.0, bench.Result.PT_MyDatabase.PT_Demagnetizer(0).ResMeasuredRes, 6)
        End Using
    End Sub

    ' Clear after a run, answered OK: the stored test loses its results and keeps its place.
    <Fact>
    Public Sub DemagnetizerClearResetsTheStoredTest()
        Using bench As New Bench(MODULE_ID.PT_DEMAGNETIZER)
            Dim panel = bench.Panel("ucPTDemagnetizer")
            bench.Start(panel)
            ProgramStart.WithDialogs(Sub() [Call](panel, "btnClear_Click", panel, EventArgs.Empty),
                                     Sub(d) d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())

            Dim test = Assert.Single(bench.Result.PT_MyDatabase.PT_Demagnetizer)
            Assert.NotEqual(EXECUTION_.EXECUTED_, test.Evaluation.execution)
            Assert.False(test.ResTestExecuted.Any(Function(x) x))
        End Using
    End Sub

    ' The PT header's tolerances, all ticked through the "all" box: unticking one box, the
    ' dissipation factor's as well as the ratio's, unticks "all" and keeps it unticked.
    <Fact>
    Public Sub HeaderAllTolerancesBoxFollowsTheFourBoxes()
        Using bench As New Bench(MODULE_ID.PT_DEMAGNETIZER)
            [Call](bench.Result, "ShowHeader", True)
            Application.DoEvents()
            Dim header = bench.Result.UcPTHeader
            Dim all = CType(bench.Panel("chkTolAllTolerances"), CheckBox)
            For Each name In {"chkTolRatio", "chkTolDF"}
                all.Checked = True
                Assert.True(header.PT_PT_HEADER.Tolerances.ChkDF)
                CType(bench.Panel(name), CheckBox).Checked = False
                Assert.False(all.Checked)
                Assert.False(header.PT_PT_HEADER.Tolerances.ChkAll)
            Next
        End Using
    End Sub

    ' No-load current on the default PT (250 MVA, YN 400 kV / y 135 kV): the magnetizing
    ' current follows the winding's rated current and voltage; the losses as the panel works them,
    ' and the current at a reference voltage typed after the run.
    <Fact>
    Public Sub NoLoadCurrentRunsThroughClientManager()
        Using bench As New Bench(MODULE_ID.PT_NO_LOAD_CURRENT)
            bench.Start(bench.Panel("UcPTNoLoadI"))
            ' a voltage typed before V reference is ticked, then one typed after: each is used at once
            Dim reference = CType(bench.Panel("txtReferenceV"), Ext_Controls.Ext_Textbox)
            reference.PT_TxtValue = 100
            [Call](reference, "OnValidated", EventArgs.Empty)
            CType(bench.Panel("chkSetReference"), CheckBox).Checked = True
            Dim test = bench.Result.PT_MyDatabase.PT_NoLoadI(0)
            Assert.Equal(test.Measures(0).IoutMis * 100 / test.Measures(0).VoutMis, test.Measures(0).IoutAtVRef, 9)
            reference.PT_TxtValue = 200
            [Call](reference, "OnValidated", EventArgs.Empty)

            test = bench.Result.PT_MyDatabase.PT_NoLoadI(0)
            Dim winding As Double = If(test.WindingSide = PT_WINDING_SIDE.HV_, 400000.0, 135000.0) / Math.Sqrt(3)
            For Each m In test.Measures
                Assert.Equal(EXECUTION_.EXECUTED_, m.evaluation.execution)
                Assert.Equal(250000000.0 / 3 / winding * 0.005 * m.VoutMis / winding, m.IoutMis, 9)
                Assert.Equal(m.IoutMis * m.VoutMis * Math.Cos(m.FiIout * Math.PI / 180), m.WattLoss, 6)
                Assert.Equal(m.IoutMis * 200 / m.VoutMis, m.IoutAtVRef, 9)
            Next
        End Using
    End Sub

    ' A low test frequency typed on the panel at the highest test voltage: the voltage is held
    ' to that frequency's limit and the typed frequency stays.
    <Fact>
    Public Sub NoLoadCurrentTypedFrequencyLimitsTheVoltage()
        Using bench As New Bench(MODULE_ID.PT_NO_LOAD_CURRENT)
            Dim panel = bench.Panel("UcPTNoLoadI")
            Dim box = CType(bench.Panel("txtTestFrequency"), Ext_Controls.Ext_Textbox)
            Dim data As struct_PT_NOLOADI = panel.GetType().GetField("m_DummyData", Flags).GetValue(panel)
            data.TestVoltage = ranges.GetMaxOutput(data.OutputRange, data.TestFrequency, MODULE_ID.PT_NO_LOAD_CURRENT, False)
            panel.GetType().GetField("m_DummyData", Flags).SetValue(panel, data)
            Dim limit As Double = ranges.GetMaxOutput(data.OutputRange, 15, MODULE_ID.PT_NO_LOAD_CURRENT, False)
            Assert.True(limit < data.TestVoltage)
            box.PT_TxtValue = 15
            [Call](panel, "txtTestFrequency_Validated", box, EventArgs.Empty)

            data = panel.GetType().GetField("m_DummyData", Flags).GetValue(panel)
            Assert.Equal(15, box.PT_TxtValue)
            Assert.Equal(15, data.TestFrequency)
            Assert.Equal(limit, data.TestVoltage)
        End Using
    End Sub

    <Fact>
    Public Sub NoLoadOutputRangeChosenIsShownAgain()
        ProgramStart.Start()
        Using combo As New ComboBox
            Dim data As New struct_PT_NOLOADI With {.WindingSide = PT_WINDING_SIDE.HV_}
            Combos.LoadComboPTNoLoadOutputAC(combo, data)
            For i = 0 To combo.Items.Count - 1
                data.OutputRange = Combos.GetOutputPTNoLoadOutputAC(i)
                Assert.True(Combos.SetComboPTNoLoadOutputAC(combo, data))
                Assert.Equal(i, combo.SelectedIndex)
            Next
        End Using
        ' off the HV side too: the default 2 kV range comes back as 2 kV
        Using combo As New ComboBox
            Dim data As New struct_PT_NOLOADI With {.WindingSide = PT_WINDING_SIDE.LV_, .OutputRange = CommonEnums.RANGE_OUTPUTS.AC_2kV_}
            Combos.LoadComboPTNoLoadOutputAC(combo, data)
            Combos.SetComboPTNoLoadOutputAC(combo, data)
            Assert.Equal(CommonEnums.RANGE_OUTPUTS.AC_2kV_, Combos.GetOutputPTNoLoadOutputAC(combo.SelectedIndex))
        End Using
    End Sub

    ' An autotransformer (YN-a) has no phase-number list: loaded into a new panel's empty list,
    ' the list stays empty instead of throwing.
    <Fact>
    Public Sub AutotransformerGroupNumberLoadsIntoEmptyList()
        Using combo As New ComboBox
            Combos.LoadComboGroupNumber(combo, Combos.GROUP_PRIMARY_.YN_, Combos.GROUP_SECONDARY_.a_)
            Assert.Equal(-1, combo.SelectedIndex)
        End Using
    End Sub

    ' Short-circuit impedance HV-LV on the default PT (250 MVA, 400 kV, 5 % both ways): each
    ' measure's impedance at the nominal frequency is the header's per-cent impedance in ohms,
    ' twice it between two lines.
    <Fact>
    Public Sub ShortCircuitImpedanceRunsThroughClientManager()
        Using bench As New Bench(MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE)
            Dim panel = bench.Panel("UcPTShortZ")
            ' the measures grid starts empty: Add on its context menu makes one a test frequency
            [Call](panel, "ctxMeasuresAdd_Click", panel, EventArgs.Empty)
            bench.Start(panel)

            Dim test = bench.Result.PT_MyDatabase.PT_ShortZ(0)
            For Each m In test.Measures
                Assert.Equal(EXECUTION_.EXECUTED_, m.evaluation.execution)
                Dim star As Double = 0.05 * 400000.0 ^ 2 / 250000000.0
                Assert.Equal(If(m.meastype >= CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_, 2, 1) * star, m.ZkMeas, 3)
                Assert.Equal(m.RkMeas * m.currentmeas ^ 2, m.WattLoss, 6)
            Next
        End Using
    End Sub

    ' Magnetic unbalance on the default three-limb PT: energizing an outer limb, the middle one
    ' picks up two thirds; the middle one gives each outer limb half.
    <Fact>
    Public Sub MagneticUnbalanceRunsThroughClientManager()
        Using bench As New Bench(MODULE_ID.PT_MAGNETICUNBALANCE)
            bench.Start(bench.Panel("UcPTMagneticUnbalance"))

            Dim test = bench.Result.PT_MyDatabase.PT_MagneticUnbalance(0)
            Assert.NotEmpty(test.Measures)
            For Each m In test.Measures
                Assert.Equal(EXECUTION_.EXECUTED_, m.execution1.execution)
                Assert.Equal(200 / 3, m.measv1unbalance, 6)
                Assert.Equal(50, m.measv2unbalance, 6)
            Next
        End Using
    End Sub

    ' No-load current with results: a new test voltage typed on the panel asks before the
    ' results are reset; answered Yes, the results go and the typed voltage stays (under Mono the
    ' question box disables the main window, which refreshes every control under it).
    <Fact>
    Public Sub NoLoadCurrentTypedVoltageSurvivesTheResetQuestion()
        Using bench As New Bench(MODULE_ID.PT_NO_LOAD_CURRENT)
            ' The bench answers No to every question: stopped, so this test answers Yes.
            CType(GetType(Bench).GetField("Answer", Flags).GetValue(bench), System.Windows.Forms.Timer).Stop()
            Dim panel = bench.Panel("UcPTNoLoadI")
            bench.Start(panel)
            Dim box = CType(panel.Controls.Find("txtTestVoltage", True).Single(), Ext_Controls.Ext_Textbox)
            Dim typed As Double = box.PT_TxtValue / 2
            box.PT_TxtValue = typed
            Dim seen = ProgramStart.WithDialogs(Sub() [Call](panel, "txtTestVoltage_Validate", box, EventArgs.Empty),
                                                Sub(d) d.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes").PerformClick())

            Assert.Equal("MessageBoxForm", Assert.Single(seen).GetType().Name)
            Dim data As struct_PT_NOLOADI = panel.GetType().GetField("m_DummyData", Flags).GetValue(panel)
            Assert.True(data.Measures.All(Function(m) m.evaluation.execution <> EXECUTION_.EXECUTED_))
            Assert.Equal(typed, box.PT_TxtValue)
            Assert.Equal(typed, data.TestVoltage)
        End Using
    End Sub

End Class
