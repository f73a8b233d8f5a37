' Edits and runs one CT ratio test whose secondary current is taken from IEC 61850-9 sampled-value
' packets captured on a network adapter. A plan index selects the entry in the database structure
' m_MyData. The control edits a working copy, m_DummyData: UpdateUI pushes it into the controls,
' SaveValues reads it back, and Save hands m_MyData to the owning FrmResult. Starting a test sends
' a dummy database built from m_DummyData over the TCP protocol. The first device callback then
' starts a packet capture, tmrEndCapture stops it after the configured acquisition time, and
' tmrPollingIEC9 polls until the CSV output is ready to send. m_IsLoaded is False whenever
' controls are filled from code; PT_MyData must be set before Init or PlanTestIndex, and Owner
' (set by Init) before any save.
Imports NLog
Imports Ext_Controls
Imports Ext_Controls.Ext_Textbox
Imports STSPrint
Imports STSPRO.MDGlobal
Imports STSPRO.Utilities
Imports System.IO

Public Class ucCTRatioIEC9

    ''' <summary>
    ''' Passed to g_fMain.GetHelpImageFullPath by btnHelp_Click to locate the picture shown in the
    ''' help dialog.
    ''' </summary>
    Private Const HELP_IMAGE_FILENAME As String = "CT - Ratio IEC9.jpg"

    ''' <summary>
    ''' False while controls are being filled from code; the cmbTestRange and BUX label handlers
    ''' return early when it is False, so programmatic changes are not written back into
    ''' m_DummyData.
    ''' </summary>
    Private m_IsLoaded As Boolean
    Private m_LastSelectedTap As Integer = 1

    Private Shared log As Logger = LogManager.GetCurrentClassLogger()

    ''' <summary>
    ''' Database structure holding the test plan, CT headers and stored tests; it must be assigned
    ''' before Init or PlanTestIndex because ResetDummyData reads it, and Save passes it to the
    ''' owner form.
    ''' </summary>
    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As MDDatabase.structDatabase)
            m_MyData = value
        End Set
    End Property

    Dim m_MyData As MDDatabase.structDatabase
    ''' <summary>
    ''' Working copy of the test being edited: built by ResetDummyData from the stored test or the
    ''' defaults, replaced by UpdateData and DeviceValuesCallback, and written into m_MyData by
    ''' SaveControlValues.
    ''' </summary>
    Dim m_DummyData As structures.struct_CT_IEC9

    Private m_TestPlanIndex As Integer

    Public Sub New()
        InitializeComponent()
        ' gcNomProc is the shared stack of procedure names that the error-handled methods push on
        ' entry and pop at Endsub, so it has to exist before the first handler runs.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection()
        End If
    End Sub

    ''' <summary>
    ''' Setting the index reloads the whole control with m_IsLoaded cleared. The working copy is
    ''' rebuilt before the controls are filled from it, and RefreshControlsByProtocol runs last so
    ''' device and licence state override the button states CheckTap has just set.
    ''' </summary>
    Property PlanTestIndex() As Integer
        Get
            PlanTestIndex = m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            m_IsLoaded = False

            m_TestPlanIndex = value

            ResetDummyData()
            FillControlValues()

            RefreshControlsByProtocol()

            m_IsLoaded = True
        End Set
    End Property


    ''' <summary>
    ''' Follows the module's error pattern: the name is pushed on gcNomProc, and on error GestError
    ''' decides the next step. A result of 1 retries the failing statement with Resume, 2 skips it
    ''' with Resume Next, and 0 falls through to Endsub, which pops the last name so pushes and pops
    ''' stay paired.
    ''' </summary>
    Private Sub changeusercontrolmessages()

        gcNomProc.Add("ucctratioiec9:changeusercontrolmessages")

        On Error GoTo MngError

        GoTo Endsub
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub


    Private Sub setusercontrollayout()

        gcNomProc.Add("ucctratioiec9:setusercontrollayout")

        On Error GoTo MngError

        ' The whole panel is editable only when the file header is not read-only.
        EnableControls(PnlCTRatioI, Not m_MyData.FileHeader.ReadOnly_)

        GoTo Endsub
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
    ''' <summary>
    ''' Pushes m_DummyData into the controls. The tap buttons are refreshed only when the device is
    ''' not at RUNNING level, since CheckTap always enables one of them.
    ''' </summary>
    Private Sub FillControlValues()

        gcNomProc.Add("ucctratioiec9:fillcontrolvalues")

        On Error GoTo MngError

        UpdateUI(m_DummyData)
        If Not IsRunningLevel Then
            CheckTap()
        End If

        GoTo Endsub
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
    ''' <summary>
    ''' Start, Stop, Evaluate and Clear are shown only with a valid base licence; UpdateUI and
    ''' EnableBodyControl later set the visibility of Evaluate and Clear again from the execution
    ''' state.
    ''' </summary>
    Private Sub checklicense()
        gcNomProc.Add("ucctratioiec9:checklicense")

        On Error GoTo MngError

        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid

        GoTo Endsub
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' m_IsLoaded is held False while translation rewrites the control texts. The end-capture timer
    ''' is stopped and its interval set from StreamAcquisitionTime, which later bounds how long each
    ''' packet capture runs.
    ''' </summary>
    Private Sub EventLoad_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucCTRatioIEC9:EventLoad_UserControl")
        On Error GoTo MngError

        log.Debug("ucCTRatioIEC9 - Istanziato")
        m_IsLoaded = False

        checklicense()

        ' Translate User control 
        g_fMain.Translations.TranslateControls(Me.Name, Me)
        changeusercontrolmessages()

        tmrEndCapture.Stop()
        tmrEndCapture.Interval = My.Settings.StreamAcquisitionTime
        m_IsLoaded = True

        GoTo Endsub
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub
    ''' <summary>
    ''' Handles Validated for both the frequency and the current box. SaveControlValues runs first
    ''' so m_DummyData holds the typed values; TestI is then clamped to GetMaxOutput for the
    ''' selected range and frequency, and the box's maximum is updated. A frequency change re-clamps
    ''' only for AC_800A_, while a current change also covers the six EXT ranges. Example: if
    ''' GetMaxOutput returns 600 and TestI is 800, TestI becomes 600 and the box shows 600 A. Any
    ''' other range leaves TestI as typed.
    ''' </summary>
    Private Sub rTxtTestValues_Validate(ByVal sender As Object, ByVal e As EventArgs) Handles txtTestFrequency.Validated, txtTestI.Validated
        Dim l_MaxOutput As Double = 0

        SaveControlValues()

        If sender Is txtTestFrequency Then

            l_MaxOutput = 0
            Select Case m_DummyData.TestRange

                Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_800A_, m_DummyData.TestFrequency, False)
                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)

            End Select

        End If
        If sender Is txtTestI Then

            l_MaxOutput = 0
            Select Case m_DummyData.TestRange
                Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_800A_,
                                                          m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
                Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_2000A_,
                                                          m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
                Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_3000A_,
                                                          m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
                Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_,
                                                          m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
                Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_2,
                                                          m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
                Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_5000A_4,
                                                          m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
                Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                    l_MaxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.EXT_7000A_,
                                                          m_DummyData.TestFrequency, False)

                    If m_DummyData.TestI > l_MaxOutput Then
                        m_DummyData.TestI = l_MaxOutput
                    End If
                    txtTestI.PT_TxtMaxValue = l_MaxOutput
                    SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Ignored during reloads. Otherwise the combo index is mapped back to a range for the
    ''' current-mode module, and the BUX feedback selector is refreshed, since only the EXT ranges
    ''' show it.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbOutput(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged


        gcNomProc.Add("ucRationIEC9:EventSelectedIndexChanged_cmbOutput")

        On Error GoTo MngError

        If Not m_IsLoaded Then GoTo Endsub
        m_DummyData.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex,
                                                structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE,
                                                m_MyData)
        SetBUXSelectorVisibility()

        GoTo Endsub
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Toggles the feedback: V_10V_ becomes V_3V_, and any other value becomes V_10V_. SaveValues
    ''' then copies the controls into m_DummyData without touching TestFeedback, so the new feedback
    ''' survives, and UpdateUI redraws the selector image.
    ''' </summary>
    Private Sub lblBUXVoltageSelector_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblBUXVoltageSelector.Click
        If Not m_IsLoaded Then Exit Sub

        If m_DummyData.TestFeedback = CommonEnums.BUX_FEEDBACK.V_10V_ Then
            m_DummyData.TestFeedback = CommonEnums.BUX_FEEDBACK.V_3V_
        Else
            m_DummyData.TestFeedback = CommonEnums.BUX_FEEDBACK.V_10V_
        End If

        SaveValues(m_DummyData)
        UpdateUI(m_DummyData)

    End Sub
    ''' <summary>
    ''' The image path is built by g_fMain from HELP_IMAGE_FILENAME; the dialog is modal, so the
    ''' method waits until it closes.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click

        gcNomProc.Add("ucCTRatioIEC9:btnHelp_Click")

        On Error GoTo MngError

        With New FrmHelpImage
            .Filename = g_fMain.GetHelpImageFullPath(HELP_IMAGE_FILENAME)
            .ShowDialog()
        End With

        GoTo Endsub

MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private m_FormResult As FrmResult
    ''' <summary>
    ''' The result form that receives the database on Save and SaveOnlyCurrentChange; it stays
    ''' Nothing until Init runs.
    ''' </summary>
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(ByVal value As FrmResult)
            m_FormResult = value
        End Set

    End Property
    ''' <summary>
    ''' The parent is cast with CType to FrmResult, so a parent of any other type raises an
    ''' InvalidCastException here before the working copy is rebuilt.
    ''' </summary>
    Sub Init(ByVal FormParent As Object)
        Owner = CType(FormParent, FrmResult)
        ResetDummyData()
    End Sub

    ''' <summary>
    ''' Shows a clone of the incoming test and saves through the owner only when its execution is
    ''' EXECUTED_; any exception is routed to ManageInternalError.
    ''' </summary>
    Public Sub UpdateData(ByVal Data As structures.struct_CT_IEC9)
        Try
            ' Only DONE data is saved.
            m_DummyData = CType(Data.Clone, structures.struct_CT_IEC9)
            FillControlValues()
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' A plan entry with ordinal keys already has a stored test, so the test for the first key is
    ''' loaded from m_MyData. Otherwise a clone of the defaults is used, taking the nominal primary
    ''' current from the first tap of the first CT header when that header has taps, and the IEC
    ''' 61850-9 stream settings from the same header.
    ''' </summary>
    Private Sub ResetDummyData()
        'Create a dummy data structure
        Try
            Dim l_testplan As structures.struct_Testplan
            l_testplan = PlanTest
            If l_testplan.OrdinalKey.Length > 0 Then 'Tap
                m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_CT_IEC9).Clone
            Else 'No tap
                m_DummyData = CType(defaults.def_CTRATIOIEC9.Clone, structures.struct_CT_IEC9)

                If m_MyData.CT_Header(0).Taps.Length > 0 Then
                    m_DummyData.NomIPrimary = m_MyData.CT_Header(0).Taps(0).PrimaryCurrent
                End If
                m_DummyData.NominalIEC61850_9 = CType(m_MyData.CT_Header(0).NominalIEC61850_9.Clone,
                                                      structures.struct_IEC61850_9)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Exactly one of Add and Remove ends up enabled: Remove when the plan entry has a stored test
    ''' (non-empty OrdinalKey), Add when it has none.
    ''' </summary>
    Sub CheckTap()
        If PlanTest.OrdinalKey.Length > 0 Then
            'A tap has been selected, so disable the insertion of an additional one
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        Else
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Controls are copied into m_DummyData and m_MyData first so the owner receives the current
    ''' edits; Owner must already have been set by Init.
    ''' </summary>
    Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    ''' <summary>
    ''' Same order as Save, but the owner's SaveOnlyCurrentChange receives the database.
    ''' </summary>
    Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    ''' <summary>
    ''' The BUX voltage selector is shown only for the six EXT ranges; AC_800A_ and any other range
    ''' hide it.
    ''' </summary>
    Private Sub SetBUXSelectorVisibility()
        If _
            m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_2000A_ Or
            m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_3000A_ Or
            m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_ Or
            m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_2 Or
            m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 Or
            m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_7000A_ Then
            lblBUXVoltageSelector.Visible = True

        Else
            lblBUXVoltageSelector.Visible = False
        End If
        ' Image 0 marks V_10V_ feedback and image 1 marks any other value.
        If m_DummyData.TestFeedback = CommonEnums.BUX_FEEDBACK.V_10V_ Then
            lblBUXVoltageSelector.ImageIndex = 0
        Else
            lblBUXVoltageSelector.ImageIndex = 1
        End If

    End Sub
    ''' <summary>
    ''' Fills every control from Item. m_IsLoaded is False while the range combo is reloaded and
    ''' set, so cmbTestRange's handler ignores those changes; it always ends True, whatever it was
    ''' before. Clear and Evaluate are shown only for executed tests.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As structures.struct_CT_IEC9)
        m_IsLoaded = False

        If Item.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then

            btnClear.Visible = True
            btnEvaluate.Visible = True

        Else
            btnClear.Visible = False
            btnEvaluate.Visible = False
        End If

        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        SetTextBoxValue(txtNomIPrimary, Item.NomIPrimary, "A", True)

        ' The list is reloaded for the current-mode module before the range is selected, so the
        ' selected index matches the loaded entries.
        LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, m_MyData)
        SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE,
                               Item.TestRange, m_MyData)

        ' At RUNNING level the current box keeps what the user typed, because Enter in that box
        ' resends the test with that value.
        If Not IsRunningLevel Then
            SetTextBoxValue(txtTestI, Item.TestI, "A", True)
        End If

        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)


        SetTextBoxValue(txtMeasIPrimary, Item.MeasIPrimary, "A", True)

        SetTextBoxValue(txtSampledMeasure, Item.MeasISecondary, "A", True)
        SetTextBoxValue(txtMeasISecondaryAngle, Item.MeasISecondaryAngle, "°", True)

        SetTextBoxValue(txtResCorrectedISec, Item.ResCorrectedISec, "A", True)
        txtResPolarity.Text = GetPolarityDesc(Item.ResPolarity)
        SetTextBoxValue(txtResRatio, Item.ResRatio, "", True)
        SetTextBoxValue(txtResErrorPer100, Item.ResErrorPer100, "%", False)

        SetBUXSelectorVisibility()

        ' Stream identifiers are shown as text straight from the nominal IEC 61850-9 settings;
        ' SaveValues does not read them back.
        txtMacSender.Text = Item.NominalIEC61850_9.MACAddressSender
        txtMacReceiver.Text = Item.NominalIEC61850_9.MACAddressDestination
        txtSVID.Text = Item.NominalIEC61850_9.svID
        txtChannel.Text = Item.NominalIEC61850_9.Stream

        m_IsLoaded = True

    End Sub
    ''' <summary>
    ''' Reads every control into Item. Range, current and frequency are then copied to each
    ''' CT_RatioI test not yet executed and to the defaults, so pending tests and tests created
    ''' later use the same settings, while executed tests keep theirs.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_CT_IEC9)

        With Item.Evaluation
            .execution = GetLblExecuted(lblExecuted)
            .evaluated = GetLblEvaluated(lblEvaluated)

        End With

        Item.NomIPrimary = txtNomIPrimary.PT_TxtValue

        Item.TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, m_MyData)

        Item.TestI = txtTestI.PT_TxtValue
        Item.TestFrequency = txtTestFrequency.PT_TxtValue

        Item.MeasIPrimary = txtMeasIPrimary.PT_TxtValue
        Item.MeasISecondary = txtSampledMeasure.PT_TxtValue
        Item.MeasISecondaryAngle = txtMeasISecondaryAngle.PT_TxtValue

        Item.ResCorrectedISec = txtResCorrectedISec.PT_TxtValue
        Item.ResPolarity = GetPolarityValue(txtResPolarity.Text)
        Item.ResRatio = txtResRatio.PT_TxtValue
        Item.ResErrorPer100 = txtResErrorPer100.PT_TxtValue
        ' Any exception in this propagation is swallowed; Item has already been filled from the
        ' controls by then.
        Try
            For iTemp As Integer = m_MyData.CT_RatioI.GetLowerBound(0) To m_MyData.CT_RatioI.GetUpperBound(0)
                With m_MyData.CT_RatioI(iTemp)
                    If .Evaluation.execution <> structures.EXECUTION_.EXECUTED_ Then
                        .TestRange = Item.TestRange
                        .TestI = Item.TestI
                        .TestFrequency = Item.TestFrequency
                    End If
                End With
            Next
            defaults.def_CTRATIOIEC9.TestRange = Item.TestRange
            defaults.def_CTRATIOIEC9.TestI = Item.TestI
            defaults.def_CTRATIOIEC9.TestFrequency = Item.TestFrequency

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Copies the controls into m_DummyData and stores it in m_MyData; while the device is at
    ''' RUNNING level the database is left unchanged and only m_DummyData is updated.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")

        On Error GoTo MngError

        SaveValues(m_DummyData)

        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If

        GoTo Endsub
