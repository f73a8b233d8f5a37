Imports STSPrint
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.CommonEnums

''' <summary>
''' User control to manage the PT winding resistance test
''' </summary>
Public Class ucPTWinding

    Private m_IsLoaded As Boolean
#Region "Fields"
    Private m_MyData As structDatabase

    Private m_DummyData As struct_CT_WINDING
    Private m_TestPlanIndex As Integer
#End Region
    Sub New()
        Me.InitializeComponent()
        ' gcNomProc is shared, and is created here if missing so the Add calls in the methods do
        ' not fail.
        If IsNothing(Utilities.gcNomProc) Then Utilities.gcNomProc = New Collection()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Database property
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property PT_MyData As structDatabase
        Get
            PT_MyData = m_MyData
        End Get
        Set(value As structDatabase)
            m_MyData = value
        End Set
    End Property

    ''' <summary>
    ''' Manages the test plan index of the user control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PlanTestIndex As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(value As Integer)
            'Assign the index:
            m_IsLoaded = False
            m_TestPlanIndex = value

            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

#End Region


    Private Sub ChangeUserControlMessages()

        Utilities.gcNomProc.Add("ucPTWinding:ChangeUserControlMessages")
        ' Pattern used here: the method name is pushed on gcNomProc, and GestError returns 1 to
        ' retry the failing line or 2 to skip it. Any other value leaves through SalFn, which pops
        ' the name.
        On Error GoTo GestError
SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select


    End Sub

    ''' <summary>
    ''' Configura el layout del control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserControlLayout()
        Utilities.gcNomProc.Add("ucPTWinding:SetUserControlLayout")
        On Error GoTo GestError
        EnableControls(PnlCTWinding, Not m_MyData.FileHeader.ReadOnly_)

SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select

    End Sub


    ''' <summary>
    ''' Load in the controls the values of the database
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillControlValues()
        Utilities.gcNomProc.Add("ucPTWinding:FillControlValues")
        On Error GoTo GestError
        UpdateUI(m_DummyData)

        ' During a run, the tap buttons are left as set by RefreshControlsByProtocol.
        If Not IsRunningLevel Then
            CheckTap()
        End If


SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select


    End Sub


    ''' <summary>
    ''' Configura los labels y rangos de entrada para los campos de temperatura
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConfigureTemperatureFields()
        Utilities.gcNomProc.Add("ucPTWinding:ConfigureTemperatureFields")
        On Error GoTo GestError

        ' Only the limits and units text change here. Values already entered are not converted.
        ' Both units cover the same -40 to 100 °C band, which is -40 to 212 °F.
        If m_DummyData.TempType = structures.TEMP_TYPE.CELSIUS_ Then

            txtTempAmbientTemp.PT_TxtMinValue = -40
            txtTempAmbientTemp.PT_TxtMaxValue = 100.0
            txtTempAmbientTemp.PT_TxtUnitsText = "°C"


            txtTempReferenceTemp.PT_TxtMinValue = -40
            txtTempReferenceTemp.PT_TxtMaxValue = 100.0
            txtTempReferenceTemp.PT_TxtUnitsText = "°C"
        Else
            txtTempAmbientTemp.PT_TxtMinValue = CelsiusToFahrenheit(-40, 3)
            txtTempAmbientTemp.PT_TxtMaxValue = CelsiusToFahrenheit(100.0, 3)
            txtTempAmbientTemp.PT_TxtUnitsText = "°F"


            txtTempReferenceTemp.PT_TxtMinValue = CelsiusToFahrenheit(-40, 3)
            txtTempReferenceTemp.PT_TxtMaxValue = CelsiusToFahrenheit(100.0, 3)
            txtTempReferenceTemp.PT_TxtUnitsText = "°F"

        End If

SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select

    End Sub

    ''' <summary>
    ''' Calculates min and max resistance limits
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcMinMaxRes()

        ' Limits are a fixed voltage bound divided by the test current. For example, DC_6A_ on
        ' the 10V input at 2 A gives min 0.005/2 = 0.0025 Ω and max 7/2 = 3.5 Ω. DC_400A_ at 100
        ' A gives 0.000002 Ω to 0.05 Ω. Any other range or input range leaves the previous limits
        ' as they were.
        If (m_DummyData.TestI <> 0) Then
            Select Case m_DummyData.TestRange
                Case RANGE_OUTPUTS.DC_400A_

                    m_DummyData.TestMinRes = 0.0002 / m_DummyData.TestI
                    m_DummyData.TestMaxRes = 5.0 / m_DummyData.TestI

                Case RANGE_OUTPUTS.DC_6A_

                    m_DummyData.TestMinRes = 0.005 / m_DummyData.TestI

                    Select Case m_DummyData.InputRange
                        Case CommonEnums.RANGE_INPUTS.AC_V1_300V_
                            m_DummyData.TestMaxRes = 35.0 / m_DummyData.TestI
                        Case CommonEnums.RANGE_INPUTS.DC_10V_
                            m_DummyData.TestMaxRes = 7.0 / m_DummyData.TestI

                    End Select

                Case RANGE_OUTPUTS.EXT_3000A_
                    m_DummyData.TestMinRes = 0.005 / m_DummyData.TestI

                    Select Case m_DummyData.InputRange
                        Case CommonEnums.RANGE_INPUTS.AC_V1_300V_
                            m_DummyData.TestMaxRes = 25.0 / m_DummyData.TestI
                        Case CommonEnums.RANGE_INPUTS.DC_10V_
                            m_DummyData.TestMaxRes = 7.0 / m_DummyData.TestI

                    End Select

            End Select

        Else
            ' A zero test current sets both limits to 0 rather than dividing by zero.
            m_DummyData.TestMinRes = 0
            m_DummyData.TestMaxRes = 0

        End If

    End Sub

    ''' <summary>
    ''' Método que comprueba las Licencias
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckLicense()
        Utilities.gcNomProc.Add("ucPTWinding:CheckLicense")
        On Error GoTo GestError
        btnStart.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnStop.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnKeepValues.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnEvaluate.Visible = g_fMain.isPTTanDeltaLicenseValid
        btnClear.Visible = g_fMain.isPTTanDeltaLicenseValid

SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select


    End Sub

    ''' <summary>
    ''' Load the user control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EventLoad_ucCTWinding(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.gcNomProc.Add("ucPTWinding:EventLoad_ucPTWinding")
        On Error GoTo GestError
        m_IsLoaded = False
        CheckLicense()

        'Translations
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        'Configure the layout of the user control
        SetUserControlLayout()

        'Change the user control messages
        ChangeUserControlMessages()


        m_IsLoaded = True


SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select

    End Sub

    ''' <summary>
    ''' Manage the change of the ambient temperature measure
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EventCheckedChanged_rdTemp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdTempFahrenheit.CheckedChanged, rdTempCelsius.CheckedChanged
        Try
            If Not m_IsLoaded Then Exit Sub

            If Me.rdTempCelsius.Checked Then
                m_DummyData.TempType = structures.TEMP_TYPE.CELSIUS_
            Else
                m_DummyData.TempType = structures.TEMP_TYPE.FAHRENHEIT_
            End If

            'Configures the label of the temperatures if they are in Celsius or Fahrenheits
            ConfigureTemperatureFields()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Manage the change of the test range
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbTestRange_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTestRange.SelectedIndexChanged
        ' Changing the range recomputes and shows new limits.
        If Not m_IsLoaded Then Exit Sub

        'Save de value but not update
        SaveValues(m_DummyData)

        'Update de interface with the calc limits
        UpdateUI(m_DummyData)

    End Sub

    ''' <summary>
    ''' Manage the change of the input range
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>After change the radio button of the input range, update the maximun input current</remarks>
    Private Sub rbVoltage300_CheckedChanged(sender As Object, e As EventArgs) Handles rbVoltage300.CheckedChanged
        ' Both voltage buttons share one group, so every switch changes rbVoltage300.Checked and
        ' this single handler covers both.
        If Not m_IsLoaded Then Exit Sub

        'Save de value but not update
        SaveValues(m_DummyData)

        'Update de interface with the calc limits
        UpdateUI(m_DummyData)

    End Sub


#Region "Public"
    ''' <summary>
    ''' Result form that owns the user control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Owner As FrmResult

    ''' <summary>
    ''' Initialize the user control with the parent
    ''' </summary>
    ''' <param name="FormParent"></param>
    ''' <remarks></remarks>
    Public Sub Init(ByVal FormParent As Object)
        ' This throws if FormParent is not a FrmResult.
        Me.Owner = DirectCast(FormParent, FrmResult)
        ResetDummyData()
    End Sub

    ''' <summary>
    ''' Make clone of data when user control is created 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetDummyData()
        ' A non-empty OrdinalKey means the test is already stored, and its first key is loaded. A
        ' clone is taken so that edits touch the plan only when saved.
        If PlanTest.OrdinalKey.Length > 0 Then
            'Load in the dummy variable all the data of the current test
            m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), struct_CT_WINDING).Clone()

        Else
            'When the test is created new dummy data is taken from the default
            m_DummyData = defaults.def_CTWINDING.Clone
            ' Tests created from defaults start as automatic.
            m_DummyData.AutomaticTest = True
        End If

    End Sub

    ''' <summary>
    ''' Function that checks if there are taps in order to activate or not the appropiate buttons
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckTap()
        'check if exist taps in testPlan
        If PlanTest.OrdinalKey.Length > 0 Then
            ' Add and remove are mutually exclusive because a plan test holds at most one tap.
            Me.btnAddTap.Enabled = False
            Me.btnRemoveTap.Enabled = True
        Else
            Me.btnAddTap.Enabled = True
            Me.btnRemoveTap.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Save the values from the user control to the XML file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Save()
        'Save
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    ''' <summary>
    ''' Save taps only current change, no apply taps of other test
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

