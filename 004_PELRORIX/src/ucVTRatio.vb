' Edits one voltage transformer ratio test from the VT test plan. Setting PlanTestIndex loads the
' test into the working copy m_DummyData: either a clone of the stored test or defaults seeded
' from the first VT header. It then shows the working copy in the controls and sets the buttons
' from the device protocol state. Edits flow back through SaveValues into the working copy, and
' reach m_MyData and the owning FrmResult only through SaveControlValues and Save. While the
' device is connected, StartTest sends a temporary database built from the working copy;
' DeviceValuesCallback replaces the working copy with the measured values and stores them.
' PT_MyData must be set before PlanTestIndex, and Init before any Save.
Option Explicit On
Option Strict Off
Imports System.Windows.Forms
Imports STSPrint

Public Class ucVTRatio
    Inherits UserControl

    ''' <summary>
    ''' Raised from the control's own Validated handler with the same sender and arguments, so a
    ''' container learns when the whole control has been validated.
    ''' </summary>
    Public Event EventUserControlValidated(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Kept False while values are pushed into the controls; CheckLimits and the nominal-type
    ''' handler return early while it is False, so filling the controls neither recomputes the ratio
    ''' nor saves.
    ''' </summary>
    Dim m_IsLoaded As Boolean
    ''' <summary>
    ''' The whole database; the PlanTestIndex setter, PlanTest and ResetDummyData index into its
    ''' VT_TestPlan and VT_Header arrays, so it must be assigned first.
    ''' </summary>
    Dim m_MyData As MDDatabase.structDatabase
    ''' <summary>
    ''' Working copy of the ratio test that the controls edit; it reaches m_MyData only through
    ''' SaveTest in SaveControlValues, and only when the device is not running.
    ''' </summary>
    Dim m_DummyData As structures.struct_VT_RATIO
    Dim m_TestPlanIndex As Integer
    ''' <summary>
    ''' Receiver of Save and SaveOnlyCurrentChange; assigned through Owner by Init.
    ''' </summary>
    Dim m_FormResult As FrmResult

    Public Sub New()
        InitializeComponent()
        ' gcNomProc is a shared stack of procedure names; each procedure below that uses On Error
        ' pushes its name on entry and removes the last entry on exit.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub

#Region "Properties"

    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            PT_MyData = m_MyData
        End Get
        Set(ByVal Value As MDDatabase.structDatabase)
            m_MyData = Value
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            PlanTestIndex = m_TestPlanIndex
        End Get
        Set(ByVal Value As Integer)
            m_IsLoaded = False
            m_TestPlanIndex = Value
            Try
                ' PT_Electronic is set before ResetDummyData runs at 55, because that method reads
                ' it to choose the RatioType of a fresh test; an exception here is reported and
                ' loading goes on.
                If m_MyData.VT_TestPlan(m_TestPlanIndex).testtype = structures.MODULE_ID.VT_RATIO_ELECTRONICS Then
                    PT_Electronic = True
                    lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucVTRatio.lblHeader.Text1", "")
                Else
                    PT_Electronic = False
                    lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucVTRatio.lblHeader.Text", "")
                End If
            Catch ex As Exception
                Call MDGlobal.g_fMain.ManageInternalError(ex)
            End Try
            m_IsLoaded = False
            ' Reset and fill run with m_IsLoaded False, so the combo SelectedIndexChanged handlers
            ' fired by the fill do not overwrite NomVRatio. On the defaults path ResetDummyData
            ' already calls FillControlValues, so the controls are filled twice.
            ResetDummyData()
            FillControlValues()
            m_IsLoaded = True
            Call RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

    Public Property PT_Electronic() As Boolean
        Get
            ' Electronic mode is not stored anywhere else; it is read back from the visibility of
            ' the external voltage group, which is hidden in electronic mode.
            PT_Electronic = Not gboExternalV.Visible
        End Get
        Set(ByVal Value As Boolean)
            gboExternalV.Visible = Not Value
            If Not Value Then
                ' With the external voltage group shown, the measured and results groups sit 60
                ' pixels lower (190 and 285 instead of 130 and 225) to leave room for it.
                gboMeasured.Location = New Point(0, 190)
                gboResults.Location = New Point(0, 285)
            Else
                gboMeasured.Location = New Point(0, 130)
                gboResults.Location = New Point(0, 225)
            End If
        End Set
    End Property

#End Region

#Region "Methods"

    Private Sub ChangeUserControlMessages()
        Call gcNomProc.Add("ucVTRatio:ChangeUserControlMessages")

        ' Shared handler pattern: GestError returning 1 retries the failing line, 2 resumes at the
        ' next line, and 0 falls through to Exit_Proc, which pops this procedure's name.
        On Error GoTo Gest_Err
        GoTo Exit_Proc
Gest_Err:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_Proc:
        Call gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        Call gcNomProc.Add("ucVTRatio:SetUserControlLayout")

        On Error GoTo Gest_Err
        ' Every control in PnlVTRatio is enabled only when the file header is not read-only.
        Call EnableControls(PnlVTRatio, Not m_MyData.FileHeader.ReadOnly_)
        GoTo Exit_Proc
Gest_Err:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_Proc:
        Call gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub FillControlValues()
        Call gcNomProc.Add("ucVTRatio:FillControlValues")

        On Error GoTo Gest_Err
        UpdateUI(m_DummyData)
        ' While the device is running, the tap buttons are left to RefreshControlsByProtocol,
        ' which disables them during a test.
        If Not IsRunningLevel Then
            CheckTap()
        Else
            'Do nothing
        End If
        GoTo Exit_Proc
Gest_Err:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_Proc:
        Call gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub CheckLicense()
        Call gcNomProc.Add("ucVTRatio:CheckLicense")

        On Error GoTo Gest_Err
        ' All five buttons are shown only with a valid base license; RefreshControlsByProtocol
        ' calls this first and may then hide Clear and Evaluate again while a test runs.
        btnStart.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnStop.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        btnClear.Visible = MDGlobal.g_fMain.isBaseLicenseValid
        GoTo Exit_Proc
Gest_Err:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_Proc:
        Call gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "Event Definition"

    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Call gcNomProc.Add("ucVTRatio:EventLoad_UserControl")

        On Error GoTo Gest_Err
        ' Held False during translation and layout so handlers triggered by these changes do
        ' nothing until loading ends.
        m_IsLoaded = False
        Call CheckLicense()
        MDGlobal.g_fMain.Translations.TranslateControls(Me.Name, Me)

        Call SetUserControlLayout()
        Call ChangeUserControlMessages()
        m_IsLoaded = True
        GoTo Exit_Proc
Gest_Err:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_Proc:
        Call gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventValidated_UserControl(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Validated
        RaiseEvent EventUserControlValidated(sender, e)
    End Sub

    Private Sub rtxtTestNominals_Validate(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTestFrequency.Validated, txtTestV.Validated
        ' A new test frequency or test voltage can change the allowed maximum, so CheckLimits
        ' recomputes it and clamps the test voltage.
        CheckLimits()
    End Sub

    Private Sub txtNomVPrimary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomVPrimary.Validated, txtNomVSecondary.Validated
        Try
            ' Both nominal values are read whichever box fired; the ratio is then recomputed by
            ' calling the combo handler directly, which still returns early while m_IsLoaded is
            ' False.
            m_DummyData.NomVPrimary = txtNomVPrimary.PT_TxtValue
            m_DummyData.NomVSecondary = txtNomVSecondary.PT_TxtValue
            cmbNomVPrimType_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub cmbNomVPrimType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNomVPrimType.SelectedIndexChanged, cmbNomVSecType.SelectedIndexChanged
        Try
            If Not m_IsLoaded Then Exit Sub
            ' The combo SelectedIndex is stored as the type value itself; SaveValues does the
            ' same, so the index and the NOMINAL_VOLTAGE value are treated as one.
            m_DummyData.NomVPrimType = cmbNomVPrimType.SelectedIndex
            m_DummyData.NomVSecType = cmbNomVSecType.SelectedIndex
            m_DummyData.NomVRatio = CalculateNominalRatio()
            Call SetTextBoxValue(txtNomVRatio, m_DummyData.NomVRatio, "", True)
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when the denominator is 0 or the secondary type matches none of the three cases; a
    ''' primary of type OD_ leaves the numerator at 0 and so gives 0. Example: 11000 V LL_ over 110
    ''' V OD_ gives 11000 / (110 / 3) = 300.
    ''' </summary>
    Private Function CalculateNominalRatio() As Double
        Dim ret As Double
        Dim NumNom As Double
        Dim DenNom As Double

        ret = 0
        Try
            NumNom = 0
            DenNom = 0
            ' LN_ values are divided by √3 and OD_ secondaries by 3 before the
            ' ratio is taken. With 11000 V Line over 110 V Line the ratio is 100. When both sides
            ' are LN_ the √3 cancels and the ratio is also 100.
            Select Case m_DummyData.NomVPrimType
                Case CommonEnums.NOMINAL_VOLTAGE.LN_
                    NumNom = m_DummyData.NomVPrimary / Math.Sqrt(3)
                Case CommonEnums.NOMINAL_VOLTAGE.LL_
                    NumNom = m_DummyData.NomVPrimary
            End Select
            Select Case m_DummyData.NomVSecType
                Case CommonEnums.NOMINAL_VOLTAGE.LN_
                    DenNom = m_DummyData.NomVSecondary / Math.Sqrt(3)
                Case CommonEnums.NOMINAL_VOLTAGE.LL_
                    DenNom = m_DummyData.NomVSecondary
                Case CommonEnums.NOMINAL_VOLTAGE.OD_
                    DenNom = m_DummyData.NomVSecondary / 3
            End Select

            If DenNom <> 0 Then
                ret = NumNom / DenNom
            End If
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try

        Return ret
    End Function

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        Call gcNomProc.Add("ucVTRatio:btnHelp_Click")

        On Error GoTo Gest_Err
        Dim FimgHelp As FrmHelpImage
        Dim Query As String = String.Empty
        ' The help image depends on the test type and, for the non-electronic test, on the
        ' external voltage combo: index 0 picks the 300V image and any other index the 3V image.
        ' Any other test type leaves Query empty, so only ".jpg" is looked up.
        Select Case m_MyData.VT_TestPlan(m_TestPlanIndex).testtype

            Case structures.MODULE_ID.VT_RATIO_ELECTRONICS
                Query = "VT - Ratio Electronic"

            Case structures.MODULE_ID.VT_RATIO
                If cmbExternalV.SelectedIndex = 0 Then
                    Query = "VT - Ratio 300V"
                Else
                    Query = "VT - Ratio 3V"
                End If

        End Select
        Query &= ".jpg"
        FimgHelp = New FrmHelpImage
        ' The image file name comes from g_fMain's default member, indexed by the image name.
        FimgHelp.Filename = MDGlobal.g_fMain(Query)
        FimgHelp.ShowDialog()
        FimgHelp.Dispose()
        GoTo Exit_Proc
Gest_Err:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_Proc:
        Call gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "TEST"

    Public Property Owner() As FrmResult
        Get
            Owner = m_FormResult
        End Get
        Set(ByVal Value As FrmResult)
            m_FormResult = Value
        End Set
    End Property

    ''' <summary>
    ''' FormParent is Object, so under Option Strict Off the assignment to Owner is converted at run
    ''' time. ResetDummyData reads PlanTest, so m_MyData and the plan index must already be valid.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Owner = FormParent
        ResetDummyData()
    End Sub

    Private Sub ResetDummyData()
        With PlanTest
            ' A non-empty OrdinalKey means the plan entry already has a stored test; the working
            ' copy is then the Clone of that test, fetched by its first key.
            If .OrdinalKey.Length > 0 Then
                m_DummyData = m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0))
                m_DummyData = CType(m_DummyData.Clone(), structures.struct_VT_RATIO)
                Exit Sub
            End If
        End With

        ' Without a stored test, the working copy starts from a clone of the defaults and takes
        ' its nominal voltages and types from the first VT header.
        m_DummyData = CType(defaults.def_VTRATIO.Clone(), structures.struct_VT_RATIO)

        m_DummyData.NomVPrimary = m_MyData.VT_Header(0).PrimaryVoltage
        m_DummyData.NomVPrimType = m_MyData.VT_Header(0).VPrimType
        m_DummyData.NomVSecondary = m_MyData.VT_Header(0).SecondaryVoltage
        m_DummyData.NomVSecType = m_MyData.VT_Header(0).VSecType

        If m_DummyData.NomVSecondary <> 0 Then
            ' Here the nominal ratio is the plain quotient, without the √3 or 3 scaling of
            ' CalculateNominalRatio: for 11000 V LN_ over 110 V OD_ this gives 100, and the scaled
            ' value (about 173.2) replaces it once a nominal value or type is edited. A zero
            ' secondary keeps the default ratio.
            m_DummyData.NomVRatio = m_DummyData.NomVPrimary / m_DummyData.NomVSecondary
        End If
        If PT_Electronic Then
            m_DummyData.RatioType = CommonEnums.RATIO_TYPE.RATIOELECTRONIC_
        Else
            m_DummyData.RatioType = CommonEnums.RATIO_TYPE.RATIOV_
        End If
        m_DummyData.AutomaticTest = True
        Call FillControlValues()
    End Sub

#Region "TEST PLAN"

    ''' <summary>
    ''' Add is enabled only while the plan entry has no stored test and Remove only while it has
    ''' one, so these buttons keep at most one stored test per entry.
    ''' </summary>
    Public Sub CheckTap()
        With PlanTest
            If .OrdinalKey.Length > 0 Then
                btnAddTap.Enabled = False
                BtnRemoveTap.Enabled = True
            Else
                btnAddTap.Enabled = True
                BtnRemoveTap.Enabled = False
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Writes the controls into the working copy (and into m_MyData when not running), then hands
    ''' the whole database to Owner, which must have been set by Init.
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
    ''' Each combo is reloaded before its value is selected. The test voltage box is skipped while
    ''' the device runs or while it has focus, so an operator's edit during a run is not overwritten
    ''' by a refresh.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As structures.struct_VT_RATIO)
        Call SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        Call SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        chkAuto.Checked = Item.AutomaticTest

        Call SetTextBoxValue(txtNomVPrimary, Item.NomVPrimary, "V", True)
        Call LoadComboVPrimType(cmbNomVPrimType)
        Call SetComboVPrimType(cmbNomVPrimType, Item.NomVPrimType)
        Call SetTextBoxValue(txtNomVSecondary, Item.NomVSecondary, "V", True)
        Call LoadComboVSecType(cmbNomVSecType)
        Call SetComboVSecType(cmbNomVSecType, Item.NomVSecType)
        Call SetTextBoxValue(txtNomVRatio, Item.NomVRatio, "", True)

        ' Range outputs are listed and selected for the VT_RATIO module ID, in electronic mode as
        ' well.
        Call LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.VT_RATIO, m_MyData)
        Call SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.VT_RATIO, Item.TestRange, m_MyData)
        If (Not IsRunningLevel) And (Not txtTestV.Focused) Then Call SetTextBoxValue(txtTestV, Item.TestV, "V", True)
        Call SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)
        Call LoadComboExternalV(cmbExternalV)
        Call SetComboExternalV(cmbExternalV, Item.ExternalV)

        Call SetTextBoxValue(txtMeasVPrimary, Item.MeasVPrimary, "V", True)
        Call SetTextBoxValue(txtMeasVSecondary, Item.MeasVSecondary, "V", True)
        Call SetTextBoxValue(txtMeasVSecondaryAngle, Item.MeasVSecondaryAngle, "°", True)
        chkMeasIManualInput.Checked = Item.MeasVSecManualInput

        Call SetTextBoxValue(txtResCorrectedVSec, Item.ResCorrectedVSec, "V", True)
        Call SetTextBoxValue(txtResRatio, Item.ResRatio, "", True)
        txtResPolarity.Text = GetPolarityDesc(Item.ResPolarity)

        Call SetTextBoxValue(txtResErrorPer100, Item.ResErrorPer100, "%", False)
    End Sub

    ''' <summary>
    ''' Reads every control back into Item; RatioType has no control, so it is copied from the
    ''' working copy, and polarity is turned back from its displayed text by GetPolarityValue.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_VT_RATIO)

        Item.RatioType = m_DummyData.RatioType
        Item.Evaluation.execution = GetLblExecuted(lblExecuted)
        Item.Evaluation.evaluated = GetLblEvaluated(lblEvaluated)
        Item.AutomaticTest = chkAuto.Checked

        Item.NomVPrimary = txtNomVPrimary.PT_TxtValue
        Item.NomVPrimType = cmbNomVPrimType.SelectedIndex
        Item.NomVSecondary = txtNomVSecondary.PT_TxtValue
        Item.NomVSecType = cmbNomVSecType.SelectedIndex
        Item.NomVRatio = txtNomVRatio.PT_TxtValue
        ' The range combo index is mapped to an output value by GetOutputHIGHIAC rather than
        ' stored as the raw index.
        Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.VT_RATIO, m_MyData)
        Item.TestV = txtTestV.PT_TxtValue

        Item.TestFrequency = txtTestFrequency.PT_TxtValue
        Item.ExternalV = cmbExternalV.SelectedIndex

        Item.MeasVPrimary = txtMeasVPrimary.PT_TxtValue
        Item.MeasVSecondary = txtMeasVSecondary.PT_TxtValue
        Item.MeasVSecondaryAngle = txtMeasVSecondaryAngle.PT_TxtValue
        Item.MeasVSecManualInput = chkMeasIManualInput.Checked

        Item.ResCorrectedVSec = txtResCorrectedVSec.PT_TxtValue
        Item.ResRatio = txtResRatio.PT_TxtValue
        Item.ResPolarity = GetPolarityValue(txtResPolarity.Text)
        Item.ResErrorPer100 = txtResErrorPer100.PT_TxtValue
    End Sub

    ''' <summary>
    ''' The working copy is always refreshed from the controls; the database is written only when
    ''' the device is not running, so during a run values reach the device only through
    ''' CreateDummyTest.
    ''' </summary>
    Private Sub SaveControlValues()
        Call gcNomProc.Add("ucCBHeader:SaveControlValues")

        On Error GoTo Gest_Err
        SaveValues(m_DummyData)

        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        Else
            'Do nothing
        End If
        GoTo Exit_Proc