MngError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
Endsub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    ''' <summary>
    ''' Does nothing when the entry already has a stored test. Otherwise the working test is added
    ''' to the plan entry, the tap buttons follow the updated entry read through PlanTest, and the
    ''' database is saved. DeviceValuesCallback also calls this with Nothing arguments, which are
    ''' never read.
    ''' </summary>
    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        If PlanTest.OrdinalKey.Length > 0 Then Exit Sub
        m_MyData.AddTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData)

        CheckTap()
        Save()
    End Sub
    ''' <summary>
    ''' After removal the working copy is rebuilt, from the defaults when the entry no longer has
    ''' ordinal keys. The controls and the owner are then updated in that order.
    ''' </summary>
    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click

        Try
            m_MyData.RemoveTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex))
            ResetDummyData()
            FillControlValues()
            Save()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The edited evaluation replaces the working one only on OK. It is saved only when the test
    ''' has an ordinal key above zero, so a test that is not yet stored is only redrawn.
    ''' </summary>
    Private Sub btnEvaluate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        With New FrmEvaluation
            .Evaluation = m_DummyData.Evaluation

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                m_DummyData.Evaluation = .Evaluation
                UpdateUI(m_DummyData)
                If m_DummyData.OrdinalKey > 0 Then
                    Save()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' After confirmation, only the result fields and the evaluation go back to the defaults; test
    ''' settings and measured values stay, and the owner is saved.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If _
            MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""),
                            g_fMain.Translations.GetString("messageBoxWarningCaption", ""),
                            MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then

            m_DummyData.ResCorrectedISec = defaults.def_CTRATIOIEC9.ResCorrectedISec
            m_DummyData.ResErrorPer100 = defaults.def_CTRATIOIEC9.ResErrorPer100
            m_DummyData.ResPolarity = defaults.def_CTRATIOIEC9.ResPolarity
            m_DummyData.ResRatio = defaults.def_CTRATIOIEC9.ResRatio
            m_DummyData.Evaluation = defaults.def_CTRATIOIEC9.Evaluation
            UpdateUI(m_DummyData)

            Save()
        End If
    End Sub

    ''' <summary>
    ''' Only m_DummyData changes here; the value reaches m_MyData on the next SaveControlValues.
    ''' </summary>
    Private Sub txtNomIPrimary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomIPrimary.Validated
        Try
            m_DummyData.NomIPrimary = txtNomIPrimary.PT_TxtValue

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The value is written back to the box so it is reformatted with its unit, then the results
    ''' are recomputed from it.
    ''' </summary>
    Private Sub txtMeasISecondary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtSampledMeasure.Validated
        Try
            m_DummyData.MeasISecondary = txtSampledMeasure.PT_TxtValue
            SetTextBoxValue(txtSampledMeasure, m_DummyData.MeasISecondary, "A", True)
            CalcResults()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ratio is measured primary over measured secondary, and the corrected secondary is measured
    ''' secondary times nominal primary over measured primary. Example: primary 1000 A, secondary 5
    ''' A and nominal 800 A give a ratio of 200 and a corrected secondary of 4 A. Polarity is then
    ''' judged from the secondary angle against the first header's polarity tolerance.
    ''' </summary>
    Private Sub CalcResults()
        Try
            m_DummyData.ResRatio = m_DummyData.MeasIPrimary / m_DummyData.MeasISecondary
            SetTextBoxValue(txtResRatio, m_DummyData.ResRatio, "", True)
            SetTextBoxValue(txtResErrorPer100, m_DummyData.ResErrorPer100, "%", False)

            m_DummyData.ResCorrectedISec = m_DummyData.MeasISecondary * m_DummyData.NomIPrimary / m_DummyData.MeasIPrimary
            SetTextBoxValue(txtResCorrectedISec, m_DummyData.ResCorrectedISec, "A", True)

            ' Both validity flags are set VALID_ and polarity starts at NOT_VALID_, so an
            ' exception while reading the tolerance leaves the polarity NOT_VALID_.
            m_DummyData.ResultValidity.Ratio.Validity = structures.VALIDITY_.VALID_
            m_DummyData.ResultValidity.Polarity.Validity = structures.VALIDITY_.VALID_
            m_DummyData.ResPolarity = CommonEnums.POLARITY_.NOT_VALID_

            ' The comparison is strict, so an angle exactly equal to TolPolarity counts as
            ' KO_. With a 30° tolerance, -12° is OK_ and 170° is KO_.
            If _
                Math.Abs(m_DummyData.MeasISecondaryAngle) <
                m_MyData.CT_Header(0).Tolerances.TolPolarity Then
                m_DummyData.ResPolarity = CommonEnums.POLARITY_.OK_
            Else
                m_DummyData.ResPolarity = CommonEnums.POLARITY_.KO_
            End If

            txtResPolarity.Text = GetPolarityDesc(m_DummyData.ResPolarity)

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Re-read from m_MyData on every access, so it reflects any change made by AddTestNoTap or
    ''' RemoveTestNoTap.
    ''' </summary>
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            Return m_MyData.CT_TestPlan(PlanTestIndex)
        End Get
    End Property
    ''' <summary>
    ''' True while the device reports RUNNING level; several methods use it to skip database writes,
    ''' tap-button refreshes or overwriting the current box during a run.
    ''' </summary>
    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property
    Private Sub btnKeepValues_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' At RUNNING level, Enter in the current box saves the controls and resends a dummy test built
    ''' from the working copy; other keys, and any other level, do nothing.
    ''' </summary>
    Private Sub txtTestI_EventKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs,
                                      ByVal Increment As Double) Handles txtTestI.EventKeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.Enter AndAlso IsRunningLevel Then
                SaveControlValues()
                Dim l_TestDummy As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
                g_fMain.TCPProtocol.ResendTest(l_TestDummy)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Delegate Sub RaiseDeviceValues(ByVal Database As MDDatabase.structDatabase)

    ''' <summary>
    ''' Without remote control, Start and Stop are disabled and only the body and tap buttons follow
    ''' the data. With remote control, IDLE enables Start, NOT_CONNECTED only refreshes the tap
    ''' buttons, and RUNTEST locks the tap, Clear and Evaluate buttons before setting Start, Stop
    ''' and the flash by device level. Stop is enabled only at RUNNING after the run-test key was
    ''' pressed, and TYPE also locks the body.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            'licence management
            checklicense()
            If Not g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                EnableBodyControl(True)
                CheckTap()
                Exit Sub
            End If

            Select Case g_fMain.TCPProtocol.Device.State
                Case ProtocolEnums.DeviceState.IDLE
                    UcFlash1.IsFlashOn = False
                    btnStop.Enabled = False
                    EnableBodyControl(True)
                    btnStart.Enabled = True
                    CheckTap()
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    CheckTap()

                Case ProtocolEnums.DeviceState.RUNTEST
                    btnAddTap.Enabled = False
                    btnRemoveTap.Enabled = False
                    btnClear.Visible = False
                    btnEvaluate.Visible = False

                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False

                        Case ProtocolEnums.DeviceLevel.RUNNING
                            UcFlash1.IsFlashOn = True
                            btnStart.Enabled = False

                            If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                btnStop.Enabled = True
                            Else
                                btnStop.Enabled = False
                            End If

                        Case ProtocolEnums.DeviceLevel.RUNTEST
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TEST
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TYPE
                            UcFlash1.IsFlashOn = False
                            btnStart.Enabled = False
                            btnStop.Enabled = False
                            EnableBodyControl(False)
                    End Select
            End Select

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' IsCapturing is reset so the first device callback of this run starts a new capture. The
    ''' controls are saved first because the dummy test sent to the device is built from
    ''' m_DummyData, with the BUX type taken from the environment preferences.
    ''' </summary>
    Private Sub StartTest()

        Dim l_TestDummy As MDDatabase.structDatabase
        Try
            IsCapturing = False
            SaveControlValues()

            l_TestDummy = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            l_TestDummy.HwInfo.HW_ExtBUXType = g_EnvironmentPref.HW_ExtBUXType

            ' The test is sent only from IDLE. Exceptions in this method are reported through
            ' ManageInternalError.
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                g_fMain.TCPProtocol.StartTest(l_TestDummy, m_DummyData.OrdinalKey, PlanTest.testtype,
                                   New DelegateEventDeviceValues(AddressOf DeviceValuesCallback))
                DisableAllButton()
                EnableBodyControl(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The stop command is sent only at RUNNING level, but both timers and the packet capture are
    ''' stopped in every case.
    ''' </summary>
    Private Sub StopTest()
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            DisableAllButton()
            EnableBodyControl(False)
        End If

        tmrEndCapture.Stop()
        tmrPollingIEC9.Stop()
        FrmMain.eth_stopcapture()

    End Sub
    ''' <summary>
    ''' Receives device measurements. StartIEC9Capture acts only on the first call after StartTest.
    ''' The working copy is replaced by the first test of the returned database. For a HighLight
    ''' response on an executed test, the controls are filled and the test is stored: added as a new
    ''' test when the entry has no ordinal key, saved otherwise. Other responses only refresh the
    ''' controls.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase,
                                     ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure,
                                     ByVal KeepValueEnable As Boolean)

        StartIEC9Capture()
        m_IsLoaded = False

        ' in IEC9 protocol all the measures are order by channel, so in this callback
        ' the key must be save
        Dim l_myKey As Integer = m_DummyData.OrdinalKey
        m_DummyData = CType(Database.GetFirstTest(PlanTest.testtype), structures.struct_CT_IEC9)
        m_DummyData.OrdinalKey = l_myKey
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then

                FillControlValues()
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
    ''' An executed test forces every listed control off, whatever enable says. For other tests the
    ''' sampled-measure box is always disabled and the rest follow enable. Clear and Evaluate are
    ''' shown only for executed tests, and exceptions are ignored.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            If m_DummyData.Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then

                enable = False

            Else

                txtSampledMeasure.Enabled = False
            End If

            gboNominal.Enabled = enable
            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtTestI.Enabled = enable

            cmbTestRange.Enabled = enable
            txtTestFrequency.Enabled = enable
            txtMeasIPrimary.Enabled = enable
            txtMeasISecondaryAngle.Enabled = enable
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


    ''' <summary>
    ''' instrumentModel 6 always gets message 535 and returns. Model 5 gets the same message unless
    ''' the range is one of the six EXT ranges. Any other model goes straight to StartTest.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If g_fMain.instrumentModel = 6 Then
            ' model 6 : PADS#5
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
            Return
        End If

        If _
            g_fMain.instrumentModel = 5 AndAlso
            (Not m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_2000A_ And
            Not m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_3000A_ And
            Not m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_ And
            Not m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_2 And
            Not m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 And
            Not m_DummyData.TestRange = CommonEnums.RANGE_OUTPUTS.EXT_7000A_) Then
            ' model 5 : PADS#4
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
            Return
        End If

        StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub
    ''' <summary>
    ''' Only the enabled states change; RefreshControlsByProtocol enables them again from the device
    ''' state.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Operation handle returned by the capture functions. tmrPollingIEC9 polls it, and
    ''' tmrEndCapture replaces it with the handle returned by eth_stopcapture.
    ''' </summary>
    Dim dllIdOperation As Integer = 0
    ''' <summary>
    ''' Output path without extension; the capture writes a .csv and a .log file beside it, and the
    ''' polling timer reads the .csv.
    ''' </summary>
    Dim dllCapturedFileName As String

    ''' <summary>
    ''' Set by StartIEC9Capture and cleared by StartTest, so only one capture starts per run.
    ''' </summary>
    Dim IsCapturing As Boolean = False
    Dim IsProcessing As Boolean = False

    ''' <summary>
    ''' Starts the packet capture once per run. Both timers are stopped first so no earlier poll or
    ''' end tick fires against the new handle. The output name is the time of day with ':' and '.'
    ''' replaced by '_' so it forms a valid file name, and the adapter and Number come from the
    ''' nominal stream settings. Both timers then restart: one polls the operation, the other ends
    ''' the acquisition.
    ''' </summary>
    Private Sub StartIEC9Capture()
        Try
            If IsCapturing Then Exit Sub
            IsCapturing = True

            tmrPollingIEC9.Stop()
            tmrEndCapture.Stop()

            If Not System.IO.Directory.Exists(Constants.IEC9_FOLDER) Then _
                System.IO.Directory.CreateDirectory(Constants.IEC9_FOLDER)

            Dim filename As String = System.IO.Path.Combine(Constants.IEC9_FOLDER, "Streams.csv")
            dllCapturedFileName = System.IO.Path.Combine(Constants.IEC9_FOLDER,
                                                         "Packets " & System.DateTime.Now().ToLongTimeString().Replace(":", "_").Replace(".", "_"))
            log.Debug("dllCapturedFileName = {0}", dllCapturedFileName)

            log.Debug("Pronto a chiamare eth_start_capture")
            dllIdOperation = FrmMain.eth_start_capture(m_DummyData.NominalIEC61850_9.AdapterID,
                                                       filename, m_DummyData.NominalIEC61850_9.Number,
                                                       dllCapturedFileName & ".csv", dllCapturedFileName & ".log")
            log.Debug(
                "Effettuata chiamata a eth_start_capture - AdapterID = {0}; filename = {1}; Number = {2}; Out = {3}; Log = {4}; dllIdOperation = {5}",
                m_DummyData.NominalIEC61850_9.AdapterID,
                filename, m_DummyData.NominalIEC61850_9.Number,
                dllCapturedFileName & ".csv", dllCapturedFileName & ".log",
                dllIdOperation)
            tmrPollingIEC9.Start()
            tmrEndCapture.Start()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The timer stops itself so a slow call is not re-entered, and restarts only for codes 0, 5
    ''' and 6. Code 7 reads the CSV output and, if it is not empty, sends it over the TCP protocol;
    ''' code 8 shows an error and stops the capture. Codes 1 to 4, and any other value, end polling.
    ''' </summary>
    Private Sub tmrPollingIEC9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tmrPollingIEC9.Tick
        Try
            tmrPollingIEC9.Stop()
            Dim res As Integer = FrmMain.eth_operation_completion(dllIdOperation)
            log.Debug("Effettuata chiamata a eth_operation_completion - dllIdOperation = {0}, res = {1}",
                      dllIdOperation,
                      res)
            Select Case res
                'case = 0 "OPERATIONRUNNING" = 0
                'case = 1"OPERATIONCOMPLETE" = 1
                'case = 2 "FILENOTFOUND" = 2
                'case = 3 "INTERFACENOTFOUND" = 3
                'case = 4 "ERRORREADINGDEVICES" = 4
                Case 0, 5
                    'Case OPERATIONRUNNING, CAPTUREINPROGRESS
                    log.Debug("CAPTUREINPROGRESS - Restart timer tmrPollingIEC9")
                    tmrPollingIEC9.Start()
                Case 6
                    'Case CAPTURECOMPLETED
                    log.Debug("CAPTURECOMPLETED - Restart timer tmrPollingIEC9")
                    tmrPollingIEC9.Start()
                Case 7
                    'Case FILEREADY = 7
                    log.Debug("File pronto")
                    'Open file (read all content and close it)
                    Dim content As String
                    ' The whole file is read and closed by Using before it is sent.
                    Using sr As New StreamReader(Path.Combine(Constants.IEC9_FOLDER, dllCapturedFileName & ".csv"))
                        content = sr.ReadToEnd()
                    End Using
                    If Not String.IsNullOrEmpty(content) Then
                        log.Debug("File letto, pronto a chiamare SendIEC9 per inviare il file")
                        g_fMain.TCPProtocol.SendIEC9(structures.MODULE_ID.CT_RATIO_POLARITY_IEC9, content)
                    Else
                        log.Debug("File pacchetti NULL o vuoto")

                    End If
                Case 8 'PACKETSREADINGERROR
                    MessageBox.Show("Error packets reading", "PADS", MessageBoxButtons.OK,
                                    MessageBoxIcon.Exclamation)
                    tmrEndCapture.Stop()
                    FrmMain.eth_stopcapture()
                Case 1, 2, 3, 4
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' When the acquisition time ends, the capture is stopped once, and polling resumes on the stop
    ''' operation's handle until it reports the file ready.
    ''' </summary>
    Private Sub tmrEndCapture_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        tmrEndCapture.Tick
        tmrEndCapture.Stop()
        log.Debug("Tempo d'acquisizione pacchetti terminato. Stop a timer tmrEndCapture")
        log.Debug("Pronto a chiamare eth_stopcapture")
        dllIdOperation = FrmMain.eth_stopcapture()
        log.Debug("Effettuata chiamata a eth_stopcapture - dllIdOperation = {0}", dllIdOperation)
        tmrPollingIEC9.Start()
        log.Debug("Riavviato timer tmrPollingIEC9")
    End Sub


    Private Sub gboTestValues_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles gboTestValues.Enter

    End Sub
End Class