#End Region

    ''' <summary>
    ''' Load the winding test data passed as parameter in the GUI
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <remarks></remarks>
    Private Sub UpdateUI(ByRef Item As struct_CT_WINDING)


        ' This stops the Checked and SelectedIndex changes below from running their handlers and
        ' saving half-filled values. It is set back to True at the end whatever it was on entry.
        m_IsLoaded = False
        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)


        'Input range
        If Item.InputRange = CommonEnums.RANGE_INPUTS.DC_10V_ Then
            rbVoltage10.Checked = True
        Else
            rbVoltage300.Checked = True
        End If

        'Automatic Test
        chkAuto.Checked = Item.AutomaticTest

        'Nominal values
        SetTextBoxValue(txtNomResistance, Item.NomResistance, "Ω", True)


        'Test values
        If Not IsNothing(m_MyData.CT_Header) Then
            ' A non-null CT_Header selects the CT module output list, otherwise the PT list is
            ' used. SaveValues makes the same choice, so the stored range maps to the same combo
            ' index.
            LoadComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, m_MyData)
            SetComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, Item.TestRange, m_MyData)
        Else
            LoadComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.PT_WINDING_RESISTANCE, m_MyData)
            SetComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.PT_WINDING_RESISTANCE, Item.TestRange, m_MyData)

        End If

        'If the device is in running mode don't update the test current
        If Not IsRunningLevel Then SetTextBoxValue(txtTestI, Item.TestI, "A", True)

        ' CalcMinMaxRes writes m_DummyData, not Item. Every caller passes m_DummyData ByRef, so
        ' Item is the same storage and the recomputed limits show up in the two lines below. A
        ' different struct passed here would show its own stale limits.
        CalcMinMaxRes()

        SetTextBoxValue(txtTestMinRes, Item.TestMinRes, "Ω", True)
        SetTextBoxValue(txtTestMaxRes, Item.TestMaxRes, "Ω", True)

        'Measured Values
        SetTextBoxValue(txtMeasCurrentDC, Item.MeasCurrentDC, "A", True)
        SetTextBoxValue(txtMeasVoltageDC, Item.MeasVoltageDC, "V", True)


        'Compensation Values
        chkTempCompensation.Checked = Item.TempCompensation

        'Material
        LoadComboMaterial(cmbMaterial)
        SetComboMaterial(cmbMaterial, Item.Material)

        'Read the temp unit
        Call ConfigureTemperatureFields()
        ' ConfigureTemperatureFields reads m_DummyData.TempType, not Item. It must run before the
        ' temperature values are set so their unit text and ranges match.
        If Item.TempType = structures.TEMP_TYPE.FAHRENHEIT_ Then
            Me.rdTempFahrenheit.Checked = True
            Me.rdTempCelsius.Checked = False
        Else
            Me.rdTempFahrenheit.Checked = False
            Me.rdTempCelsius.Checked = True
        End If

        'Load the values
        '-----------------------------

        Call SetTextBoxValue(txtTempAmbientTemp, Item.TempAmbientTemp, txtTempAmbientTemp.PT_TxtUnitsText, False)
        Call SetTextBoxValue(txtTempReferenceTemp, Item.TempReferenceTemp, txtTempReferenceTemp.PT_TxtUnitsText, False)

        'Results
        SetTextBoxValue(txtResMeasuredRes, Item.ResMeasuredRes, "Ω", True)
        SetTextBoxValue(txtResCompensatedRes, Item.ResCompensatedRes, "Ω", True)
        SetTextBoxValue(txtResTime, Item.ResTime, "s", False)
        SetTextBoxValue(txtResStdDev, Item.ResStdDev, "%", True)

        SetTextBoxValue(Ext_Seconds, Item.Tmax, "s", True)
        ' The duration field is only shown and editable for manual tests.
        Ext_Seconds.Enabled = Not Item.AutomaticTest
        Ext_Seconds.Visible = Not Item.AutomaticTest


        m_IsLoaded = True

    End Sub

    Private Sub SaveValues(ByRef Item As struct_CT_WINDING)

        'Evaluation results
        Item.Evaluation.execution = GetLblExecuted(lblExecuted)
        Item.Evaluation.evaluated = GetLblEvaluated(lblEvaluated)

        'Nominal values
        Item.NomResistance = txtNomResistance.PT_TxtValue

        If Not IsNothing(m_MyData.CT_Header) Then
            Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, m_MyData)
        Else
            Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.PT_WINDING_RESISTANCE, m_MyData)
        End If

        Item.AutomaticTest = chkAuto.Checked

        'Test values
        Item.TestI = txtTestI.PT_TxtValue
        Item.TestMinRes = txtTestMinRes.PT_TxtValue
        Item.TestMaxRes = txtTestMaxRes.PT_TxtValue

        'Measured Values
        Item.MeasCurrentDC = txtMeasCurrentDC.PT_TxtValue
        Item.MeasVoltageDC = txtMeasVoltageDC.PT_TxtValue

        'Compensation Values
        Item.TempCompensation = chkTempCompensation.Checked
        ' Material is stored as the combo index, so the item order from LoadComboMaterial is part
        ' of the stored data.
        Item.Material = cmbMaterial.SelectedIndex

        'Read the temp unit
        If Me.rdTempFahrenheit.Checked Then
            Item.TempType = structures.TEMP_TYPE.FAHRENHEIT_
        Else
            Item.TempType = structures.TEMP_TYPE.CELSIUS_
        End If

        'Load the values
        '-----------------------------
        Item.TempAmbientTemp = Me.txtTempAmbientTemp.PT_TxtValue
        Item.TempReferenceTemp = Me.txtTempReferenceTemp.PT_TxtValue

        'Results
        Item.ResMeasuredRes = Me.txtResMeasuredRes.PT_TxtValue
        Item.ResCompensatedRes = Me.txtResCompensatedRes.PT_TxtValue
        Item.ResTime = Me.txtResTime.PT_TxtValue
        Item.ResStdDev = Me.txtResStdDev.PT_TxtValue

        Item.Tmax = Ext_Seconds.PT_TxtValue

        'Input Range
        If rbVoltage300.Checked Then
            Item.InputRange = CommonEnums.RANGE_INPUTS.AC_V1_300V_
        Else
            Item.InputRange = CommonEnums.RANGE_INPUTS.DC_10V_
        End If

    End Sub


    ''' <summary>
    ''' Save the values of the user control to database
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveControlValues()
        Utilities.gcNomProc.Add("ucPTWinding:SaveControlValues")
        On Error GoTo GestError
        ' m_DummyData is always updated from the controls. The database is written only when the
        ' device is not running.
        SaveValues(m_DummyData)


        'If the device is on Running level don't save the values into database
        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)

        End If

SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select

    End Sub


    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' Only one tap per plan test is allowed.
        If PlanTest.OrdinalKey.Length > 0 Then Exit Sub

        m_MyData.AddTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex) _
                              , m_DummyData)

        CheckTap()

        Save()
    End Sub


    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click

        ' After removal OrdinalKey is empty, so ResetDummyData falls back to defaults.
        m_MyData.RemoveTestNoTap(m_MyData.PT_TestPlan(PlanTestIndex))
        ResetDummyData()
        FillControlValues()
        Save()

    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click

        Dim FrmEval As New FrmEvaluation
        FrmEval.Evaluation = m_DummyData.Evaluation

        ' The evaluation is copied back only on OK, so Cancel leaves the test unchanged.
        If FrmEval.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_DummyData.Evaluation = FrmEval.Evaluation
            UpdateUI(m_DummyData)

            ' Only a test already stored is saved. Otherwise the new evaluation stays in memory.
            If m_DummyData.OrdinalKey > 0 Then Save()


        End If


    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then

            ' Only results and evaluation are reset, and the test setup is kept.
            m_DummyData.ResultValidity = defaults.def_CTWINDING.ResultValidity
            m_DummyData.Evaluation = defaults.def_CTWINDING.Evaluation
            m_DummyData.ResCompensatedRes = defaults.def_CTWINDING.ResCompensatedRes
            m_DummyData.ResMeasuredRes = defaults.def_CTWINDING.ResMeasuredRes
            m_DummyData.ResStdDev = defaults.def_CTWINDING.ResStdDev
            m_DummyData.ResTime = defaults.def_CTWINDING.ResTime

            UpdateUI(m_DummyData)

            Save()
        End If


    End Sub
    ''' <summary>
    ''' Return the test stored in the database
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property PlanTest As structures.struct_Testplan
        Get
            ' PlanTestIndex must be a valid index into PT_TestPlan before any member reads
            ' PlanTest.
            Return m_MyData.PT_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property


    Private Sub txtTestI_EventKeyDown(sender As Object, e As KeyEventArgs, Increment As Double) Handles txtTestI.EventKeyDown
        ' Pressing Enter during a run saves and resends the test with the new current. Outside a
        ' run, Enter does nothing here.
        Try
            If e.KeyCode = Keys.Enter Then
                If IsRunningLevel Then
                    'Save the values into DATABASE
                    SaveControlValues()

                    'Manage the counter of taps
                    Dim newValues As structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

                    g_fMain.TCPProtocol.ResendTest(newValues)

                End If


            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the controls from m_DummyData; the framework's own refreshes only repaint.
    ''' </summary>
    Public Shadows Sub Refresh()
        UpdateUI(m_DummyData)
        MyBase.Refresh()
    End Sub

    Private Sub btnKeepValues_Click(sender As Object, e As EventArgs) Handles btnKeepValues.Click
        Try
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                'Send the keep values command
                g_fMain.TCPProtocol.KeepValues()
                ' These stay disabled until RefreshControlsByProtocol enables them again.
                DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Disable all buttons that launch a command to the device
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisableAllButton()
        Try
            Me.btnStart.Enabled = False
            Me.btnStop.Enabled = False
            Me.btnKeepValues.Enabled = False
            Me.btnAddTap.Enabled = False
            Me.btnRemoveTap.Enabled = False

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Procedimiento que refresca los botones de control en función del estado del protocolo y del Device y del test seleccionado
    ''' </summary>
    Public Sub RefreshControlsByProtocol()

        'El procedimiento refresca los controles en funcion de:
        ' 1. Protoco
        ' 2. Device
        ' 3. Device level
        ' 4. Tipo de Test ( prevalece la seleccion del 4 al 1 )
        ' 5. Si el Device esta conectado se dehabilita el combo de las entradas de tensión (VL/Vh y Voltaje)
        Try
            'Comprueba la licencia PTTan
            CheckLicense()

            If Not g_fMain.RemoteControl Then
                'no protocol
                Me.UcFlash1.IsFlashOn = False
                Me.btnStart.Enabled = False
                Me.btnStop.Enabled = False
                Me.btnKeepValues.Enabled = False
                EnableProtocolControls(True)
                CheckTap()

            Else
                Select Case g_fMain.TCPProtocol.Device.State
                    Case ProtocolEnums.DeviceState.IDLE
                        Me.UcFlash1.IsFlashOn = False
                        Me.btnStart.Enabled = True
                        Me.btnStop.Enabled = False
                        Me.btnKeepValues.Enabled = False
                        EnableProtocolControls(True)
                        CheckTap()
                    ' When not connected only the tap buttons are refreshed, and the rest keep
                    ' their previous state.
                    Case ProtocolEnums.DeviceState.NOT_CONNECTED
                        CheckTap()
                    Case ProtocolEnums.DeviceState.RUNTEST
                        Me.UcFlash1.IsFlashOn = False
                        EnableProtocolControls(False)

                        Select Case g_fMain.TCPProtocol.Device.Level

                            Case ProtocolEnums.DeviceLevel.START

                            Case ProtocolEnums.DeviceLevel.RUNNING
                                Me.btnStop.Enabled = True
                                Me.UcFlash1.IsFlashOn = True

                                ' In a manual test the current stays editable during the run, and
                                ' Enter resends it.
                                If Not Me.chkAuto.Checked Then
                                    Me.txtTestI.Enabled = True
                                End If
                            Case ProtocolEnums.DeviceLevel.RUNTEST


                            Case ProtocolEnums.DeviceLevel.TEST


                            Case ProtocolEnums.DeviceLevel.TYPE


                        End Select

                    Case ProtocolEnums.DeviceState.STOPTEST

                End Select
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Procedimiento que habilita o deshabilita los controles de la ventana en función del estado del protocolo TCP
    ''' </summary>
    ''' <param name="enable"></param>
    ''' <remarks></remarks>
    Private Sub EnableProtocolControls(ByVal enable As Boolean)

        Try
            chkAuto.Enabled = enable

            'Si no puede ser editado, no se activa al actualizar los datos

            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then enable = False

            ' Clear and Evaluate are shown only for executed results, overriding the visibility
            ' set by CheckLicense.
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If
            gboCompensation.Enabled = enable
            gboLimits.Enabled = enable
            gboNominal.Enabled = enable
            txtTestI.Enabled = enable
            cmbTestRange.Enabled = enable
            gboMeasures.Enabled = enable
            gboResults.Enabled = enable

            If Not enable Then
                Me.btnStart.Enabled = False
                Me.btnStop.Enabled = False

                Me.btnAddTap.Enabled = False
                Me.btnRemoveTap.Enabled = False
                Me.btnKeepValues.Enabled = False

            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Método que arranca el test
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StartTest()

        Try
            'Grabar los datos
            SaveControlValues()

            'Crear una copia de los datos
            Dim newValues As structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

            'Arrancar el test
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                ' The test starts only from IDLE, and the measurements come back through
                ' DeviceValuesCallback.
                g_fMain.TCPProtocol.StartTest(newValues, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
                EnableProtocolControls(False)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Método que para el test
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StopTest()
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            EnableProtocolControls(False)
        End If
    End Sub

    Private Sub DeviceValuesCallback(ByVal Database As structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, KeepValueEnable As Boolean)
        'Evita que se ejecute el evento de la seleccion del combo
        Me.m_IsLoaded = False


        ' The test returned by the device carries a new key. The local key is restored after the
        ' copy below so that later saves update the test already in the plan.
        Dim copyOrdinalkey As Integer = m_DummyData.OrdinalKey


        'Actualiza los datos con los que llegan y permite una actualización
        m_DummyData = CType(Database.GetFirstTest(PlanTest.testtype), struct_CT_WINDING)

        'Asignar la key porque ya se ha almacenado con una nueva KEy
        m_DummyData.OrdinalKey = copyOrdinalkey

        If Not m_DummyData.AutomaticTest Then btnKeepValues.Enabled = KeepValueEnable

        ' On HighLight only an executed result is loaded and stored. The first executed result
        ' creates the tap, and later ones just save.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then

            'Check Result Evaluation
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then

                FillControlValues()

                ' btnAddTap_Click also saves, so each branch stores the result exactly once.
                If PlanTest.OrdinalKey.Length = 0 Then
                    btnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
            End If

            m_IsLoaded = True

        Else
            FillControlValues()

            m_IsLoaded = True
        End If


    End Sub


    ''' <summary>
    ''' Update the data from automatic process
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <remarks></remarks>
    Public Sub UpdateData(ByVal Data As struct_CT_WINDING)

        Try
            'Clona los datos
            m_DummyData = CType(Data.Clone(), struct_CT_WINDING)


            FillControlValues()

            ' Only executed results are persisted.
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then Save()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' These instrument models get a warning and the test is not started.
        If g_fMain.instrumentModel = CommonEnums.STSMODEL.EKAM_ Or g_fMain.instrumentModel = CommonEnums.STSMODEL.TDX_ Then
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            StartTest()
        End If
    End Sub


    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

    ''' <summary>
    ''' This handles Validating of both the range combo and the current box. It saves before the
    ''' m_IsLoaded check, so it runs even during a programmatic fill.
    ''' </summary>
    Private Sub txtTestI_Validated(sender As Object, e As EventArgs) Handles cmbTestRange.Validating, txtTestI.Validating
        'Actualiza la corriente maxima
        SaveControlValues()
        Dim limitMaxCurren As Double = 0

        ' Index 1 caps the current at 6 A and every other index at 100 A, so this depends on the
        ' combo's item order. For example, 8 A on index 1 becomes 6 A.
        If cmbTestRange.SelectedIndex = 1 Then
            limitMaxCurren = 6.0
        Else
            limitMaxCurren = 100.0
        End If

        txtTestI.PT_TxtMaxValue = limitMaxCurren

        If m_DummyData.TestI > limitMaxCurren Then
            m_DummyData.TestI = limitMaxCurren
            SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
        End If

        If Not m_IsLoaded Then Exit Sub
        UpdateUI(m_DummyData)

    End Sub

    Private Sub chkAuto_CheckedChanged(sender As Object, e As EventArgs) Handles chkAuto.CheckedChanged
        ' AutomaticTest in m_DummyData follows only on the next SaveValues.
        Ext_Seconds.Visible = Not chkAuto.Checked
        Ext_Seconds.Enabled = Not chkAuto.Checked
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Utilities.gcNomProc.Add("ucPTWinding:btnHelp_Click")
        On Error GoTo GestError
        ' A range without a suffix gives an empty part, for example "PT - Winding Resistance  -
        ' 10V.jpg".
        Dim myFilename As String = String.Format("PT - Winding Resistance {0} - {1}.jpg", GetOutputRangeSuffix, GetInputRangeSuffix)

        Dim FrmHelpImage As FrmHelpImage

        FrmHelpImage = New FrmHelpImage()
        FrmHelpImage.Filename = g_fMain(myFilename)
        FrmHelpImage.ShowDialog()

SalFn:
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

        Exit Sub
GestError:

        nGestError = Utilities.GestError(False)

        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo SalFn

        End Select
    End Sub

    Private Function GetOutputRangeSuffix() As String
        Dim myRes As String = ""

        Select Case m_DummyData.TestRange
            Case RANGE_OUTPUTS.DC_6A_
                myRes = "6A"
            Case RANGE_OUTPUTS.DC_400A_

                myRes = "400 A"
        End Select

        Return myRes
    End Function

    Private Function GetInputRangeSuffix() As String
        Dim myRes As String = String.Empty

        If m_DummyData.InputRange = CommonEnums.RANGE_INPUTS.DC_10V_ Then
            myRes = "10V"
        ElseIf m_DummyData.InputRange = CommonEnums.RANGE_INPUTS.AC_V1_300V_ Then
            myRes = "300V"
        End If

        Return myRes
    End Function

    Private Sub gboTestValues_Enter(sender As Object, e As EventArgs) Handles gboTestValues.Enter

    End Sub
End Class
