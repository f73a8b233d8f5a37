''' <summary>
''' A user control that edits one winding-resistance test record per tap of the selected test plan
''' entry and runs that test on a connected device. Setting PlanTestIndex loads the stored tap
''' numbers, and ResetDummyData clones the record for m_LastSelectedTap into m_DummyData. UpdateUI
''' shows that working copy, SaveValues reads the controls back into it, SaveControlValues writes it
''' into the shared database m_MyData, and Save then passes m_MyData to the owning result form.
''' PT_MyData has to be assigned before PlanTestIndex, because the setter reads the database. Start,
''' stop and keep-values requests go through the main form's TCP protocol object, and results come
''' back through DeviceValuesCallback. Button states come from RefreshControlsByProtocol, based on
''' the license, remote control, device state and device level.
''' </summary>
Public Class ucCTWinding

    ''' <summary>
    ''' False while the control fills itself. The handlers for the taps combo, test range, test
    ''' current, voltage radio and temperature radio exit early while it is false, so changes made
    ''' by code are not saved back as user edits.
    ''' </summary>
    Private m_IsLoaded As Boolean
    ''' <summary>
    ''' 1-based number of the tap being shown. The taps combo index is this value minus one.
    ''' </summary>
    Private m_LastSelectedTap As Integer = 1

    ''' <summary>
    ''' Tap numbers that already have a stored test, filled by FillTapsArray. CheckTapNrIsDefined
    ''' searches this array to decide whether Add or Remove is offered.
    ''' </summary>
    Private m_TapsIdxs() As Integer
    Private m_MyData As STSPrint.MDDatabase.structDatabase
    ''' <summary>
    ''' Working copy of one tap's record. Edits land here first and reach m_MyData only through
    ''' SaveControlValues or the add-tap call.
    ''' </summary>
    Private m_DummyData As STSPrint.structures.struct_CT_WINDING
    
    ''' <summary>
    ''' Index into m_MyData.CT_TestPlan. The PlanTest property reads it.
    ''' </summary>
    Private m_TestPlanIndex As Integer
    
    Private m_FormResult As FrmResult

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub

    Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase

        Get
            Return m_MyData
        End Get
        Set(ByVal value As STSPrint.MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' The reload runs with m_IsLoaded False. The tap array must be refilled before
            ' FillControlValues, because CheckTap reads the array.
            m_IsLoaded = False

            m_TestPlanIndex = value
            ' ReDim to -1 leaves an empty array with bounds 0 to -1, not Nothing. A plan with no
            ' taps therefore gives a zero-pass search in CheckTapNrIsDefined.
            ReDim m_TapsIdxs(-1)

            ' PlanTest reads m_TestPlanIndex, so the index has to be stored before this call.
            m_MyData.FillTapsArray(PlanTest, m_TapsIdxs, m_LastSelectedTap)

            ResetDummyData()
            FillControlValues()

            RefreshControlsByProtocol()

            m_IsLoaded = True
        End Set
    End Property

    Public Property PT_TapsIdxs() As Integer()
        Get
            Return m_TapsIdxs
        End Get
        Set(ByVal value As Integer())
            m_TapsIdxs = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports only the combo's visibility. The setter shows or hides the combo and its
    ''' label together.
    ''' </summary>
    Public Property PT_IsCurrentTransf() As Boolean
        Get
            Return cmbTaps.Visible
        End Get
        Set(ByVal value As Boolean)
            cmbTaps.Visible = value
            lblTaps.Visible = value
        End Set
    End Property

    Private Sub ChangeUserControlMessages()
        ' Shared error pattern: push this name, and on an error ask GestError what to do. A result
        ' of 1 retries the failing statement, 2 continues with the next one, and 0 falls through
        ' to ExitProcedure.
        gcNomProc.Add("ucCTWinding:ChangeUserControlMessages")
        On Error GoTo ControlError

        ' Jumps over the handler on the normal path so the name is still popped below.
        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        ' Remove(Count) pops the most recently added name. An Exit Sub placed between Add and this
        ' line would leave the name in the collection.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucCTWinding:SetUserControlLayout")
        On Error GoTo ControlError

        ' The panel is enabled only when the file header is not marked read-only.
        EnableControls(PnlCTWinding, Not m_MyData.FileHeader.ReadOnly_)

        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub FillControlValues()
        gcNomProc.Add("ucCTWinding:FillControlValues")
        On Error GoTo ControlError

        ' While the device is at the running level, the tap buttons keep whatever
        ' RefreshControlsByProtocol set instead of being recomputed here.
        UpdateUI(m_DummyData)

        If Not IsRunningLevel Then
            CheckTap()
        Else
        End If


        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Linear search of m_TapsIdxs. For example, with {1, 3} and TapIdx 2 it returns False. An
    ''' array that is Nothing or empty also gives False.
    ''' </summary>
    Private Function CheckTapNrIsDefined(ByVal TapIdx As Integer) As Boolean

        If m_TapsIdxs Is Nothing Then Return False

        Dim idxarr As Integer = m_TapsIdxs.GetLowerBound(0)
        Dim idxarr_End As Integer = m_TapsIdxs.GetUpperBound(0)
        Dim i As Integer

        For i = idxarr To idxarr_End
            If m_TapsIdxs(i) = TapIdx Then
                Return True
            End If
        Next

        Return False
    End Function

    Private Sub ConfigureTemperatureFields()
        gcNomProc.Add("ucCTWinding:ConfigureTemperatureFields")
        On Error GoTo ControlError

        ' The limits are kept as -40 to 100 in Celsius and are passed through
        ' Utilities.CelsiusToFahrenheit for Fahrenheit. Only the limits and unit text change here;
        ' temperatures already entered keep their numbers.
        If m_DummyData.TempType = STSPrint.structures.TEMP_TYPE.CELSIUS_ Then

            txtTempAmbientTemp.PT_TxtMinValue = -40.0
            txtTempAmbientTemp.PT_TxtMaxValue = 100
            txtTempAmbientTemp.PT_TxtUnitsText = "°C"

            txtTempReferenceTemp.PT_TxtMinValue = -40.0
            txtTempReferenceTemp.PT_TxtMaxValue = 100
            txtTempReferenceTemp.PT_TxtUnitsText = "°C"
        Else
            txtTempAmbientTemp.PT_TxtMinValue = Utilities.CelsiusToFahrenheit(-40.0, 3)
            txtTempAmbientTemp.PT_TxtMaxValue = Utilities.CelsiusToFahrenheit(100.0, 3)
            txtTempAmbientTemp.PT_TxtUnitsText = "°F"

            txtTempReferenceTemp.PT_TxtMinValue = Utilities.CelsiusToFahrenheit(-40.0, 3)
            txtTempReferenceTemp.PT_TxtMaxValue = Utilities.CelsiusToFahrenheit(100.0, 3)
            txtTempReferenceTemp.PT_TxtUnitsText = "°F"

        End If

        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Limits are derived from TestI and the output and input ranges. Example: DC_400A_ at 2 A gives
    ''' min 0.2/1000/2 = 0.0001 Ω and max 5/2 = 2.5 Ω. DC_6A_ at 2 A with input AC_V1_300V_ gives min 0.0025
    ''' Ω and max 17.5 Ω. An unlisted range or input range leaves the previous values in place.
    ''' </summary>
    Private Sub CalcMinMaxRes()
        ' A zero test current sets both limits to 0, which also keeps the divisions below from
        ' dividing by zero.
        If m_DummyData.TestI <> 0 Then
            Select Case m_DummyData.TestRange
                Case STSPrint.CommonEnums.RANGE_OUTPUTS.DC_400A_
                    m_DummyData.TestMinRes = 0.2 / 1000 / m_DummyData.TestI
                    m_DummyData.TestMaxRes = 5 / m_DummyData.TestI

                Case STSPrint.CommonEnums.RANGE_OUTPUTS.DC_6A_
                    m_DummyData.TestMinRes = 0.005 / m_DummyData.TestI
                    Select Case m_DummyData.InputRange
                        Case STSPrint.CommonEnums.RANGE_INPUTS.AC_V1_300V_
                            m_DummyData.TestMaxRes = 35 / m_DummyData.TestI
                        Case STSPrint.CommonEnums.RANGE_INPUTS.DC_10V_
                            m_DummyData.TestMaxRes = 7 / m_DummyData.TestI
                    End Select


                ' With EXT_3000A_ at 2 A, the minimum is 0.005 / 2 = 0.0025 Ω. The maximum is 25 /
                ' 2 = 12.5 Ω with AC_V1_300V_ or 7 / 2 = 3.5 Ω with DC_10V_.
                Case STSPrint.CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                    m_DummyData.TestMinRes = 0.005 / m_DummyData.TestI
                    Select Case m_DummyData.InputRange
                        Case STSPrint.CommonEnums.RANGE_INPUTS.AC_V1_300V_
                            m_DummyData.TestMaxRes = 25 / m_DummyData.TestI
                        Case STSPrint.CommonEnums.RANGE_INPUTS.DC_10V_
                            m_DummyData.TestMaxRes = 7 / m_DummyData.TestI
                    End Select
            End Select
        Else
            m_DummyData.TestMinRes = 0
            m_DummyData.TestMaxRes = 0
        End If
    End Sub

    ''' <summary>
    ''' The five buttons are shown only with a valid base license. RefreshControlsByProtocol calls
    ''' this first, so later visibility settings in the RUNTEST branch and in EnableBodyControl take
    ''' precedence.
    ''' </summary>
    Private Sub CheckLicense()
        gcNomProc.Add("ucCTWinding:CheckLicense")
        On Error GoTo ControlError

        btnStart.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnStop.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnClear.Visible = MDGlobal.g_fMain.isBaseLicenseValid

        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#Region "Event Management"

    Private Sub EventLoad_ucCTWinding(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gcNomProc.Add("ucCTWinding:EventLoad_ucCTWinding")
        On Error GoTo ControlError

        ' Guards the change handlers while translation and layout alter the controls.
        m_IsLoaded = False

        CheckLicense()

        ' Translations are looked up by this control's Name.
        MDGlobal.g_fMain.Translations.TranslateControls(Me.Name, Me)

        SetUserControlLayout()

        ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub EventSelectedIndexChanged_cmbTaps(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaps.SelectedIndexChanged

        ' Skips the combo refills that UpdateUI does with the flag cleared.
        If Not m_IsLoaded Then Exit Sub

        ' Stores the edits while m_DummyData still holds the previous tap's record, before
        ' m_LastSelectedTap moves to the new tap.
        SaveControlValues()

        ' Index 0 becomes tap 1. A SelectedIndex of -1 would become tap 0.
        Dim newTap As Integer = 1 + CType(sender, System.Windows.Forms.ComboBox).SelectedIndex

        m_LastSelectedTap = newTap
        ResetDummyData()
        FillControlValues()
        RefreshControlsByProtocol()
    End Sub

    ''' <summary>
    ''' Hooked to both radio buttons. Each call reads rdTempCelsius, so the two events of a switch
    ''' agree on the resulting unit.
    ''' </summary>
    Private Sub EventCheckedChanged_rdTemp(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdTempCelsius.CheckedChanged, rdTempFahrenheit.CheckedChanged
        Try

            If Not m_IsLoaded Then Exit Sub

            If rdTempCelsius.Checked Then
                m_DummyData.TempType = STSPrint.structures.TEMP_TYPE.CELSIUS_
            Else
                m_DummyData.TempType = STSPrint.structures.TEMP_TYPE.FAHRENHEIT_
            End If

            ConfigureTemperatureFields()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub chkAuto_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAuto.CheckStateChanged
        ' This handler has no m_IsLoaded guard, so it also runs while UpdateUI sets chkAuto. The
        ' manual duration box is shown only when automatic mode is off.
        Ext_Seconds.Enabled = Not chkAuto.Checked
        Ext_Seconds.Visible = Not chkAuto.Checked
    End Sub

    Private Sub cmbTestRange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged
        If m_IsLoaded = False Then Exit Sub
        ' Saves and redraws so that CalcMinMaxRes, inside UpdateUI, recomputes the min and max
        ' resistance from the new range. Those recomputed limits replace whatever was typed in the
        ' min and max boxes.
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)
    End Sub

    Private Sub txtTestI_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestI.Validated
        If m_IsLoaded = False Then Exit Sub
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)
    End Sub

    ''' <summary>
    ''' Only rbVoltage300 is hooked. When both radio buttons share a container, checking either one
    ''' changes this button's Checked state, so both directions reach here.
    ''' </summary>
    Private Sub rbVoltage300_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVoltage300.CheckedChanged
        If m_IsLoaded = False Then Exit Sub
        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)
    End Sub

#End Region

#Region "Interface"
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property


    ''' <summary>
    ''' FormParent is converted to FrmResult on assignment. The test-current box is capped at 6 A
    ''' here, and the working copy is loaded for the current plan test and tap.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = FormParent
        ResetDummyData()
        txtTestI.PT_TxtMaxValue = 6
    End Sub


    Private Sub ResetDummyData()
        Dim found As Boolean
        ' Clone keeps edits out of the database record until a save. The found flag tells whether
        ' a record exists for this tap.
        m_DummyData = CType(m_MyData.GetTestMultiTap(PlanTest, m_LastSelectedTap, found), STSPrint.structures.struct_CT_WINDING).Clone
        If Not found Then
            ' def_CTWINDING gets its range and current from SaveValues, so a tap with no record
            ' starts from the values used most recently.
            m_DummyData = defaults.def_CTWINDING.Clone
            m_DummyData.AutomaticTest = True
        End If
    End Sub

    Public Sub CheckTap()

        ' Exactly one of Add and Remove is enabled: Add when the tap has no stored test, Remove
        ' when it has one.
        If Not CheckTapNrIsDefined(m_LastSelectedTap) Then
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        Else
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Copies the controls into m_MyData before the owner persists it. Calling Owner.Save alone
    ''' would lose unsaved edits.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

#End Region

    Private Sub UpdateUI(ByRef Item As STSPrint.structures.struct_CT_WINDING)
        ' UpdateUI sets m_IsLoaded back to True on exit, whatever value it had on entry.
        m_IsLoaded = False
        If Not IsNothing(m_MyData.CT_Header) Then
            ' Tap entries come from the CT header when one exists, otherwise from the PT header.
            Combos.LoadComboTaps(cmbTaps, m_MyData.CT_Header)
        Else
            Combos.LoadComboTaps(cmbTaps, Nothing, m_MyData.PT_Header)
        End If


        ' The range check uses Item.Tap, but the index it selects comes from m_LastSelectedTap.
        ' For example, with 3 entries and tap 2 it selects index 1.
        If Item.Tap > 0 And Item.Tap < 1 + cmbTaps.Items.Count Then

            cmbTaps.SelectedIndex = m_LastSelectedTap - 1
        End If
        ' Only DC_10V_ selects the 10 V button. Any other input range shows 300 V, and the next
        ' SaveValues stores that as AC_V1_300V_.
        If Item.InputRange = STSPrint.CommonEnums.RANGE_INPUTS.DC_10V_ Then
            rbVoltage10.Checked = True
        Else
            rbVoltage300.Checked = True
        End If

        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        chkAuto.Checked = Item.AutomaticTest

        SetTextBoxValue(Ext_Seconds, Item.Tmax, "s", True)
        Ext_Seconds.Enabled = Not Item.AutomaticTest
        Ext_Seconds.Visible = Not Item.AutomaticTest


        SetTextBoxValue(txtNomResistance, Item.NomResistance, "Ω", True)
        ' Uses the same CT-versus-PT module choice as SaveValues, so the combo index maps back to
        ' the same output range.
        If m_MyData.CT_Header IsNot Nothing Then
            Combos.LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, m_MyData)
            Combos.SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, Item.TestRange, m_MyData)
        Else
            Combos.LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_WINDING_RESISTANCE, m_MyData)
            Combos.SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_WINDING_RESISTANCE, Item.TestRange, m_MyData)
        End If

        SetTextBoxValue(txtTestI, Item.TestI, "A", True)

        ' CalcMinMaxRes works on m_DummyData rather than Item. It must run after the range and
        ' current are in the record and before the limit boxes are written; every caller here
        ' passes m_DummyData.
        CalcMinMaxRes()

        SetTextBoxValue(txtTestMinRes, Item.TestMinRes, "Ω", True)
        SetTextBoxValue(txtTestMaxRes, Item.TestMaxRes, "Ω", True)

        SetTextBoxValue(txtMeasCurrentDC, Item.MeasCurrentDC, "A", True)
        SetTextBoxValue(txtMeasVoltageDC, Item.MeasVoltageDC, "V", True)

        chkTempCompensation.Checked = Item.TempCompensation
        Combos.LoadComboMaterial(cmbMaterial)
        Combos.SetComboMaterial(cmbMaterial, Item.Material)

        ' Sets the units before the temperature boxes are written below, because those calls read
        ' PT_TxtUnitsText.
        ConfigureTemperatureFields()

        ' Runs with m_IsLoaded False, so the rdTemp handler exits without changing the unit again.
        If Item.TempType = STSPrint.structures.TEMP_TYPE.FAHRENHEIT_ Then
            rdTempFahrenheit.Checked = True
            rdTempCelsius.Checked = False
        Else
            rdTempFahrenheit.Checked = False
            rdTempCelsius.Checked = True
        End If

        SetTextBoxValue(txtTempAmbientTemp, Item.TempAmbientTemp, txtTempAmbientTemp.PT_TxtUnitsText, False)
        SetTextBoxValue(txtTempReferenceTemp, Item.TempReferenceTemp, txtTempReferenceTemp.PT_TxtUnitsText, False)


        SetTextBoxValue(txtResMeasuredRes, Item.ResMeasuredRes, "Ω", True)
        SetTextBoxValue(txtResCompensatedRes, Item.ResCompensatedRes, "Ω", True)
        SetTextBoxValue(txtResTime, Item.ResTime, "s", False)
        SetTextBoxValue(txtResStdDev, Item.ResStdDev, "%", True)

        m_IsLoaded = True

    End Sub

    ''' <summary>
    ''' Mirror of UpdateUI: every control is copied into Item. The range and test current are then
    ''' pushed to the other records and to the defaults.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_CT_WINDING)

        With Item.Evaluation
            .execution = CType(GetLblExecuted(lblExecuted), STSPrint.structures.EXECUTION_)
            .evaluated = CType(GetLblEvaluated(lblEvaluated), STSPrint.structures.EVALUATED_)
        End With

        Item.NomResistance = txtNomResistance.PT_TxtValue

        If m_MyData.CT_Header IsNot Nothing Then
            Item.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, m_MyData)
        Else
            Item.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.PT_WINDING_RESISTANCE, m_MyData)
        End If

        Item.AutomaticTest = chkAuto.Checked
        Item.Tmax = Ext_Seconds.PT_TxtValue
        Item.TestI = txtTestI.PT_TxtValue
        Item.TestMinRes = txtTestMinRes.PT_TxtValue
        Item.TestMaxRes = txtTestMaxRes.PT_TxtValue
        Item.MeasCurrentDC = txtMeasCurrentDC.PT_TxtValue
        Item.MeasVoltageDC = txtMeasVoltageDC.PT_TxtValue
        Item.TempCompensation = chkTempCompensation.Checked
        ' The material is stored as the combo index, which SetComboMaterial turns back into a
        ' selection.
        Item.Material = cmbMaterial.SelectedIndex

        If rdTempFahrenheit.Checked Then
            Item.TempType = STSPrint.structures.TEMP_TYPE.FAHRENHEIT_
        Else
            Item.TempType = STSPrint.structures.TEMP_TYPE.CELSIUS_
        End If

        Item.TempAmbientTemp = txtTempAmbientTemp.PT_TxtValue
        Item.TempReferenceTemp = txtTempReferenceTemp.PT_TxtValue
        Item.ResMeasuredRes = txtResMeasuredRes.PT_TxtValue
        Item.ResCompensatedRes = txtResCompensatedRes.PT_TxtValue
        Item.ResTime = txtResTime.PT_TxtValue
        Item.ResStdDev = txtResStdDev.PT_TxtValue

        ' The 300V button maps to input range AC_V1_300V_ and 10V to DC_10V_, as in
        ' UpdateUI and btnHelp_Click.
        If rbVoltage300.Checked Then
            Item.InputRange = STSPrint.CommonEnums.RANGE_INPUTS.AC_V1_300V_
        Else
            Item.InputRange = STSPrint.CommonEnums.RANGE_INPUTS.DC_10V_
        End If

        Try
            Dim i As Integer
            ' Records already executed keep their own range and current, and every other winding
            ' record takes the new ones. If CT_Winding is Nothing, the bounds call throws, and the
            ' empty Catch skips both this loop and the defaults update.
            For i = m_MyData.CT_Winding.GetLowerBound(0) To m_MyData.CT_Winding.GetUpperBound(0)
                With m_MyData.CT_Winding(i)
                    If .Evaluation.execution <> STSPrint.structures.EXECUTION_.EXECUTED_ Then
                        .TestRange = Item.TestRange
                        .TestI = Item.TestI
                    End If
                End With
            Next

            'Aggiorno il valore di default del load
            defaults.def_CTWINDING.TestRange = Item.TestRange
            defaults.def_CTWINDING.TestI = Item.TestI

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the controls into the working copy, then writes it to the database only when the
    ''' device is not at the running level. During a run, edits stay in m_DummyData.
    ''' </summary>
    Private Sub SaveControlValues()

        gcNomProc.Add("ucCTWinding:SaveControlValues")

        On Error GoTo ControlError

        SaveValues(m_DummyData)

        If Not IsRunningLevel Then
            ' The record is saved by test type; which tap slot it fills depends on the record's
            ' own fields.
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        Else

        End If


        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' The tap number comes from the combo index plus one. AddTestMultiTap receives the working
        ' copy and the tap array, which CheckTap reads right after.
        Dim tap As Integer = (cmbTaps.SelectedIndex + 1)
        If m_MyData.AddTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData, m_TapsIdxs, tap, m_LastSelectedTap) Then
            CheckTap()
            Save()
        End If
    End Sub

    Private Sub btnRemoveTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        Dim tap As Integer = (cmbTaps.SelectedIndex + 1)
        ' After a successful removal, the working copy is reloaded, which falls back to the
        ' defaults when the tap has no record, and the result is saved.
        If m_MyData.RemoveTestMultiTap(m_MyData.CT_TestPlan(PlanTestIndex), m_TapsIdxs, tap, m_LastSelectedTap) Then
            ResetDummyData()
            FillControlValues()
            Save()
        End If

    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim modForm As New FrmEvaluation
        ' The dialog edits a copy of the Evaluation. The working copy changes only if the dialog
        ' returns OK.
        modForm.Evaluation = m_DummyData.Evaluation

        If modForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            m_DummyData.Evaluation = modForm.Evaluation
            UpdateUI(m_DummyData)
            ' Saves only when the record has an ordinal key above zero.
            If m_DummyData.OrdinalKey > 0 Then
                Save()
            End If

        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click

        If MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(5)", ""), MDGlobal.g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' Resets only the results, measurements, validity and evaluation. Setup values such as
            ' range, current, nominal resistance and temperatures are kept.
            With m_DummyData
                .ResultValidity = defaults.def_CTWINDING.ResultValidity
                .Evaluation = defaults.def_CTWINDING.Evaluation
                .ResCompensatedRes = defaults.def_CTWINDING.ResCompensatedRes
                .ResMeasuredRes = defaults.def_CTWINDING.ResMeasuredRes
                .ResStdDev = defaults.def_CTWINDING.ResStdDev
                .ResTime = defaults.def_CTWINDING.ResTime
                .MeasCurrentDC = defaults.def_CTWINDING.MeasCurrentDC
                .MeasVoltageDC = defaults.def_CTWINDING.MeasVoltageDC

            End With
            UpdateUI(m_DummyData)
            ' Save reads the controls back, so the redraw above must come first or the old results
            ' would be written again.
            Save()
        End If
    End Sub


    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTWinding:btnHelp_Click")
        On Error GoTo ControlError

        Dim frm As FrmHelpImage
        Dim strVolt As String = String.Empty
        ' Input range DC_10V_ selects the 10V help image; any other value selects the 300V one.
        If m_DummyData.InputRange = STSPrint.CommonEnums.RANGE_INPUTS.DC_10V_ Then
            strVolt = "10V"
        Else
            strVolt = "300V"
        End If
        frm = New FrmHelpImage
        frm.Filename = MDGlobal.g_fMain.GetHelpImageFullPath(String.Format("CT - Winding Resistance {0}.jpg", strVolt))
        frm.ShowDialog()

        GoTo ExitProcedure
ControlError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitProcedure:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Reads the CT test plan array at the stored index, including when only a PT header is
    ''' present.
    ''' </summary>
    Public ReadOnly Property PlanTest() As STSPrint.structures.struct_Testplan
        Get
            Return m_MyData.CT_TestPlan(PlanTestIndex)
        End Get
    End Property
#Region "Management Enable/Disable button by protocol"
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True only when the device level is RUNNING. Several methods use this to skip
            ' database writes and tap checks during a run.
            Return MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property


    ''' <summary>
    ''' Pressing Enter in the current box during a run resends the test with the new current.
    ''' Because SaveControlValues does not write during a run, CreateDummyTest is given the working
    ''' copy directly.
    ''' </summary>
    Private Sub txtTestI_EventKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestI.EventKeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If IsRunningLevel Then
                    SaveControlValues()
                    Dim newdb As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
                    MDGlobal.g_fMain.TCPProtocol.ResendTest(newdb)
                End If
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Public Sub RefreshControlsByProtocol()
        Try

            CheckLicense()

            ' Without remote control, the run buttons are disabled and the body is editable.
            If Not MDGlobal.g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False
                EnableBodyControl(True)
                CheckTap()


            Else
                Select Case MDGlobal.g_fMain.TCPProtocol.Device.State
                    Case ProtocolEnums.DeviceState.IDLE
                        UcFlash1.IsFlashOn = False
                        btnStop.Enabled = False
                        btnKeepValues.Enabled = False
                        EnableBodyControl(True)
                        btnStart.Enabled = True
                        CheckTap()


                    ' When not connected, only the tap buttons are updated; all other controls
                    ' keep their previous state.
                    Case ProtocolEnums.DeviceState.NOT_CONNECTED

                        CheckTap()
                    Case ProtocolEnums.DeviceState.RUNTEST
                        ' During a test run, tap changes are blocked. Clear and Evaluate are
                        ' hidden, overriding CheckLicense.
                        btnAddTap.Enabled = False
                        btnRemoveTap.Enabled = False

                        btnClear.Visible = False
                        btnEvaluate.Visible = False

                        Select Case MDGlobal.g_fMain.TCPProtocol.Device.Level
                            Case ProtocolEnums.DeviceLevel.START
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False
                            Case ProtocolEnums.DeviceLevel.RUNNING
                                UcFlash1.IsFlashOn = True
                                btnStart.Enabled = False
                                ' Stop is offered only after the device reports that run test was
                                ' pressed.
                                If MDGlobal.g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                    btnStop.Enabled = True
                                Else
                                    btnStop.Enabled = False
                                End If

                                ' In manual mode the test current can be changed during a run; the
                                ' change is sent through txtTestI_EventKeyDown.
                                If chkAuto.Checked = False Then
                                    txtTestI.Enabled = True
                                End If

                            Case ProtocolEnums.DeviceLevel.RUNTEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TEST
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False
                            Case ProtocolEnums.DeviceLevel.TYPE
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False
                                EnableBodyControl(False)
                        End Select
                End Select
            End If

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub


    Private Sub StartTest()
        Try

            ' Saves the controls first so the database built for the device has the latest values.
            SaveControlValues()

            Dim newdb As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            If MDGlobal.g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                ' The device is sent the record's ordinal key and the plan test type. Measured
                ' values come back through DeviceValuesCallback.
                MDGlobal.g_fMain.TCPProtocol.StartTest(newdb, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
                DisableAllButton()
                EnableBodyControl(False)
            End If

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    Private Sub StopTest()
        If MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            MDGlobal.g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub


    ''' <summary>
    ''' Replaces the working copy with the first test of the plan's type from the returned database.
    ''' A HighLight response for an executed test is saved. Any other response only refreshes the
    ''' displayed values.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)

        m_IsLoaded = False
        ' The returned record may carry another key, so the local ordinal key is kept and
        ' restored.
        Dim KeyDummy As Integer = m_DummyData.OrdinalKey
        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = KeyDummy

        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                FillControlValues()
                If Not CheckTapNrIsDefined(m_LastSelectedTap) Then
                    ' btnAddTap_Click saves when the add succeeds, so a successful add ends with a
                    ' save, like the Else branch.
                    btnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If
        Else
            ' Keep Values is enabled only in manual mode, and then only when the device allows it.
            If chkAuto.Checked = False Then
                btnKeepValues.Enabled = KeepValueEnable
            End If
            FillControlValues()
        End If
       
        m_IsLoaded = True

    End Sub
    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try

            ' Keep-values requests are sent only while the device is at the RUNNING level.
            If MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                MDGlobal.g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub EnableBodyControl(ByVal enable As Boolean)

        Try
            ' chkAuto takes the requested state before an executed record forces the rest of the
            ' body off.
            chkAuto.Enabled = enable
            ' An executed record locks editing but leaves the taps combo usable, so the user can
            ' still switch taps.
            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                enable = False
                cmbTaps.Enabled = True
            Else
                cmbTaps.Enabled = enable
            End If

            gboNominal.Enabled = enable


            cmbTestRange.Enabled = enable
            txtTestI.Enabled = enable
            cmbTestRange.Enabled = enable

            gboMeasures.Enabled = enable
            gboResults.Enabled = enable
            gboCompensation.Enabled = enable

            ' Clear and Evaluate are shown only for an executed record.
            If m_DummyData.Evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then

                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If

        Catch ex As Exception

        End Try


    End Sub
    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' Instrument models 5 and 6 get a warning message instead of a test start.
        If MDGlobal.g_fMain.instrumentModel = 5 Or MDGlobal.g_fMain.instrumentModel = 6 Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            StartTest()
        End If
    End Sub
    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

    ''' <summary>
    ''' Keep Values is not touched here; it is handled elsewhere.
    ''' </summary>
    Private Sub DisableAllButton()
        Try

            btnStart.Enabled = False
            btnStop.Enabled = False
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False

        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub


    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
#End Region
End Class
