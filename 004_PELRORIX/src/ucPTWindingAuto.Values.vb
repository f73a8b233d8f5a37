' Binds one automatic winding-resistance test record to this control's fields, working on the copy
' held in m_DummyData. ResetDummyData looks up the record for the selected winding side and tap
' through GetTestByKey, or builds one from defaults. UpdateUI writes a record into the controls
' while m_IsLoaded is False, so the guarded handlers ignore the events this raises. SaveValues
' reads the controls back into a record and finishes with SyncSTCS. The change handlers run
' SaveValues and then UpdateUI, and Save hands m_MyData to the owning FrmResult. Option Compare
' Text makes string comparisons in this file case-insensitive.
Option Compare Text

#Region "Imports"

Imports PelroRix.MDGlobal
Imports PelroRix.NumberBox
Imports PELRORIX.Ext_Controls
Imports PELRORIX.Utilities

#End Region

Partial Public Class ucPTWindingAuto
    Inherits UserControl

#Region "Properties"

    Public ReadOnly Property PlanTest As structures.struct_Testplan
        Get
            Return m_MyData.PT_TestPlan(PlanTestIndex)
        End Get
    End Property

    ''' <summary>
    ''' The result form that receives the data. Init sets it, and Save and SaveOnlyCurrentChange
    ''' call through it, so Init must run before either of them.
    ''' </summary>
    Public Property Owner As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(value As FrmResult)
            m_FormResult = value
        End Set
    End Property

#End Region