Gest_Err:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_Proc:
        Call gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Does nothing if a stored test already exists; otherwise the working copy is added to the
    ''' plan entry, the tap buttons flip, and everything is saved. DeviceValuesCallback also calls
    ''' this directly with Nothing arguments.
    ''' </summary>
    Private Sub BtnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        With PlanTest
            If .OrdinalKey.Length > 0 Then Return
        End With

        m_MyData.AddTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex), m_DummyData)
        CheckTap()
        Save()
    End Sub

    Private Sub BtnRemoveTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveTap.Click
        ' Once the stored test is removed, the plan entry has no ordinal key, so ResetDummyData
        ' rebuilds the working copy from the defaults and the header.
        m_MyData.RemoveTestNoTap(m_MyData.VT_TestPlan(PlanTestIndex))
        ResetDummyData()
        FillControlValues()
        Save()
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim fEval As FrmEvaluation = New FrmEvaluation
        ' The evaluation is replaced only when the dialog returns OK, and it is saved only when
        ' the working copy has an ordinal key above zero.
        fEval.Evaluation = m_DummyData.Evaluation
        If fEval.ShowDialog = Windows.Forms.DialogResult.OK Then
            m_DummyData.Evaluation = fEval.Evaluation
            Call UpdateUI(m_DummyData)
            If m_DummyData.OrdinalKey > 0 Then Call Save()
        End If
        fEval.Dispose()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(5)", ""), _
                           MDGlobal.g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            ' Only the result fields, result validity and evaluation go back to their defaults;
            ' nominals, test settings and measurements stay as they are before the save.
            m_DummyData.ResCorrectedVSec = defaults.def_VTRATIO.ResCorrectedVSec
            m_DummyData.ResErrorPer100 = defaults.def_VTRATIO.ResErrorPer100
            m_DummyData.ResPolarity = defaults.def_VTRATIO.ResPolarity
            m_DummyData.ResRatio = defaults.def_VTRATIO.ResRatio
            m_DummyData.ResultValidity = defaults.def_VTRATIO.ResultValidity
            m_DummyData.Evaluation = defaults.def_VTRATIO.Evaluation
            Call UpdateUI(m_DummyData)
            Call Save()
        End If
    End Sub

    Private Sub chkManualReading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMeasIManualInput.CheckedChanged
    End Sub

    Private Sub txtMeasVSecondary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMeasVSecondary.Validated
        Try
            ' Only the measured secondary box triggers a recalculation; measured primary and angle
            ' come from the working copy as last filled by SaveControlValues or the device
            ' callback.
            m_DummyData.MeasVSecondary = txtMeasVSecondary.PT_TxtValue
            CalcResults()
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub CalcResults()
        Try
            Dim MeasPrimaryLineRMS As Double
            Dim MeasSecondaryLineRMS As Double
            Dim TolPol As Double

            ' The primary line value is taken from the nominal primary (LN_ divided by √3), and
            ' the secondary line value from the measured secondary scaled up (LN_ times √3, OD_
            ' times 3).
            MeasPrimaryLineRMS = 0
            MeasSecondaryLineRMS = 0
            Select Case m_DummyData.NomVPrimType
                Case CommonEnums.NOMINAL_VOLTAGE.LN_
                    MeasPrimaryLineRMS = m_DummyData.NomVPrimary / Math.Sqrt(3)
                Case CommonEnums.NOMINAL_VOLTAGE.LL_
                    MeasPrimaryLineRMS = m_DummyData.NomVPrimary
            End Select
            Select Case m_DummyData.NomVSecType
                Case CommonEnums.NOMINAL_VOLTAGE.LN_
                    MeasSecondaryLineRMS = m_DummyData.MeasVSecondary * Math.Sqrt(3)
                Case CommonEnums.NOMINAL_VOLTAGE.LL_
                    MeasSecondaryLineRMS = m_DummyData.MeasVSecondary
                Case CommonEnums.NOMINAL_VOLTAGE.OD_
                    MeasSecondaryLineRMS = m_DummyData.MeasVSecondary * 3
            End Select

            ' Any zero among these leaves the previous results untouched and avoids dividing by
            ' zero.
            If m_DummyData.MeasVSecondary = 0 Or m_DummyData.NomVRatio = 0 Or m_DummyData.MeasVPrimary = 0 Then Exit Sub
            m_DummyData.ResRatio = m_DummyData.MeasVPrimary / m_DummyData.MeasVSecondary
            Call SetTextBoxValue(txtResRatio, m_DummyData.ResRatio, "", True)

            ' Example: measured 11000 V over 110.5 V gives a ratio of 99.548; against a nominal
            ' 100 the error is -0.452 %.
            m_DummyData.ResErrorPer100 = 100 * (m_DummyData.ResRatio - m_DummyData.NomVRatio) / m_DummyData.NomVRatio
            Call SetTextBoxValue(txtResErrorPer100, m_DummyData.ResErrorPer100, "%", False)

            ' Example: nominal primary 11000 V LL_, secondary LL_ measured 110.5 V and measured
            ' primary 11000 V give 110.5 × 11000 / 11000 = 110.5 V.
            m_DummyData.ResCorrectedVSec = (MeasSecondaryLineRMS * MeasPrimaryLineRMS) / m_DummyData.MeasVPrimary
            Call SetTextBoxValue(txtResCorrectedVSec, m_DummyData.ResCorrectedVSec, "V", True)
            ' A manual reading gives no polarity result and leaves both validities NOT_VALID_. Only
            ' an instrument reading is checked against the polarity tolerance.
            If m_DummyData.MeasVSecManualInput Then
                m_DummyData.ResultValidity.Ratio.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResultValidity.Polarity.Validity = structures.VALIDITY_.NOT_VALID_
                m_DummyData.ResPolarity = CommonEnums.POLARITY_.NOT_VALID_
            Else
                m_DummyData.ResultValidity.Ratio.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResultValidity.Polarity.Validity = structures.VALIDITY_.VALID_
                m_DummyData.ResPolarity = CommonEnums.POLARITY_.NOT_VALID_
                TolPol = m_MyData.VT_Header(0).Tolerances.TolPolarity
                ' The comparison is strict, so an angle equal to the first header's polarity
                ' tolerance is KO_; with a tolerance of 2, an angle of -1.5 is OK_ and 2 is KO_.
                If (Math.Abs(m_DummyData.MeasVSecondaryAngle) < TolPol) Then
                    m_DummyData.ResPolarity = CommonEnums.POLARITY_.OK_
                Else
                    m_DummyData.ResPolarity = CommonEnums.POLARITY_.KO_
                End If
            End If
            txtResPolarity.Text = GetPolarityDesc(m_DummyData.ResPolarity)
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first so TestRange, TestFrequency and TestV are current, then takes the maximum output
    ''' for the range at that frequency; any range other than 1 kV and 500 V uses the 2 kV limit.
    ''' Skipped while m_IsLoaded is False.
    ''' </summary>
    Private Sub CheckLimits()
        Dim TempMaxI As Double
        Try
            If Not m_IsLoaded Then Exit Sub
            SaveControlValues()

            TempMaxI = 0
            Select Case m_DummyData.TestRange
                Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                    TempMaxI = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_1kV_, m_DummyData.TestFrequency, False)
                Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                    TempMaxI = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)
                Case Else
                    TempMaxI = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)
            End Select
            ' The box gets the new maximum, and a stored test voltage above it is lowered to the
            ' maximum and shown.
            txtTestV.PT_TxtMaxValue = TempMaxI
            If m_DummyData.TestV > TempMaxI Then
                m_DummyData.TestV = TempMaxI
                Call SetTextBoxValue(txtTestV, m_DummyData.TestV, "V", True)
            End If
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' Read afresh from m_MyData on every access with the current index, so it follows any
            ' change to the plan made by add or remove.
            PlanTest = m_MyData.VT_TestPlan(PlanTestIndex)
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' Only the device Level decides this; State is not checked.
            IsRunningLevel = MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property


    Private Sub txtTestI_EventKeyDown(sender As Object, e As KeyEventArgs, Increment As Double) Handles txtTestV.EventKeyDown
        Try
            ' Enter in the test voltage box during a run saves the working copy (the database
            ' stays untouched while running) and resends a temporary database built from it, so
            ' the new voltage reaches the device.
            If e.KeyCode = Keys.Enter Then
                If IsRunningLevel Then
                    SaveControlValues()
                    Dim tempdb As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
                    MDGlobal.g_fMain.TCPProtocol.ResendTest(tempdb)
                End If
            End If
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Without remote control the device buttons are disabled and the body enabled. With it, the
    ''' buttons follow State, then Level: during RUNTEST the tap, Clear and Evaluate controls are
    ''' locked or hidden, TYPE locks the body, and NOT_CONNECTED only updates the tap buttons.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()

        Try
            '__Check license
            Call CheckLicense()

            If Not MDGlobal.g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False
                EnableBodyControl(True)
                CheckTap()
                Exit Sub
            End If

            Select Case MDGlobal.g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.RUNTEST
                    btnAddTap.Enabled = False
                    BtnRemoveTap.Enabled = False
                    btnClear.Visible = False
                    btnEvaluate.Visible = False
                    btnKeepValues.Enabled = False

                    Select Case MDGlobal.g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.RUNNING
                            UcFlash1.IsFlashOn = True
                            btnStart.Enabled = False
                            ' Stop is offered only while the device reports the run-test button as
                            ' pressed.
                            If MDGlobal.g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                btnStop.Enabled = True
                            Else
                                btnStop.Enabled = False
                            End If
                            ' In a manual run (automatic unchecked) the operator may change the
                            ' test voltage and keep values.
                            If Not chkAuto.Checked Then
                                txtTestV.Enabled = True
                                btnKeepValues.Enabled = True
                            End If
                        Case ProtocolEnums.DeviceLevel.START, _
                             ProtocolEnums.DeviceLevel.RUNTEST, _
                             ProtocolEnums.DeviceLevel.TEST
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                        Case ProtocolEnums.DeviceLevel.TYPE
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            EnableBodyControl(False)
                    End Select

                Case ProtocolEnums.DeviceState.IDLE
                    UcFlash1.IsFlashOn = False
                    btnStart.Enabled = True
                    btnStop.Enabled = False
                    EnableBodyControl(True)
                    CheckTap()
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    CheckTap()
            End Select

        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StartTest()
        Dim TempDb As MDDatabase.structDatabase
        Dim TempObject As Object

        Try
            Call SaveControlValues()

            ' The working copy is put in TempObject and read back after CreateDummyTest, so the
            ' OrdinalKey passed to StartTest comes from that copy.
            TempObject = m_DummyData
            TempDb = m_MyData.CreateDummyTest(PlanTest.testtype, TempObject)
            m_DummyData = CType(TempObject, structures.struct_VT_RATIO)

            ' A test starts only from IDLE; in any other state the values are saved and nothing is
            ' sent.
            If MDGlobal.g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                MDGlobal.g_fMain.TCPProtocol.StartTest(TempDb, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
                DisableAllButton()
                EnableBodyControl(False)
            End If

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub StopTest()

        ' Stop is sent only at RUNNING level; at other levels the click does nothing.
        If MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            MDGlobal.g_fMain.TCPProtocol.StopTestPlan()
            Call DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub

    ''' <summary>
    ''' Called by the protocol with a database holding the device values. The working copy becomes
    ''' the first test of this type in it but keeps its own OrdinalKey, so a later Save targets the
    ''' stored record.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, _
                                     ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, _
                                     ByVal KeepValueEnable As Boolean)
        Dim tempInt As Integer

        m_IsLoaded = False

        tempInt = m_DummyData.OrdinalKey
        m_DummyData = Database.GetFirstTest(PlanTest.testtype)
        m_DummyData.OrdinalKey = tempInt

        ' On a HighLight response an executed test is shown and stored: added as a new test when
        ' the plan entry has none, otherwise saved. Other responses only refresh the display.
        If (responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight) Then
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                FillControlValues()
                If PlanTest.OrdinalKey.Length = 0 Then
                    BtnAddTap_Click(Nothing, Nothing)
                Else
                    Call Save()
                End If
            End If
            m_IsLoaded = True
        Else
            FillControlValues()
            m_IsLoaded = True
        End If
    End Sub

    ''' <summary>
    ''' chkAuto follows the argument, but an executed test forces every other body control off. The
    ''' measured secondary box is enabled only for an executed test with manual input checked. Clear
    ''' and Evaluate are visible only for an executed test.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            chkAuto.Enabled = enable

            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                enable = False
                txtMeasVSecondary.Enabled = chkMeasIManualInput.Checked
            Else
                txtMeasVSecondary.Enabled = False
            End If

            gboNominals.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable

            txtTestV.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable

            cmbExternalV.Enabled = enable
            txtMeasVPrimary.Enabled = enable
            txtMeasVSecondaryAngle.Enabled = enable
            chkMeasIManualInput.Enabled = enable

            gboResults.Enabled = enable

            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' For instrumentModel values 5 and 6, message 535 is shown as a warning and no test
        ' starts.
        If MDGlobal.g_fMain.instrumentModel = 5 Or _
           MDGlobal.g_fMain.instrumentModel = 6 Then
            MessageBox.Show(CStr(MDMessages.Messages(535)), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Call StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Call StopTest()
    End Sub

    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try
            ' Keep values is sent only at RUNNING level; the buttons then stay disabled until
            ' RefreshControlsByProtocol enables them again.
            If MDGlobal.g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                MDGlobal.g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the device and tap buttons are disabled here; RefreshControlsByProtocol and CheckTap
    ''' enable them again according to the device state.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnAddTap.Enabled = False
            BtnRemoveTap.Enabled = False
            btnKeepValues.Enabled = False
        Catch ex As Exception
            Call MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region

End Class
