' Binds one CT Rogowski ratio test to this control. A working record, m_DummyData, comes from the
' stored test of the current plan entry or from the defaults. UpdateUI shows it in the controls,
' SaveValues reads it back, and SaveControlValues writes it into m_MyData; Save and
' SaveOnlyCurrentChange then pass the data to the owning FrmResult. Init sets the owner and builds
' the working record, so saving and filling depend on it having run first. While the device
' reports the RUNNING level, storing into m_MyData, the tap buttons, the test-current box and the
' chart are left untouched.
Option Compare Text

Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports DPFormLibraryNS
Imports ProtocolEnums

Partial Public Class ucCTRogowski
    Inherits System.Windows.Forms.UserControl
    Implements IUserControl

    ''' <summary>
    ''' Only keeps the procedure-name stack balanced; there are no messages to change.
    ''' </summary>
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucCTRogowski:ChangeUserControlMessages")
        On Error GoTo ERROR_LABEL
        GoTo EXIT_LABEL
' GestError decides how to continue. ERROR_RESUME retries the failing line, ERROR_RESUME_NEXT
' skips it, and ERROR_NO_ACTION falls through to EXIT_LABEL. In every case the name pushed on
' entry is removed from the end of gcNomProc.
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucCTRogowski:SetUserControlLayout")
        On Error GoTo ERROR_LABEL
        ' A read-only file disables every control in the panel, so the test can be viewed but not
        ' edited.
        EnableControls(PnlCTRogowski, Not m_MyData.FileHeader.ReadOnly_)
        GoTo EXIT_LABEL
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub FillControlValues()
        gcNomProc.Add("ucCTRogowski:FillControlValues")
        On Error GoTo ERROR_LABEL


        'Update test
        UpdateUI(m_DummyData)

        ' The tap buttons are only refreshed when no test is running on the device.
        If Not IsRunningLevel Then CheckTap()

        GoTo EXIT_LABEL
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub CheckLicense()
        gcNomProc.Add("ucCTRogowski:CheckLicense")
        On Error GoTo ERROR_LABEL
        ' The start, stop, keep, evaluate and clear buttons appear only with a valid base license;
        ' the other controls are not affected.
        btnStart.Visible = g_fMain.isBaseLicenseValid
        btnStop.Visible = g_fMain.isBaseLicenseValid
        btnKeepValues.Visible = g_fMain.isBaseLicenseValid
        btnEvaluate.Visible = g_fMain.isBaseLicenseValid
        btnClear.Visible = g_fMain.isBaseLicenseValid
        GoTo EXIT_LABEL
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTRogowski:btnHelp_Click")
        On Error GoTo ERROR_LABEL
        Dim frmImage As New FrmHelpImage()
        frmImage.Filename = g_fMain(HELP_IMAGE_FILENAME)
        frmImage.ShowDialog()
        ' ShowDialog blocks until the help image is closed, so the form can be disposed right
        ' after.
        frmImage.Dispose()
        GoTo EXIT_LABEL
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub
    Private Sub EventLoad_ucCTRogowski(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucCTRogowski:EventLoad_ucCTRogowski")
        On Error GoTo ERROR_LABEL

        ' m_IsLoaded stays False until every setup step has finished; UpdateUI uses it to decide
        ' whether to fill the graph Y-axis list. If an error ends the load early, it remains
        ' False.
        m_IsLoaded = False
        CheckLicense()
        ' Translation runs after CheckLicense has set button visibility and before the read-only
        ' layout is applied.
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        SetUserControlLayout()

        ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo EXIT_LABEL
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Both test boxes are stored on validation. Only a frequency change re-checks the current
    ''' limit, because GetMaxOutput takes the frequency as input.
    ''' </summary>
    Private Sub rTxtTestValues_Validate(ByVal sender As Object, ByVal e As EventArgs) Handles txtTestFrequency.Validated, txtTestI.Validated
        SaveControlValues()
        If (sender Is txtTestFrequency) Then
            SetMaxOutput()
        End If
    End Sub
    ''' <summary>
    ''' Limits the test current to what the selected output range can give at the test frequency.
    ''' Ranges not listed leave the limit and the current as they are.
    ''' </summary>
    Private Sub SetMaxOutput()
        Dim maxOutput As Double = 0R
        Select Case m_DummyData.TestRange
            Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                maxOutput = GetMaxOutput(RANGE_OUTPUTS.AC_800A_, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                maxOutput = GetMaxOutput(RANGE_OUTPUTS.EXT_3000A_, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                maxOutput = GetMaxOutput(RANGE_OUTPUTS.EXT_2000A_, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                maxOutput = GetMaxOutput(RANGE_OUTPUTS.EXT_5000A_, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                maxOutput = GetMaxOutput(RANGE_OUTPUTS.EXT_5000A_2, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                maxOutput = ranges.GetMaxOutput(RANGE_OUTPUTS.EXT_5000A_4, m_DummyData.TestFrequency, False)
            Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                maxOutput = GetMaxOutput(RANGE_OUTPUTS.EXT_7000A_, m_DummyData.TestFrequency, False)
            Case Else
                Exit Sub
        End Select

        With txtTestI
            .PT_TxtMaxValue = maxOutput
        End With
        ' For example, with a limit of 500 and TestI at 600, TestI becomes 500 and the box is
        ' rewritten. This happens after SaveControlValues has already run in the validation
        ' handler.
        If m_DummyData.TestI > maxOutput Then
            m_DummyData.TestI = maxOutput
            SetTextBoxValue(txtTestI, m_DummyData.TestI, "A", True)
        End If
    End Sub

#Region "Property"
    ''' <summary>
    ''' Form that receives the data on Save and SaveOnlyCurrentChange.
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

    Public Sub Init(ByVal FormParent As Object) Implements IUserControl.Init
        ' FormParent is passed as Object and converted to FrmResult on assignment, so a parent of
        ' another type fails here.
        Owner = FormParent
        ResetDummyData()
    End Sub

    Private Sub ResetDummyData()
        Dim t = PlanTest
        ' A plan entry with ordinal keys already has a stored test. The first key selects it, and
        ' its Clone becomes the working record.
        If t.OrdinalKey.Length > 0 Then
            m_DummyData = CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), structures.struct_CT_ROGOWSKI).Clone()
        Else
            ' With no stored test, the defaults are used. The nominal primary current is taken
            ' from the first tap of the first CT header, if that header has any taps.
            m_DummyData = defaults.def_CTROGOWSKI.Clone()
            If m_MyData.CT_Header(0).Taps.Length > 0 Then
                m_DummyData.NomIPrimary = m_MyData.CT_Header(0).Taps(0).PrimaryCurrent
            End If
            m_DummyData.AutomaticTest = True
        End If
    End Sub

    Public Sub CheckTap()
        ' A plan entry can hold only one test here, so exactly one of Add and Remove is enabled.
        If PlanTest.OrdinalKey.Length > 0 Then
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = True
        Else
            btnAddTap.Enabled = True
            btnRemoveTap.Enabled = False
        End If
    End Sub

    Public Sub Save() Implements IUserControl.Save
        ' Control values go into m_MyData first, so the owner receives the current edits.
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange() Implements IUserControl.SaveOnlyCurrentChange
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    Private Sub UpdateUI(ByRef Item As structures.struct_CT_ROGOWSKI)
        'Evaluation
        SetLblExecuted(lblExecuted, Item.Evaluation.execution)
        SetLblEvaluated(lblEvaluated, Item.Evaluation.evaluated)

        ' Controls are filled in order: nominal values, range, test current and frequency,
        ' results, grid and chart.
        chkAuto.Checked = Item.AutomaticTest

        'Test setting
        SetTextBoxValue(txtNomIPrimary, Item.NomIPrimary, "A", True)
        SetTextBoxValue(txtNomVSecondary, Item.NomVSecondary, "V", True)
        SetTextBoxValue(txtNomFrequency, Item.NomFrequency, "Hz", True)
        SetTextBoxValue(txtTestTime, Item.AutomaticTestTime, "s", True)

        ' The range list is rebuilt before the stored range is selected in it. The BUX selector
        ' visibility depends on that selection.
        LoadComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.CT_ROGOWSKY_RATIO, m_MyData)
        SetComboOutputsHIGHIAC(cmbTestRange, MODULE_ID.CT_ROGOWSKY_RATIO, Item.TestRange, m_MyData)

        SetBUXSelectorVisibility()

        ' While running, the test-current box keeps its current content instead of the stored
        ' value.
        If Not IsRunningLevel Then SetTextBoxValue(txtTestI, Item.TestI, "A", True)

        SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)

        'Results
        SetTextBoxValue(txtMeasIPrimary, Item.MeasIPrimary, "A", True)

        chkMeasVManualInput.Checked = Item.MeasVManualInput
        SetTextBoxValue(txtMeasVSecondary, Item.MeasVSecondary, "V", True)
        SetTextBoxValue(txtMeasVSecondaryAngle, Item.MeasVSecondaryAngle, "°", True)

        SetTextBoxValue(txtCorrectedIPrim, Item.CorrectedIPrim, "A", True)
        SetTextBoxValue(txtCorrectedVSec, Item.CorrectedVSec, "V", True)

        SetTextBoxValue(txtResVSecErrorPer100, Item.ResVSecErrorPer100, "%", False)
        txtResPolarity.Text = GetPolarityDesc(Item.ResPolarity)

        LoadMeasuresGrid(Item)

        'Graphic
        If Not IsRunningLevel Then
            ' The Y-axis choices are loaded only before the control has finished loading; after
            ' that the existing list is reused.
            If Not m_IsLoaded Then LoadComboCTRogowskyYAxis(cmbGraphYAxis)
            SetComboCTRogowskyYAxis(cmbGraphYAxis, Item.GraphYAxis)

            ' The chart is reset and redrawn from the record's measures using its selected Y axis.
            InitializeCTRogowskyChart(chartRogowsky)
            RedrawCTRogowskyChart(chartRogowsky, Item.GraphYAxis, Item)
        End If

    End Sub


#Region "Measures grid"

    ''' <summary>
    ''' Builds a new table on each call and binds it to griMeasures, with one row per entry of
    ''' item.Measures. If Measures is Nothing, an empty table with all twelve columns is bound.
    ''' </summary>
    Private Sub LoadMeasuresGrid(ByRef item As structures.struct_CT_ROGOWSKI)
        gcNomProc.Add("ucCTRogowsky:LoadGridTestPoints")
        On Error GoTo ERROR_LABEL

        Dim i As Integer
        Dim iImag As Integer

        Dim Dt As New DataTable("CTROG_TESTMEASURES")
        Dim r As DataRow = Nothing
        Dim imgChecked As Bitmap
        Dim imgEval As Bitmap

        Dt.Rows.Clear()

        With Dt.Columns
            .Clear()
            .Add("colMeasExecuted", Type.GetType("System.Object"))
            .Add("colMeasNumber", Type.GetType("System.Int32"))
            .Add("colMeasTestTime", Type.GetType("System.String"))
            .Add("colMeasTestCurrent", Type.GetType("System.String"))
            .Add("colMeasTestFreq", Type.GetType("System.String"))
            .Add("colMeasPrimaryCurrent", Type.GetType("System.String"))
            .Add("colMeasVsec", Type.GetType("System.String"))
            .Add("colMeasPhiVSec", Type.GetType("System.String"))
            .Add("colMeasRatio", Type.GetType("System.String"))
            .Add("colMeasErrorV", Type.GetType("System.String"))
            .Add("colMeasPolarity", Type.GetType("System.String"))
            .Add("colMeasEvaluated", Type.GetType("System.Object"))
        End With

        If Not IsNothing(item.Measures) Then
            ' Looping over the array's own bounds works whatever its lower bound is.
            For i = item.Measures.GetLowerBound(0) To item.Measures.GetUpperBound(0)
                r = Dt.NewRow

                With item.Measures(i)
                    'Checked image
                    If .Evaluation.execution >= 0 And .Evaluation.execution < gridImagesExecuted.Images.Count() Then
                        iImag = .Evaluation.execution
                    Else
                        iImag = 0
                    End If
                    imgChecked = New Bitmap(gridImagesExecuted.Images(iImag))
                    imgChecked.Tag = iImag
                    r.Item("colMeasExecuted") = imgChecked

                    'Number
                    r.Item("colMeasNumber") = .Number

                    'Test time
                    r.Item("colMeasTestTime") = FormatValue(.AutomaticTestTime, "", 1, True)

                    r.Item("colMeasTestCurrent") = FormatValue(.Current, "", 3, True)

                    r.Item("colMeasTestFreq") = FormatValue(.Frequency, "", 1, True)

                    'IPrim
                    r.Item("colMeasPrimaryCurrent") = FormatValue(.IPrim, "", 3, True)

                    'VSec
                    r.Item("colMeasVsec") = FormatValue(.VSec, "V", 3, True)

                    'Phi V Sec
                    r.Item("colMeasPhiVSec") = FormatValue(.FiVSec, "°", 3, True)

                    ' Both ratio parts share one text cell, written as "A / B".
                    r.Item("colMeasRatio") = FormatValue(.RatioA, "", 3, True) & " / " & FormatValue(.RatioB, "", 3, True)

                    'Err V%
                    r.Item("colMeasErrorV") = FormatValue(.VErr100, "%", 3, True)

                    'Polarity
                    r.Item("colMeasPolarity") = GetPolarityDesc(.Polarity)

                    'Evaluation
                    If .Evaluation.evaluated >= 0 And .Evaluation.evaluated < gridImagesEvaluated.Images.Count() Then
                        iImag = .Evaluation.evaluated
                    Else
                        iImag = 0
                    End If
                    imgEval = New Bitmap(gridImagesEvaluated.Images(iImag))
                    imgEval.Tag = iImag
                    r.Item("colMeasEvaluated") = imgEval
                End With

                Dt.Rows.Add(r)
            Next
        End If

        griMeasures.DataSource = Dt
        GoTo EXIT_LABEL
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

    ''' <summary>
    '''  Load values from controls to structure.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As structures.struct_CT_ROGOWSKI)
        ' The measurement type follows the selected measures tab: the first tab means a single
        ' measurement, any other tab means stability.
        With Item
            .Evaluation.execution = GetLblExecuted(lblExecuted)
            .Evaluation.evaluated = GetLblEvaluated(lblEvaluated)
            .AutomaticTest = chkAuto.Checked
            .NomIPrimary = txtNomIPrimary.PT_TxtValue
            .NomVSecondary = txtNomVSecondary.PT_TxtValue
            .NomFrequency = txtNomFrequency.PT_TxtValue
            .AutomaticTestTime = txtTestTime.PT_TxtValue
            .TestRange = GetOutputHIGHIAC(cmbTestRange.SelectedIndex, MODULE_ID.CT_ROGOWSKY_RATIO, m_MyData)
            .TestI = txtTestI.PT_TxtValue
            .TestFrequency = txtTestFrequency.PT_TxtValue
            .MeasIPrimary = txtMeasIPrimary.PT_TxtValue
            .MeasVManualInput = chkMeasVManualInput.Checked
            .MeasVSecondary = txtMeasVSecondary.PT_TxtValue
            .MeasVSecondaryAngle = txtMeasVSecondaryAngle.PT_TxtValue
            .CorrectedIPrim = txtCorrectedIPrim.PT_TxtValue
            .CorrectedVSec = txtCorrectedVSec.PT_TxtValue
            .ResVSecErrorPer100 = txtResVSecErrorPer100.PT_TxtValue
            .ResPolarity = GetPolarityValue(txtResPolarity.Text)
            If tabMeasures.SelectedIndex = 0 Then
                .MeasType = CTROGOWSKI_MEASTYPE.SINGLE_
            Else
                .MeasType = CTROGOWSKI_MEASTYPE.STABILITY_
            End If
            ' The test range, current and frequency are copied to every Rogowski test that is not
            ' yet executed, and into the defaults, so new tests start with them. Executed tests
            ' keep their settings. If the array is Nothing, GetLowerBound throws and the empty
            ' Catch also skips the defaults update.
            Try
                Dim ctr As Integer
                For ctr = m_MyData.CT_Rogowski.GetLowerBound(0) To m_MyData.CT_Rogowski.GetUpperBound(0)
                    With m_MyData.CT_Rogowski(ctr)
                        If .Evaluation.execution <> EXECUTION_.EXECUTED_ Then
                            'Data header
                            .TestRange = Item.TestRange
                            .TestI = Item.TestI
                            .TestFrequency = Item.TestFrequency
                        End If
                    End With
                Next
                defaults.def_CTROGOWSKI.TestRange = Item.TestRange
                defaults.def_CTROGOWSKI.TestI = Item.TestI
                defaults.def_CTROGOWSKI.TestFrequency = Item.TestFrequency
            Catch ex As Exception
            End Try

        End With
    End Sub

    ''' <summary>
    '''  Save form values into structure.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo ERROR_LABEL

        'Save form value into structure
        SaveValues(m_DummyData)

        ' While the device is running, only the working record is updated; m_MyData is written on
        ' a later save.
        If Not IsRunningLevel Then
            m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
        End If

        GoTo EXIT_LABEL
ERROR_LABEL:
        nGestError = GestError(False)
        Select Case nGestError
            Case ERROR_ACTION.ERROR_RESUME
                Resume
            Case ERROR_ACTION.ERROR_RESUME_NEXT
                Resume Next
            Case ERROR_ACTION.ERROR_NO_ACTION
        End Select
EXIT_LABEL:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub btnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' Does nothing if the plan entry already has a test, matching the state CheckTap sets.
        If PlanTest.OrdinalKey.Length > 0 Then Exit Sub
        ' The current working record becomes the stored test for this plan entry. The buttons are
        ' toggled, then everything is saved.
        m_MyData.AddTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex), m_DummyData)
        CheckTap()
        Save()
    End Sub

    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        m_MyData.RemoveTestNoTap(m_MyData.CT_TestPlan(PlanTestIndex))
        ' After the test is removed, the working record is rebuilt through ResetDummyData and the
        ' controls are refilled before saving.
        ResetDummyData()
        FillControlValues()
        Save()
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Dim f As New FrmEvaluation()
        f.Evaluation = m_DummyData.Evaluation
        If f.ShowDialog() = DialogResult.OK Then
            m_DummyData.Evaluation = f.Evaluation
            UpdateUI(m_DummyData)
            ' A record without a positive OrdinalKey is changed only in memory; it is not saved
            ' here.
            If m_DummyData.OrdinalKey > 0 Then Save()
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""),
                           g_fMain.Translations.GetString("messageBoxWarningCaption", ""),
                           MessageBoxButtons.OKCancel,
                           MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then
            ' Only result fields are reset: the evaluation and the measured and corrected values.
            ' Test settings and the Measures array stay. ResVSecErrorPer100 ends at 0 because the
            ' later assignment wins.
            m_DummyData.ResPolarity = def_CTROGOWSKI.ResPolarity
            m_DummyData.ResVSecErrorPer100 = def_CTROGOWSKI.ResVSecErrorPer100
            m_DummyData.ResultValidity = def_CTROGOWSKI.ResultValidity
            m_DummyData.Evaluation = def_CTROGOWSKI.Evaluation
            m_DummyData.MeasIPrimary = 0
            m_DummyData.MeasVSecondary = 0
            m_DummyData.MeasVSecondaryAngle = 0
            m_DummyData.CorrectedIPrim = 0
            m_DummyData.CorrectedVSec = 0
            m_DummyData.ResVSecErrorPer100 = 0
            UpdateUI(m_DummyData)
            Save()
        End If
    End Sub

    Private Sub chkManualReading_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#Region "Calculated"
    ''' <summary>
    ''' Stores the typed secondary voltage and recomputes all derived results from it.
    ''' </summary>
    Private Sub txtMeasVSecondary_Validated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            m_DummyData.MeasVSecondary = txtMeasVSecondary.PT_TxtValue
            CalcResults()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Corrects the measured secondary voltage to nominal current and frequency, then derives the
    ''' percentage error and the polarity. Results are written both to m_DummyData and to their
    ''' boxes.
    ''' </summary>
    Private Sub CalcResults()
        Try
            'Calculate results
            m_DummyData.CorrectedIPrim = m_DummyData.NomIPrimary
            SetTextBoxValue(txtCorrectedIPrim, m_DummyData.CorrectedIPrim, "A", True)

            ' Example: 0.12 V measured at 100 A and 60 Hz, with 1000 A and 50 Hz nominal, gives
            ' 0.12 × 1000 / 100 × 50 / 60 = 1.0 V. With 0.8 V nominal, the error is 100 × 0.2 /
            ' 0.8 = 25 %. If MeasIPrimary is 0, the previous CorrectedVSec is kept.
            If m_DummyData.MeasIPrimary <> 0 Then
                'Calculate V even if manual reading
                m_DummyData.CorrectedVSec = m_DummyData.MeasVSecondary * m_DummyData.NomIPrimary / (m_DummyData.MeasIPrimary) * (m_DummyData.NomFrequency / m_DummyData.TestFrequency)
                m_DummyData.ResVSecErrorPer100 = 100 * (m_DummyData.CorrectedVSec - m_DummyData.NomVSecondary) / m_DummyData.NomVSecondary
            End If

            If m_DummyData.MeasIPrimary <> 0 Then
                m_DummyData.CorrectedVSec = m_DummyData.MeasVSecondary * m_DummyData.NomIPrimary / (m_DummyData.MeasIPrimary) * (m_DummyData.NomFrequency / m_DummyData.TestFrequency)
            End If
            SetTextBoxValue(txtCorrectedVSec, m_DummyData.CorrectedVSec, "V", True)

            'ErrV100
            m_DummyData.ResVSecErrorPer100 = 100 * (m_DummyData.CorrectedVSec - m_DummyData.NomVSecondary) / m_DummyData.NomVSecondary
            SetTextBoxValue(txtResVSecErrorPer100, m_DummyData.ResVSecErrorPer100, "%", False)

            ' A manually entered voltage has no usable angle, so polarity is marked not valid and
            ' VoltageError validity is left as it was.
            If m_DummyData.MeasVManualInput Then
                m_DummyData.ResultValidity.Polarity.Validity = VALIDITY_.NOT_VALID_ 'Not calculated
                m_DummyData.ResPolarity = POLARITY_.NOT_VALID_
            Else
                m_DummyData.ResultValidity.VoltageError.Validity = VALIDITY_.VALID_
                m_DummyData.ResultValidity.Polarity.Validity = VALIDITY_.VALID_
                m_DummyData.ResPolarity = POLARITY_.NOT_VALID_
                ' Polarity is OK when the angle's distance from 90°, passed through CastTo180, is
                ' below the polarity tolerance of the first CT header. For example, a distance of
                ' 2° against a 5° tolerance gives OK.
                If Math.Abs(CastTo180(m_DummyData.MeasVSecondaryAngle - 90)) < m_MyData.CT_Header(0).Tolerances.TolPolarity Then
                    m_DummyData.ResPolarity = POLARITY_.OK_
                Else
                    m_DummyData.ResPolarity = POLARITY_.KO_
                End If
            End If
            txtResPolarity.Text = GetPolarityDesc(m_DummyData.ResPolarity)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property PlanTest() As structures.struct_Testplan Implements IUserControl.PlanTest
        Get
            ' Read again on every access, so it always follows the current PlanTestIndex.
            Return m_MyData.CT_TestPlan(PlanTestIndex)
        End Get
    End Property
    Public ReadOnly Property IsRunningLevel As Boolean Implements IUserControl.IsRunningLevel
        Get
            ' True while the device over the TCP link reports RUNNING; several methods skip
            ' storing and chart updates in that state.
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

#End Region


    Private Sub btnKeepValues_Click(sender As Object, e As EventArgs) Handles btnKeepValues.Click
        Try
            ' Keeping values is only sent while running. All buttons are then disabled, and any
            ' error goes to the internal error handler.
            If g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

End Class