#Region "Initialization"

    ''' <summary>
    ''' Must be called before the control is used. FormParent is taken as Object and assigned to a
    ''' FrmResult property, so a parent of any other type fails the conversion at run time.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)

        Owner = FormParent
        ' A new plan row has no stored test yet; Start, SyncSTCS and the device callback walk the array.
        If m_MyData.PT_WindingAuto Is Nothing Then m_MyData.PT_WindingAuto = New structures.struct_PT_WINDINGAUTO() {}

        ' ResetDummyData reads PlanTest and PT_Header(0), so m_MyData must already hold a plan and
        ' a header when Init runs.
        ResetDummyData()

    End Sub

    ''' <summary>
    ''' Rebuilds m_DummyData for m_LastSelectedWindingSide and m_LastSelectedTap. The tap changer,
    ''' the whole record and its winding side are copied first because the next steps overwrite
    ''' m_DummyData.
    ''' </summary>
    Private Sub ResetDummyData()

        Dim bOnlyOneMeasureChanged As Boolean
        Dim TapChanger_Copy As structures.PT_TAP_CHANGER = m_DummyData.TapChanger.Clone
        Dim DummyData_Copy_OnlyOneMeasure As structures.struct_PT_WINDINGAUTO = m_DummyData.Clone
        Dim LastSelected_WindingSide As Object = m_DummyData.WindingSide

        ' When the selected side has no DETC or OLTC, the lookup key always uses tap 1.
        If Not IsTapVisible() Then m_LastSelectedTap = 1

        m_DummyData = CType(m_MyData.GetTestByKey(PlanTest, m_LastSelectedWindingSide, m_LastSelectedTap, bOnlyOneMeasureChanged), structures.struct_PT_WINDINGAUTO).Clone

        ' When GetTestByKey leaves the flag False, the record it returned is discarded and the
        ' defaults are used instead.
        If bOnlyOneMeasureChanged = False Then

            m_DummyData = defaults.def_PTWINDINGAUTO.Clone

            'Needed to copy only tap changer and not electrical indexes
            If LastSelected_WindingSide = m_LastSelectedWindingSide Then
                m_DummyData.TapChanger = TapChanger_Copy.Clone()
                m_DummyData.TestRange = DummyData_Copy_OnlyOneMeasure.TestRange
                m_DummyData.TestI = DummyData_Copy_OnlyOneMeasure.TestI
                m_DummyData.TestMinRes = DummyData_Copy_OnlyOneMeasure.TestMinRes
                m_DummyData.TestMaxRes = DummyData_Copy_OnlyOneMeasure.TestMaxRes

                Dim x As Object
                Dim e As Object

                For x = 0 To m_DummyData.Measures.GetUpperBound(0)
                    e = m_DummyData.Measures(x).Phase
                    ' Rnom comes from the default NomResistance, because m_DummyData was just
                    ' replaced by the defaults. Itest comes from the carried-over TestI, and each
                    ' marker array is four entries of -1.
                    m_DummyData.Measures(x) = New structures.struct_PTWinding_Measures With {.Rnom = m_DummyData.NomResistance, .Itest = m_DummyData.TestI, .Phase = e,
                    .TimingShiftingMarkerDown = {-1, -1, -1, -1}, .TimingShiftingMarkerUp = {-1, -1, -1, -1}}
                Next x
            End If

            m_DummyData.AutomaticTest = True
            m_DummyData.ptConfiguration = m_MyData.PT_Header(0).PtConfiguration

            ' The rows are taken in phase pairs: 0-1 for A, 2-3 for B and 4-5 for C. The chosen
            ' pair is moved to the front and ReDim Preserve then keeps two rows. For example, with
            ' PHASE_C rows 4 and 5 become rows 0 and 1, and the length becomes 2. Phases B and C
            ' need at least four and six rows.
            If m_DummyData.ptConfiguration.PTPhase = structures.PT_PHASES.ONE_ Then
                Select Case m_DummyData.ptConfiguration.PTOnePhase
                    Case structures.PT_PHASE_.PHASE_A
                        Exit Select
                    Case structures.PT_PHASE_.PHASE_B
                        m_DummyData.Measures(0) = m_DummyData.Measures(2)
                        m_DummyData.Measures(1) = m_DummyData.Measures(3)
                    Case structures.PT_PHASE_.PHASE_C
                        m_DummyData.Measures(0) = m_DummyData.Measures(4)
                        m_DummyData.Measures(1) = m_DummyData.Measures(5)
                End Select

                ReDim Preserve m_DummyData.Measures(1)
            End If

        End If

        ' Without an OLTC the two extra measure tab pages are hidden.
        If PT_MyData.PT_Header(0).OLTCpresent = False Then
            tbpgMeasures_2.Hide()
            tbpgMeasures_3.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Exactly one of the two buttons ends up enabled. A value of 1 in m_Keys for the current side
    ''' and tap enables Remove, and any other value enables Add. An index out of range goes to
    ''' ManageInternalError.
    ''' </summary>
    Public Sub CheckTap()

        Try

            If m_Keys(m_DummyData.WindingSide, m_DummyData.Tap) = 1 Then
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = True
            Else
                btnAddTap.Enabled = True
                btnRemoveTap.Enabled = False
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' SaveControlValues runs before the owner receives m_MyData, so the owner gets the data after
    ''' the controls have been read.
    ''' </summary>
    Public Sub Save()

        SaveControlValues()

        Owner.Save(m_MyData)

    End Sub

    Public Sub SaveOnlyCurrentChange()

        SaveControlValues()

        Owner.SaveOnlyCurrentChange(m_MyData)

    End Sub

    ''' <summary>
    ''' m_IsLoaded stays False until the last line, so the handlers guarded by it return early while
    ''' this method sets the controls. This stops SaveValues and UpdateUI from running again inside
    ''' themselves.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As structures.struct_PT_WINDINGAUTO)

        Dim bTapVisible As Boolean

        m_IsLoaded = False

        Combos.LoadComboWindingSide(cmbWindingSide, Item.ptConfiguration)
        ' The winding side value is used directly as the combo index. When Item is m_DummyData,
        ' the next line also updates Item, because Item is passed ByRef.
        cmbWindingSide.SelectedIndex = m_LastSelectedWindingSide
        m_DummyData.WindingSide = m_LastSelectedWindingSide

        chkAuto.Checked = Item.AutomaticTest
        SetTextBoxValue(Ext_Seconds, Item.Tmax, "s", True)
        ' The time limit field applies only to a manual test, so it is hidden and disabled when
        ' AutomaticTest is set.
        Ext_Seconds.Enabled = Not Item.AutomaticTest : Ext_Seconds.Visible = Not Item.AutomaticTest

        'LoadComboGroup
        LoadComboGroup(Item.WindingSide)
        ' Group, phase count and single phase come from the header configuration and are only
        ' shown here, so their combos are disabled.
        cmbGroup.Enabled = False

        'LoadComboPTPhases
        Combos.LoadComboTrasfoNumPhases(cmbPTPhases)
        Combos.SetComboTrasfoNumPhases(cmbPTPhases, Item.ptConfiguration.PTPhase)
        cmbPTPhases.Enabled = False
        'LoadComboPTOnePhase
        Combos.LoadComboPhases(cmbPTOnePhase)
        Combos.SetComboPhases(cmbPTOnePhase, Item.ptConfiguration.PTOnePhase)
        cmbPTOnePhase.Enabled = False : cmbPTOnePhase.Visible = Item.ptConfiguration.PTPhase = structures.PT_PHASES.ONE_

        'LoadComboTaps
        Combos.LoadComboTaps(cmbTap, m_DummyData.WindingSide, m_MyData.PT_Header)
        ' m_LastSelectedTap counts from 1 and the combo index from 0. With five taps, tap 5
        ' selects index 4, while tap 0 or tap 6 falls back to index 0.
        If m_LastSelectedTap > 0 And m_LastSelectedTap < cmbTap.Items.Count + 1 Then
            cmbTap.SelectedIndex = m_LastSelectedTap - 1
        Else
            cmbTap.SelectedIndex = 0
        End If

        'txtNomResistance
        SetTextBoxValue(txtNomResistance, Item.NomResistance, "Ω", True)

        ' Only DC_10V_ selects the 10 V button; any other stored value shows 300 V. SaveValues
        ' then writes AC_V1_300V_, so such a value changes after one load and save.
        If Item.InputRange = CommonEnums.RANGE_INPUTS.DC_10V_ Then
            rbVoltage10.Checked = True
        Else
            rbVoltage300.Checked = True
        End If

        chkTempCompensation.Checked = Item.TempCompensation
        'LoadComboMaterial
        Combos.LoadComboMaterial(cmbMaterial)
        Combos.SetComboMaterial(cmbMaterial, Item.Material)
        'ConfigureTemperatureFields
        ConfigureTemperatureFields()

        'ConfigureTemperatureType
        If Item.TempType = structures.TEMP_TYPE.FAHRENHEIT_ Then
            rdTempFahrenheit.Checked = True
            rdTempCelsius.Checked = False
        Else
            rdTempFahrenheit.Checked = False
            rdTempCelsius.Checked = True
        End If
        SetTextBoxValue(txtTempAmbientTemp, Item.TempAmbientTemp, txtTempAmbientTemp.PT_TxtUnitsText, False)
        SetTextBoxValue(txtTempReferenceTemp, Item.TempReferenceTemp, txtTempAmbientTemp.PT_TxtUnitsText, False)


        ' The test range list is filled only while it is empty, but its selection is set again
        ' from Item on every call.
        If cmbTestRange.Items.Count = 0 Then _
            Combos.LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO, m_MyData)
        Combos.SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO, Item.TestRange, m_MyData)
        SetTextBoxValue(txtTestI, Item.TestI, "A", True)

        ' CalcMinMaxRes runs before the min and max boxes are written from Item.
        CalcMinMaxRes()
        SetTextBoxValue(txtTestMinRes, Item.TestMinRes, "Ω", True)
        SetTextBoxValue(txtTestMaxRes, Item.TestMaxRes, "Ω", True)

        PnlTapChanger.Visible = Item.TapChanger.STCS
        chkSTCS.Checked = Item.TapChanger.STCS

        'LoadComboTrasfoAutoTap
        Combos.LoadComboTrasfoAutoTap(m_LastSelectedWindingSide, m_MyData.PT_Header(0), cmbSTCSAutoTap)
        Combos.SetComboTrasfoAutoTap(cmbSTCSAutoTap, Item.TapChanger.AutoTap)
        SetTextBoxValue(txtSTCSPulse, Item.TapChanger.Pulse, "s", True)
        chkSkipOLTC.Checked = Item.TapChanger.SkipOLTC
        ' When the OLTC is skipped, the time-management buttons and Excel export are disabled.
        btnManageTimesDown.Enabled = Not chkSkipOLTC.Checked
        btnManageTimesUp.Enabled = Not chkSkipOLTC.Checked
        btnExportExcel.Enabled = Not chkSkipOLTC.Checked
        'LoadComboPhases
        Combos.LoadComboTrasfoAutoPhase(m_DummyData.ptConfiguration, cmbSTCSAutoPhase)
        Combos.SetComboTrasfoAutoPhase(cmbSTCSAutoPhase, Item.TapChanger.AutoPhase)


        'ConfigureSTCSVisibility
        SetSTCSOptionsVisibility(Item)

        'LoadComboTaps for STCS
        If Not g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.RUNTEST Then
            Combos.LoadComboSTCSTaps(cmbSTCSActualTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
            Combos.LoadComboSTCSTaps(cmbSTCSStartTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
            Combos.LoadComboSTCSTaps(cmbSTCSStopTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
        End If

        ' Stored taps count from 1. A value of 0, or one above the item count, leaves the current
        ' selection as it is; for example, ActualTap 3 with ten items selects index 2.
        If Item.TapChanger.ActualTap > 0 And Item.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count Then cmbSTCSActualTap.SelectedIndex = Item.TapChanger.ActualTap - 1
        If Item.TapChanger.StartTap > 0 And Item.TapChanger.StartTap <= cmbSTCSStartTap.Items.Count Then cmbSTCSStartTap.SelectedIndex = Item.TapChanger.StartTap - 1
        If Item.TapChanger.StopTap > 0 And Item.TapChanger.StopTap <= cmbSTCSStopTap.Items.Count Then cmbSTCSStopTap.SelectedIndex = Item.TapChanger.StopTap - 1

        Combos.LoadComboPTWindingYAxis(cmbGraphYAxis)
        Combos.SetComboPTWindingYAxis(cmbGraphYAxis, Item.GraphYAxis)
        chkGraphA.Checked = Item.GraphA
        chkGraphB.Checked = Item.GraphB
        chkGraphC.Checked = Item.GraphC

        'LoadGrid
        LoadGridPTWindingMeasures(Item.Measures)
        'PrepareChart
        PrepareChartWinding(chartWinding)
        'redraw
        RedrawGraphWinding(chartWinding, m_DummyData, GetLocalWinding, True)

        ' Tap visibility is decided after the rest of the screen is set up, and a side without a
        ' tap changer resets the remembered tap to 1.
        bTapVisible = IsTapVisible()
        If Not bTapVisible Then m_LastSelectedTap = 1
        lblTap.Visible = bTapVisible
        cmbTap.Visible = bTapVisible

        SetUserControlLayout()

        m_IsLoaded = True

    End Sub

    ''' <summary>
    ''' Returns True when the selected side matches DETCside with a DETC present, or OLTCside with
    ''' an OLTC present, reading only header 0. For example, with the DETC on HV and the OLTC on LV,
    ''' selecting LV gives True and selecting T gives False.
    ''' </summary>
    Private Function IsTapVisible() As Boolean
        Dim bIsTapVisible As Boolean
        Dim bIsTapVisible_HV As Boolean
        Dim bIsTapVisible_LV As Boolean
        Dim bIsTapVisible_TER As Boolean

        bIsTapVisible_HV = False
        bIsTapVisible_LV = False
        bIsTapVisible_TER = False

        If m_MyData.PT_Header(0).DETCpresent = True Then
            If m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.HV_ Then
                bIsTapVisible_HV = True
            ElseIf m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.LV_ Then
                bIsTapVisible_LV = True
            ElseIf m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.T_ Then
                bIsTapVisible_TER = True
            End If
        End If

        If m_MyData.PT_Header(0).OLTCpresent = True Then
            If m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.HV_ Then
                bIsTapVisible_HV = True
            ElseIf m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.LV_ Then
                bIsTapVisible_LV = True
            ElseIf m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.T_ Then
                bIsTapVisible_TER = True
            End If
        End If

        bIsTapVisible = False

        If m_LastSelectedWindingSide = structures.PT_WINDING_SIDE.HV_ Then
            If bIsTapVisible_HV Then bIsTapVisible = True
        End If

        If m_LastSelectedWindingSide = structures.PT_WINDING_SIDE.LV_ Then
            If bIsTapVisible_LV Then bIsTapVisible = True
        End If

        If m_LastSelectedWindingSide = structures.PT_WINDING_SIDE.T_ Then
            If bIsTapVisible_TER Then bIsTapVisible = True
        End If

        Return bIsTapVisible
    End Function

#End Region

#Region "Save Values"

    ''' <summary>
    ''' Does the reverse of UpdateUI, then calls SyncSTCS with the updated values.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_PT_WINDINGAUTO)

        'chkAuto
        Item.AutomaticTest = chkAuto.Checked

        'Ext_Seconds
        Item.Tmax = Ext_Seconds.PT_TxtValue

        'Combos.GetOutputWindingSide
        Item.WindingSide = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)
        'Combos.GetOutputGroupPrimary
        Item.Group = Combos.GetOutputGroupPrimary(cmbGroup.SelectedIndex)

        'txtNomResistance
        Item.NomResistance = txtNomResistance.PT_TxtValue

        'chkTempCompensation
        Item.TempCompensation = chkTempCompensation.Checked
        'ConfigureTemperatureType
        If rdTempFahrenheit.Checked Then
            Item.TempType = structures.TEMP_TYPE.FAHRENHEIT_
        Else
            Item.TempType = structures.TEMP_TYPE.CELSIUS_
        End If
        'Combos.GetOutputMaterial
        Item.Material = Combos.GetOutputMaterial(cmbMaterial.SelectedIndex)

        'txtTempAmbientTemp
        Item.TempAmbientTemp = txtTempAmbientTemp.PT_TxtValue
        'txtTempReferenceTemp
        Item.TempReferenceTemp = txtTempReferenceTemp.PT_TxtValue


        ' If neither voltage button is checked, InputRange keeps its earlier value.
        If rbVoltage10.Checked Then
            Item.InputRange = CommonEnums.RANGE_INPUTS.DC_10V_

        ElseIf rbVoltage300.Checked Then
            Item.InputRange = CommonEnums.RANGE_INPUTS.AC_V1_300V_
        End If

        'Combos.GetOutputHIGHIAC
        Item.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.PT_WINDING_RESISTANCE_AUTO, m_MyData)

        'txtTestI
        Item.TestI = txtTestI.PT_TxtValue

        'txtTestMinRes
        Item.TestMinRes = txtTestMinRes.PT_TxtValue
        'txtTestMaxRes
        Item.TestMaxRes = txtTestMaxRes.PT_TxtValue


        Item.TapChanger.STCS = chkSTCS.Checked
        'Combos.GetOutputTrasfoAutoTap
        Item.TapChanger.AutoTap = Combos.GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)
        Item.TapChanger.Pulse = txtSTCSPulse.PT_TxtValue

        'Combos.GetOutputPhases
        Item.TapChanger.AutoPhase = Combos.GetOutputTrasfoAutoPhase(cmbSTCSAutoPhase.SelectedIndex)
        Item.TapChanger.Phase = Combos.GetOutputPTPhases(cmbSTCSPhase.SelectedIndex)

        'indexes from 0 to N
        Item.TapChanger.ActualTap = cmbSTCSActualTap.SelectedIndex + 1
        Item.TapChanger.StartTap = cmbSTCSStartTap.SelectedIndex + 1
        Item.TapChanger.StopTap = cmbSTCSStopTap.SelectedIndex + 1

        Item.TapChanger.SkipOLTC = chkSkipOLTC.Checked
        Item.TapChanger.Phase = Combos.GetOutputPTPhases(cmbSTCSPhase.SelectedIndex)

        'Combos.GetOutputComboYAxis
        Item.GraphYAxis = Combos.GetOutputComboPTWindingYAxis(cmbGraphYAxis.SelectedIndex)
        Item.GraphA = chkGraphA.Checked
        Item.GraphB = chkGraphB.Checked
        Item.GraphC = chkGraphC.Checked

        SyncSTCS()

    End Sub

#End Region

    ''' <summary>
    ''' Finds the stored record for the selected side and tap and writes the graph options into it.
    ''' It then copies those options to every record on the same winding side, so all taps of a side
    ''' share them, and redraws the chart from the stored record.
    ''' </summary>
    Private Sub Event_GraphPropertyChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkGraphA.CheckedChanged, chkGraphB.CheckedChanged, chkGraphC.CheckedChanged
        gcNomProc.Add("ucPTWindingAuto:Event_GraphPropertyChanged", Nothing, Nothing, Nothing)

        On Error GoTo GestError

        ' Jumps to ExitProc rather than exiting, so the name added to gcNomProc above is always
        ' removed.
        If m_IsLoaded = False Then GoTo ExitProc

        Dim myIndex As Integer
        Dim I As Integer
        Dim J As Integer

        'find index array corresponding to selected side
        For myIndex = m_MyData.PT_WindingAuto.GetLowerBound(0) To m_MyData.PT_WindingAuto.GetUpperBound(0)
            If m_MyData.PT_WindingAuto(myIndex).WindingSide = m_LastSelectedWindingSide And _
                m_MyData.PT_WindingAuto(myIndex).Tap = m_LastSelectedTap Then
                Exit For
            End If
        Next
        ' The For loop leaves myIndex one past the upper bound when no record matches the side and
        ' tap, for example 3 for a three-entry array.
        If myIndex > m_MyData.PT_WindingAuto.GetUpperBound(0) Then GoTo ExitProc

        With m_MyData.PT_WindingAuto(myIndex)
            .GraphA = chkGraphA.Checked : .GraphB = chkGraphB.Checked : .GraphC = chkGraphC.Checked
            .GraphYAxis = Combos.GetOutputPTShortZYAxis(cmbGraphYAxis.SelectedIndex)
        End With

        'sync graph properties for each tap
        For J = 0 To m_MyData.PT_WindingAuto.Length - 1
            If m_MyData.PT_WindingAuto(J).WindingSide = m_MyData.PT_WindingAuto(myIndex).WindingSide Then

                m_MyData.PT_WindingAuto(J).GraphA = m_MyData.PT_WindingAuto(myIndex).GraphA
                m_MyData.PT_WindingAuto(J).GraphB = m_MyData.PT_WindingAuto(myIndex).GraphB
                m_MyData.PT_WindingAuto(J).GraphC = m_MyData.PT_WindingAuto(myIndex).GraphC
                m_MyData.PT_WindingAuto(J).GraphYAxis = m_MyData.PT_WindingAuto(myIndex).GraphYAxis

            End If
        Next

        For I = 0 To m_MyData.PT_WindingAuto.Length - 1
            If m_MyData.PT_WindingAuto(I).WindingSide = m_MyData.PT_WindingAuto(myIndex).WindingSide Then

                m_MyData.PT_WindingAuto(I).GraphA = m_MyData.PT_WindingAuto(myIndex).GraphA
                m_MyData.PT_WindingAuto(I).GraphB = m_MyData.PT_WindingAuto(myIndex).GraphB
                m_MyData.PT_WindingAuto(I).GraphC = m_MyData.PT_WindingAuto(myIndex).GraphC
                m_MyData.PT_WindingAuto(I).GraphYAxis = m_MyData.PT_WindingAuto(myIndex).GraphYAxis

            End If

        Next

        RedrawGraphWinding(chartWinding, m_MyData.PT_WindingAuto(myIndex), GetLocalWinding, True)

        GoTo ExitProc
GestError:
        nGestError = GestError(False)
        ' A GestError result of 1 retries the failing statement, and 2 continues after it. Any
        ' other value falls through to ExitProc.
        If nGestError = 1 Then Resume
        If nGestError = 2 Then Resume Next

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


    Private Sub ExportGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportGraphToolStripMenuItem.Click
        ExportBMP()
    End Sub

    ''' <summary>
    ''' When one temperature button is checked, the other becomes unchecked and raises this event as
    ''' well, so RecalculateResults can run twice for one switch. Only the checked button sets
    ''' TempType. These handlers are not guarded by m_IsLoaded, so they also run while UpdateUI sets
    ''' the buttons.
    ''' </summary>
    Private Sub rdTempCelsius_CheckedChanged(sender As Object, e As EventArgs) Handles rdTempCelsius.CheckedChanged
        Try
            If rdTempCelsius.Checked Then
                m_DummyData.TempType = structures.TEMP_TYPE.CELSIUS_
                ConfigureTemperatureFields()
            End If
            RecalculateResults()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub rdTempFahrenheit_CheckedChanged(sender As Object, e As EventArgs) Handles rdTempFahrenheit.CheckedChanged
        Try
            If rdTempFahrenheit.Checked Then
                m_DummyData.TempType = structures.TEMP_TYPE.FAHRENHEIT_
                ConfigureTemperatureFields()
            End If
            RecalculateResults()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The group list depends on the side. HV lists primary groups, while LV and T list groups that
    ''' depend on the primary, and LV also on PTType. All of them read m_DummyData.ptConfiguration
    ''' rather than the side's own record. A side value outside these three leaves the combo
    ''' unchanged.
    ''' </summary>
    Private Sub LoadComboGroup(ByVal windingSide As structures.PT_WINDING_SIDE)
        Try
            Select Case windingSide
                Case structures.PT_WINDING_SIDE.HV_
                    Combos.LoadComboGroupPrimary(cmbGroup)
                    Combos.SetComboGroupPrimary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary)
                Case structures.PT_WINDING_SIDE.LV_
                    Combos.LoadComboGroupSecondary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.PTType)
                    Combos.SetComboGroupSecondary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Secondary)
                Case structures.PT_WINDING_SIDE.T_
                    Combos.LoadComboGroupTertiary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary)
                    Combos.SetComboGroupTertiary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Tertiary)
            End Select

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles all three graph check boxes. The options go into m_DummyData, then into the stored
    ''' records through Event_GraphPropertyChanged, and then the screen is rebuilt.
    ''' </summary>
    Private Sub chkGraphA_CheckedChanged(sender As Object, e As EventArgs) Handles chkGraphA.CheckedChanged, chkGraphB.CheckedChanged, chkGraphC.CheckedChanged
        If m_IsLoaded = False Then Exit Sub
        m_DummyData.GraphA = chkGraphA.Checked : m_DummyData.GraphB = chkGraphB.Checked : m_DummyData.GraphC = chkGraphC.Checked
        Event_GraphPropertyChanged(Nothing, Nothing) : UpdateUI(m_DummyData)
    End Sub

    ''' <summary>
    ''' Only m_DummyData is updated here; the stored records keep their axis until the next save.
    ''' </summary>
    Private Sub cmbGraphYAxis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGraphYAxis.SelectedIndexChanged
        If m_IsLoaded = False Then Exit Sub
        m_DummyData.GraphYAxis = Combos.GetOutputPTShortZYAxis(cmbGraphYAxis.SelectedIndex)
        UpdateUI(m_DummyData)
    End Sub
    ''' <summary>
    ''' SaveValues captures every control, including the new range, before UpdateUI redraws the
    ''' screen and runs CalcMinMaxRes again.
    ''' </summary>
    Private Sub cmbTestRange_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTestRange.SelectedIndexChanged
        If m_IsLoaded = False Then Exit Sub
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)

    End Sub
    ''' <summary>
    ''' Switching between the two voltage buttons raises this event on the 300 V button in both
    ''' directions, so this single handler covers the change either way.
    ''' </summary>
    Private Sub rbVoltage300_CheckedChanged(sender As Object, e As EventArgs) Handles rbVoltage300.CheckedChanged
        If m_IsLoaded = False Then Exit Sub
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)
    End Sub

    ''' <summary>
    ''' Only changes whether the time field is shown. AutomaticTest itself is stored the next time
    ''' SaveValues runs.
    ''' </summary>
    Private Sub chkAuto_CheckedChanged(sender As Object, e As EventArgs) Handles chkAuto.CheckedChanged
        Ext_Seconds.Visible = Not chkAuto.Checked : Ext_Seconds.Enabled = Not chkAuto.Checked
    End Sub
End Class
