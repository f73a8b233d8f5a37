' Shows, edits and runs one test-plan entry whose record holds nominal primary current and
' secondary voltage, test range, current and frequency, measured values, and ratio, error and
' polarity results. The owner assigns the database through PT_MyData, then Init and PlanTestIndex
' pick the entry and build the working copy m_DummyData. UpdateUI copies that copy into the
' controls and SaveValues copies the controls back into it; SaveControlValues then writes it to
' the database only when the device is not at RUNNING level. Starting a test sends a one-test
' database to the device, and DeviceValuesCallback replaces the working copy with the values the
' device returns.
Option Compare Text
Option Explicit On

Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPRO.defaults
Imports STSPRo.ranges

Public Class ucCTLowPower

#Region " VARIABLES "

    '/////////////////////////////////////////////////////////////////////////
    'BEGIN VARIABLES
    '/////////////////////////////////////////////////////////////////////////

    Private Const HELP_IMAGE_FILENAME As String = "CT - Low Power.jpg"

    ''' <summary>
    ''' Set to False while values are being loaded into the controls, and back to True once loading
    ''' ends.
    ''' </summary>
    Private m_IsLoaded As Boolean

    '****************************************
    ' Istanza contenitore di tutti i dati
    '****************************************
    Private m_MyData As MDDatabase.structDatabase

    '****************************************
    ' Istanza dell'elemento visualizzato
    '****************************************
    Private m_DummyData As structures.struct_CT_LOWPOWER

    '****************************************
    ' Puntatore alla cella del Testplan
    '****************************************
    Private m_TestPlanIndex As Integer

    '****************************************
    ' Riferimento all'oggetto FrmResult
    ' (il form che ospita questo user control)
    '****************************************
    Private m_FormResult As FrmResult
    '/////////////////////////////////////////////////////////////////////////
    'END VARIABLES
    '/////////////////////////////////////////////////////////////////////////

#End Region

    ''' <summary>
    ''' Runs the designer setup, then makes sure the shared procedure-name collection exists before
    ''' any routine here pushes onto it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' gcNomProc is shared state, so it is created only once; a collection created earlier by
        ' another control is reused.
        If gcNomProc Is Nothing Then
            gcNomProc = New Collection
        End If
    End Sub

#Region " PROPERTIES "

    '/////////////////////////////////////////////////////////////////////////
    'BEGIN PROPERTIES
    '/////////////////////////////////////////////////////////////////////////

    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            ' PT_MyData must be assigned before Init or PlanTestIndex, because PlanTest indexes
            ' this database's CT_TestPlan.
            Return (Me.m_MyData)
        End Get
        Set(ByVal value As MDDatabase.structDatabase)
            Me.m_MyData = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the index reloads the whole control for another plan entry.
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            Return (Me.m_TestPlanIndex)
        End Get
        Set(ByVal value As Integer)
            Me.m_IsLoaded = False
            Me.m_TestPlanIndex = value

            ' The working copy has to be rebuilt before FillControlValues, because the controls
            ' are filled from m_DummyData and would otherwise show the previous entry.
            Me.ResetDummyData()

            ' Inizializzazione del form
            Me.FillControlValues()

            ' Inizializzazione controlli in funzione del protocollo
            Me.RefreshControlsByProtocol()

            Me.m_IsLoaded = True
        End Set
    End Property

    '/////////////////////////////////////////////////////////////////////////
    'END PROPERTIES
    '/////////////////////////////////////////////////////////////////////////

#End Region

#Region " GENERAL PURPOSE ROUTINES "

    '/////////////////////////////////////////////////////////////////////////
    'BEGIN GENERAL PURPOSE ROUTINES
    '/////////////////////////////////////////////////////////////////////////

    Private Sub ChangeUserControlMessages()
        ' Every routine that uses this pattern pushes its name on entry and pops the last item on
        ' exit, so gcNomProc works as a call stack of routine names for error reporting.
        gcNomProc.Add("ucCTLowPower:ChangeUserControlMessages")
        On Error GoTo GestError

ERoutine:
        On Error GoTo 0
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        ' The code returned by GestError picks the recovery: 1 retries the failing line, 2 skips
        ' to the line after it, and any other value leaves through ERoutine so the name is still
        ' popped.
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else : GoTo ERoutine
        End Select
    End Sub

    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucCTLowPower:SetUserControlLayout")
        On Error GoTo GestError

        ' Every control on the panel is enabled only when the file header is not read-only.
        Utilities.EnableControls(Me.pnlCTLowPower, (Not Me.m_MyData.FileHeader.ReadOnly_))

ERoutine:
        On Error GoTo 0
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else : GoTo ERoutine
        End Select
    End Sub

    Private Sub FillControlValues()
        gcNomProc.Add("ucCTLowPower:FillControlValues")
        On Error GoTo GestError

        ' The controls are filled from the working copy, not from the stored record.
        Me.UpdateUI(Me.m_DummyData)

        ' While the device is at RUNNING level the tap buttons keep the state set by
        ' DisableAllButton, so CheckTap is skipped.
        If Not Me.IsRunningLevel Then
            Me.CheckTap()
        End If

ERoutine:
        On Error GoTo 0
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else : GoTo ERoutine
        End Select
    End Sub

    Private Sub CheckLicense()
        gcNomProc.Add("ucCTLowPower:CheckLicense")
        On Error GoTo GestError

        ' Hides the buttons in the Toolbar depending on the license
        If MDGlobal.g_fMain.isBaseLicenseValid Then
            ' The five run and result buttons are shown together or hidden together, depending
            ' only on whether the base license is valid.
            Me.btnStart.Visible = True
            Me.btnStop.Visible = True
            Me.btnKeepValues.Visible = True

            Me.btnEvaluate.Visible = True
            Me.btnClear.Visible = True

        Else
            Me.btnStart.Visible = False
            Me.btnStop.Visible = False
            Me.btnKeepValues.Visible = False

            Me.btnEvaluate.Visible = False
            Me.btnClear.Visible = False
        End If

ERoutine:
        On Error GoTo 0
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else : GoTo ERoutine
        End Select
    End Sub

    '/////////////////////////////////////////////////////////////////////////
    'END GENERAL PURPOSE ROUTINES
    '/////////////////////////////////////////////////////////////////////////

#End Region

#Region " EVENT HANDLERS "

    '/////////////////////////////////////////////////////////////////////////
    'BEGIN EVENT HANDLERS
    '/////////////////////////////////////////////////////////////////////////

    Private Sub EventLoad_UserControl(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' The load sequence checks the license, translates the control texts, then applies the
        ' read-only layout.
        gcNomProc.Add("ucCTLowPower:EventLoad_UserControl")
        On Error GoTo GestError

        Me.m_IsLoaded = False

        ' Verifico le licenze
        Me.CheckLicense()

        ' Translate controls using resource file
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        ' Imposto il layout del user control
        Me.SetUserControlLayout()

        ' Change user control messages
        Me.ChangeUserControlMessages()

        Me.m_IsLoaded = True

ERoutine:
        gcNomProc.Remove(gcNomProc.Count)
        On Error GoTo 0
        Exit Sub

GestError:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else : GoTo ERoutine
        End Select
    End Sub

    ''' <summary>
    ''' Runs when either the frequency box or the test-current box loses focus after a valid edit.
    ''' </summary>
    Private Sub rTxtTestValues_Validate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTestFrequency.Validated, txtTestI.Validated
        ' The whole UI is copied into m_DummyData first, and also into the database when the
        ' device is not running. Any clamping below changes only m_DummyData and the current box,
        ' and reaches the database on the next save.
        Me.SaveControlValues()

        If (sender Is Me.txtTestFrequency) Then
            Me.m_DummyData.TestFrequency = CType(Me.txtTestFrequency.PT_TxtValue, Double)

            ' Fix adjust current
            Dim MaxAmp As Double = 0

            ' Only the AC_800A_ range has a current limit that depends on frequency. Example: if
            ' GetMaxOutput returns 600 at the new frequency and TestI is 800, the box maximum
            ' becomes 600 and TestI is cut to 600.
            Select Case Me.m_DummyData.TestRange
                Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                    MaxAmp = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_800A_, Me.m_DummyData.TestFrequency, False)

                    Me.txtTestI.PT_TxtMaxValue = MaxAmp

                    ' If TestI is greater than the maximum
                    ' then change the value to the maximum
                    If (Me.m_DummyData.TestI > MaxAmp) Then
                        Me.m_DummyData.TestI = MaxAmp
                        Me.txtTestI.PT_TxtValue = MaxAmp
                    End If

                    Utilities.SetTextBoxValue(Me.txtTestI, Me.m_DummyData.TestI, "A", True)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the nominal ratio from the two nominal boxes. UpdateUI also calls it directly
    ''' with Nothing arguments, so the ratio box always matches the nominal values it has just
    ''' loaded.
    ''' </summary>
    Private Sub txtNomIPrimary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomIPrimary.Validated, txtNomVSecondary.Validated
        Try
            Me.m_DummyData.NomIPrimary = Me.txtNomIPrimary.PT_TxtValue
            Me.m_DummyData.NomVSecondary = Me.txtNomVSecondary.PT_TxtValue

            ' A zero secondary voltage gives a ratio of 0 instead of a division error. Example:
            ' 100 A over 0.225 V gives about 444.44 A/V.
            If (Me.m_DummyData.NomVSecondary <> 0) Then
                Me.m_DummyData.NomRatio = Me.m_DummyData.NomIPrimary / Me.m_DummyData.NomVSecondary
            Else
                Me.m_DummyData.NomRatio = 0
            End If

            Utilities.SetTextBoxValue(Me.txtNomRatio, Me.m_DummyData.NomRatio, "", True)
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the help image for this test as a modal dialog and disposes the form once the dialog
    ''' closes.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucCTLowPower:btnHelp_Click")
        On Error GoTo GestError

        Dim fHelp As New FrmHelpImage

        fHelp.Filename = g_fMain.GetHelpImageFullPath(HELP_IMAGE_FILENAME)
        fHelp.ShowDialog()
        fHelp.Dispose()

ERoutine:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub
GestError:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else : GoTo ERoutine
        End Select

    End Sub

    '/////////////////////////////////////////////////////////////////////////
    'END EVENT HANDLERS
    '/////////////////////////////////////////////////////////////////////////

#End Region

#Region " PUBLIC FUNCTIONS "

    '/////////////////////////////////////////////////////////////////////////
    'BEGIN PUBLIC FUNCTIONS
    '/////////////////////////////////////////////////////////////////////////

    Public Property Owner() As FrmResult
        Get
            Return (Me.m_FormResult)
        End Get
        Set(ByVal value As FrmResult)
            ' Save and SaveOnlyCurrentChange pass the database to this form, so it has to be set,
            ' normally through Init, before either of them is called.
            Me.m_FormResult = value
        End Set
    End Property

    ''' <summary>
    ''' FormParent must be a FrmResult; CType raises an error for any other type.
    ''' </summary>
    Public Sub Init(ByVal FormParent As Object)
        Me.Owner = CType(FormParent, FrmResult)

        Me.ResetDummyData()
    End Sub

    ''' <summary>
    ''' Rebuilds the working copy for the current plan entry; it never writes to the database.
    ''' </summary>
    Private Sub ResetDummyData()
        ' When the plan entry already has a stored test, the record for its first ordinal key is
        ' cloned, so edits stay in m_DummyData until they are saved.
        If ((Me.PlanTest.OrdinalKey.Length > 0)) Then
            Me.m_DummyData = CType(CType(m_MyData.GetTest(PlanTest.testtype, PlanTest.OrdinalKey(0)), struct_CT_LOWPOWER).Clone(), struct_CT_LOWPOWER)
        Else
            ' With no stored test, the shared default record is cloned so that later edits do not
            ' change def_CTLOWPOWER itself.
            Me.m_DummyData = CType(def_CTLOWPOWER.Clone(), struct_CT_LOWPOWER)

            ' The nominal primary current is taken from the first tap of the first CT header, but
            ' only when that header has at least one tap.
            If (Me.m_MyData.CT_Header(0).Taps.Length > 0) Then
                Me.m_DummyData.NomIPrimary = Me.m_MyData.CT_Header(0).Taps(0).PrimaryCurrent
            End If

            ' The ratio is recomputed only for a nonzero default secondary voltage; otherwise the
            ' cloned default ratio is kept.
            If (Me.m_DummyData.NomVSecondary <> 0) Then
                Me.m_DummyData.NomRatio = Me.m_DummyData.NomIPrimary / Me.m_DummyData.NomVSecondary
            End If

            ' Not persistent, only in RAM
            Me.m_DummyData.AutomaticTest = True
        End If
    End Sub

    ''' <summary>
    ''' Only one of the two tap buttons is enabled: Add when the plan entry has no stored test,
    ''' Remove when it has one.
    ''' </summary>
    Public Sub CheckTap()
        If PlanTest.OrdinalKey.Length > 0 Then
            Me.btnAddTap.Enabled = False
            Me.btnRemoveTap.Enabled = True
        Else
            Me.btnAddTap.Enabled = True
            Me.btnRemoveTap.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into m_DummyData and the database first, then hands the database to the
    ''' owner form to save.
    ''' </summary>
    Public Sub Save()
        Me.SaveControlValues()
        Me.Owner.Save(Me.m_MyData)
    End Sub

    Public Sub SaveOnlyCurrentChange()
        Me.SaveControlValues()
        Me.Owner.SaveOnlyCurrentChange(Me.m_MyData)
    End Sub

    ''' <summary>
    ''' Copies every field of the record into its control, with the unit shown in each box. Polarity
    ''' is shown as text from GetPolarityDesc.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As struct_CT_LOWPOWER)
        ' Stato ed esito
        MD_STSPRO.SetLblExecuted(Me.lblExecuted, Item.Evaluation.execution)
        MD_STSPRO.SetLblEvaluated(Me.lblEvaluated, Item.Evaluation.evaluated)

        Me.chkAuto.Checked = Item.AutomaticTest
        Utilities.SetTextBoxValue(Me.txtNomIPrimary, Item.NomIPrimary, "A", True)
        Utilities.SetTextBoxValue(Me.txtNomVSecondary, Item.NomVSecondary, "V", True)
        Utilities.SetTextBoxValue(Me.txtNomRatio, Item.NomRatio, "A/V", True)

        ' The ratio is derived again from the nominal boxes just filled, not taken from the stored
        ' NomRatio.
        Me.txtNomIPrimary_Validated(Nothing, Nothing)

        ' Combos
        Combos.LoadComboOutputsHIGHIAC(Me.cmbTestRange, MODULE_ID.CT_LOW_POWER_RATIO, Me.m_MyData)
        ' The range combo is reloaded with the outputs for this module before the record's range
        ' is selected in it.
        Combos.SetComboOutputsHIGHIAC(Me.cmbTestRange, MODULE_ID.CT_LOW_POWER_RATIO, Item.TestRange, Me.m_MyData)

        ' While the device is in RUNTEST state the current box is left alone, so a value typed
        ' during the run is not overwritten.
        If (g_fMain.TCPProtocol.Device.State <> ProtocolEnums.DeviceState.RUNTEST) Then
            Utilities.SetTextBoxValue(Me.txtTestI, Item.TestI, "A", True)
        End If
        Utilities.SetTextBoxValue(Me.txtTestFrequency, Item.TestFrequency, "Hz", True)

        Utilities.SetTextBoxValue(Me.txtMeasIPrimary, Item.MeasIPrimary, "A", True)
        Utilities.SetTextBoxValue(Me.txtMeasVSecondary, Item.MeasVSecondary, "V", True)
        Utilities.SetTextBoxValue(Me.txtMeasVSecondaryAngle, Item.MeasVSecondaryAngle, "°", True)

        Utilities.SetTextBoxValue(Me.txtResCorrectedVSec, Item.ResCorrectedVSec, "V", True)
        Utilities.SetTextBoxValue(Me.txtResRatio, Item.ResRatio, "A/V", True)
        Utilities.SetTextBoxValue(Me.txtResErrorPer100, Item.ResErrorPer100, "%", True)
        Me.txtResPolarity.Text = MD_STSPRO.GetPolarityDesc(Item.ResPolarity)


        Me.chkManualReading.Checked = Item.MeasVManualInput
    End Sub

    ''' <summary>
    ''' Reads every control back into the record; it is the reverse of UpdateUI. GetPolarityValue
    ''' turns the polarity text back into its value.
    ''' </summary>
    Private Sub SaveValues(ByRef Item As struct_CT_LOWPOWER)
        ' Tests Results
        ' Stato ed esito
        Item.Evaluation.execution = CType(MD_STSPRO.GetLblExecuted(Me.lblExecuted), EXECUTION_)
        Item.Evaluation.evaluated = CType(MD_STSPRO.GetLblEvaluated(Me.lblEvaluated), EVALUATED_)

        Item.AutomaticTest = Me.chkAuto.Checked
        Item.NomIPrimary = Me.txtNomIPrimary.PT_TxtValue
        Item.NomVSecondary = Me.txtNomVSecondary.PT_TxtValue
        Item.NomRatio = Me.txtNomRatio.PT_TxtValue

        ' Test settings
        Item.TestRange = Combos.GetOutputHIGHIAC(Me.cmbTestRange.SelectedIndex, structures.MODULE_ID.CT_LOW_POWER_RATIO, Me.m_MyData)
        ' TestRange is worked out from the combo's selected index, not from the text shown.
        Item.TestI = Me.txtTestI.PT_TxtValue
        Item.TestFrequency = Me.txtTestFrequency.PT_TxtValue

        Item.MeasVManualInput = Me.chkManualReading.Checked

        ' Tests Results
        Item.MeasIPrimary = Me.txtMeasIPrimary.PT_TxtValue
        Item.MeasVSecondary = Me.txtMeasVSecondary.PT_TxtValue
        Item.MeasVSecondaryAngle = Me.txtMeasVSecondaryAngle.PT_TxtValue

        Item.ResCorrectedVSec = Me.txtResCorrectedVSec.PT_TxtValue
        Item.ResRatio = Me.txtResRatio.PT_TxtValue
        Item.ResErrorPer100 = Me.txtResErrorPer100.PT_TxtValue
        Item.ResPolarity = MD_STSPRO.GetPolarityValue(Me.txtResPolarity.Text)


        ' Fix save in structure: all measure of current is persistent
        ' Include set defaults
        Try
            ' The test range, current and frequency just read are copied into every CT_LowPower
            ' record that is not yet executed and into the shared default. Pending tests and new
            ' tests then start from the last settings. Any exception ends this step silently, for
            ' example when the array is Nothing, and the defaults are then left unchanged.
            For I As Integer = Me.m_MyData.CT_LowPower.GetLowerBound(0) To Me.m_MyData.CT_LowPower.GetUpperBound(0)
                If (Me.m_MyData.CT_LowPower(I).Evaluation.execution <> EXECUTION_.EXECUTED_) Then
                    Me.m_MyData.CT_LowPower(I).TestRange = Item.TestRange
                    Me.m_MyData.CT_LowPower(I).TestI = Item.TestI
                    Me.m_MyData.CT_LowPower(I).TestFrequency = Item.TestFrequency

                End If
            Next
            def_CTLOWPOWER.TestRange = Item.TestRange
            def_CTLOWPOWER.TestI = Item.TestI
            def_CTLOWPOWER.TestFrequency = Item.TestFrequency
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Callers rely on this to bring m_DummyData up to date before they act on it.
    ''' </summary>
    Private Sub SaveControlValues()
        gcNomProc.Add("ucCBHeader:SaveControlValues")
        On Error GoTo GestError

        Me.SaveValues(Me.m_DummyData)

        ' Only if the test is not running, update database
        If (Me.IsRunningLevel = False) Then
            ' During a run only the working copy changes; the database keeps the values from
            ' before the run until a later save.
            Me.m_MyData.SaveTest(Me.PlanTest.testtype, Me.m_DummyData)
        End If

ERoutine:
        On Error GoTo 0
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

GestError:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else : GoTo ERoutine
        End Select
    End Sub

    ''' <summary>
    ''' Adds a stored test for the plan entry from the working copy. DeviceValuesCallback also calls
    ''' it directly after an executed test that had no stored record yet.
    ''' </summary>
    Private Sub BtnAddTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
        ' This control only to safety, button is disabled before
        If Me.PlanTest.OrdinalKey.Length > 0 Then Return

        Me.m_MyData.AddTestNoTap(Me.m_MyData.CT_TestPlan(Me.PlanTestIndex), Me.m_DummyData)

        ' CheckTap reads the plan entry's keys again so the Add and Remove buttons follow the
        ' change.
        Me.CheckTap()
        Me.Save()

    End Sub

    Private Sub btnRemoveTap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
        ' After removal the working copy and the controls are rebuilt from whatever the plan entry
        ' now holds, then the result is saved.
        Me.m_MyData.RemoveTestNoTap(Me.m_MyData.CT_TestPlan(Me.PlanTestIndex))

        Me.ResetDummyData()

        Me.FillControlValues()

        Me.Save()

    End Sub


    ''' <summary>
    ''' Edits the evaluation in a modal dialog; any result other than OK leaves m_DummyData
    ''' unchanged.
    ''' </summary>
    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        Using FrmEval As New FrmEvaluation
        FrmEval.Evaluation = Me.m_DummyData.Evaluation

        If FrmEval.ShowDialog() = DialogResult.OK Then
            Me.m_DummyData.Evaluation = FrmEval.Evaluation

            ' The UI is refreshed before saving, because Save reads the labels back and would
            ' otherwise store the old evaluation.
            Me.UpdateUI(Me.m_DummyData)

            ' The record is saved only when it has a positive ordinal key; otherwise the new
            ' evaluation stays in memory.
            If (Me.m_DummyData.OrdinalKey > 0) Then
                Me.Save()
            End If
        End If
        End Using
    End Sub

    ''' <summary>
    ''' After the user confirms, only the result fields, validity and evaluation go back to their
    ''' defaults. Settings and measured values are kept.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""),
                           g_fMain.Translations.GetString("messageBoxWarningCaption", ""), _
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then

            ' Fix valori di persistenza cancellati da btnClear_Click
            Me.m_DummyData.ResCorrectedVSec = defaults.def_CTLOWPOWER.ResCorrectedVSec
            Me.m_DummyData.ResErrorPer100 = defaults.def_CTLOWPOWER.ResErrorPer100
            Me.m_DummyData.ResPolarity = defaults.def_CTLOWPOWER.ResPolarity
            Me.m_DummyData.ResRatio = defaults.def_CTLOWPOWER.ResRatio
            Me.m_DummyData.ResultValidity = defaults.def_CTLOWPOWER.ResultValidity
            Me.m_DummyData.Evaluation = defaults.def_CTLOWPOWER.Evaluation

            ' The controls must show the cleared values before Save runs, because Save reads them
            ' back into m_DummyData.
            Me.UpdateUI(Me.m_DummyData)

            Me.Save()
        End If
    End Sub

    Private Sub chkManualReading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkManualReading.CheckedChanged
    End Sub

    ''' <summary>
    ''' Only the secondary voltage is taken from its box. CalcResults uses the primary current,
    ''' nominal values and angle already held in m_DummyData.
    ''' </summary>
    Private Sub txtMeasVSecondary_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMeasVSecondary.Validated
        Try
            Me.m_DummyData.MeasVSecondary = Me.txtMeasVSecondary.PT_TxtValue

            Me.CalcResults()
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Example with MeasIPrimary 50 A, MeasVSecondary 0.1128 V and NomRatio 444.44: ResRatio = 50 /
    ''' 0.1128 ≈ 443.26 A/V, and ResErrorPer100 = 100 × (443.26 − 444.44) / 444.44 ≈ −0.27 %. With
    ''' NomIPrimary 100 A, ResCorrectedVSec = 0.1128 × 100 / 50 = 0.2256 V, which is the secondary
    ''' voltage scaled to nominal primary current.
    ''' </summary>
    Private Sub CalcResults()
        ' ResRatio = Value measured Ratio
        ' ResPolarity = Polarity of Ratio
        ' Ratio % error = Ratio % error

        Me.m_DummyData.ResRatio = Me.m_DummyData.MeasIPrimary / Me.m_DummyData.MeasVSecondary
        Utilities.SetTextBoxValue(Me.txtResRatio, Me.m_DummyData.ResRatio, "A/V", True)

        Me.m_DummyData.ResErrorPer100 = 100.0 * (Me.m_DummyData.ResRatio - Me.m_DummyData.NomRatio) / Me.m_DummyData.NomRatio
        Utilities.SetTextBoxValue(Me.txtResErrorPer100, Me.m_DummyData.ResErrorPer100, "%", True)

        ' Aggiunta adjusted corrected Vsec
        Me.m_DummyData.ResCorrectedVSec = Me.m_DummyData.MeasVSecondary * Me.m_DummyData.NomIPrimary / Me.m_DummyData.MeasIPrimary
        Utilities.SetTextBoxValue(Me.txtResCorrectedVSec, Me.m_DummyData.ResCorrectedVSec, "V", True)


        Dim AngleVoltage As Double

        ' With a manual reading, ratio and polarity are both marked Invalid and polarity stays
        ' NOT_VALID_, whatever angle is entered.
        If Me.m_DummyData.MeasVManualInput Then
            Me.m_DummyData.ResultValidity.Ratio.Validity = VALIDITY_.NOT_VALID_
            Me.m_DummyData.ResultValidity.Polarity.Validity = VALIDITY_.NOT_VALID_
            Me.m_DummyData.ResPolarity = POLARITY_.NOT_VALID_
        Else
            Me.m_DummyData.ResultValidity.Ratio.Validity = VALIDITY_.VALID_
            Me.m_DummyData.ResultValidity.Polarity.Validity = VALIDITY_.VALID_
            ' This NOT_VALID_ is always replaced by OK_ or KO_ just below.
            Me.m_DummyData.ResPolarity = POLARITY_.NOT_VALID_

            'Tolleranza in centesimi di grado
            AngleVoltage = Me.m_MyData.CT_Header(0).Tolerances.TolPolarity

            ' The comparison is strict and uses the absolute angle. With a tolerance of 300, an
            ' angle of −120 gives OK_ and an angle of exactly 300 gives KO_.
            If (Math.Abs(Me.m_DummyData.MeasVSecondaryAngle) < AngleVoltage) Then
                Me.m_DummyData.ResPolarity = POLARITY_.OK_
            Else
                Me.m_DummyData.ResPolarity = POLARITY_.KO_
            End If
        End If

        Me.txtResPolarity.Text = MD_STSPRO.GetPolarityDesc(Me.m_DummyData.ResPolarity)

    End Sub

    '/////////////////////////////////////////////////////////////////////////
    'END PUBLIC FUNCTIONS
    '/////////////////////////////////////////////////////////////////////////

#End Region

#Region " PRIVATE FUNCTIONS "

    '/////////////////////////////////////////////////////////////////////////
    'BEGIN PRIVATE FUNCTIONS
    '/////////////////////////////////////////////////////////////////////////
    Public ReadOnly Property PlanTest() As structures.struct_Testplan
        Get
            ' Reads the plan entry at PlanTestIndex from the database each time it is called, so
            ' it follows later changes to CT_TestPlan.
            Return (Me.m_MyData.CT_TestPlan(Me.PlanTestIndex))
        End Get
    End Property

    Public ReadOnly Property IsRunningLevel() As Boolean
        Get
            ' True only at RUNNING level; other levels inside a run, such as START or TEST, count
            ' as not running.
            Return (g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING)
        End Get
    End Property

    ''' <summary>
    ''' Asks the device to keep its current values, and only at RUNNING level. All run and tap
    ''' buttons are then disabled until RefreshControlsByProtocol enables them again.
    ''' </summary>
    Private Sub btnKeepValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepValues.Click
        Try
            If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
                g_fMain.TCPProtocol.KeepValues()
                Me.DisableAllButton()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the current box during a run applies the new current live.
    ''' </summary>
    Private Sub txtTestI_EventKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs, ByVal Increment As Double) Handles txtTestI.EventKeyDown
        Dim DummyData As MDDatabase.structDatabase

        Try
            ' Save data to resend to database only if data protocol is running
            If e.KeyCode = Keys.Enter Then
                If Me.IsRunningLevel Then
                    ' At RUNNING level this updates only m_DummyData, so the value is sent to the
                    ' device without being written to the database.
                    Me.SaveControlValues()

                    ' The device receives a database that holds just the plan entry and this
                    ' working copy.
                    DummyData = Me.m_MyData.CreateDummyTest(Me.PlanTest.testtype, Me.m_DummyData)
                    g_fMain.TCPProtocol.ResendTest(DummyData)
                End If
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Sets button and field states from the license, the remote-control flag and the device state
    ''' and level. CheckLicense runs first, so later settings of Clear and Evaluate visibility
    ''' override it.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            Me.CheckLicense()

            ' Without remote control no device action is offered: run buttons are disabled, the
            ' body is enabled and only the tap buttons are updated.
            If Not g_fMain.RemoteControl Then
                Me.UcFlash1.IsFlashOn = False

                Me.btnStart.Enabled = False
                Me.btnStop.Enabled = False
                Me.btnKeepValues.Enabled = False

                Me.EnableBodyControl(True)

                Me.CheckTap()

                Return
            End If


            Select Case g_fMain.TCPProtocol.Device.State
                ' IDLE is the only state in which Start is enabled.
                Case ProtocolEnums.DeviceState.IDLE
                    Me.UcFlash1.IsFlashOn = False

                    Me.btnStop.Enabled = False
                    Me.btnKeepValues.Enabled = False

                    Me.EnableBodyControl(True)

                    Me.btnStart.Enabled = True
                    Me.CheckTap()

                ' When the device is not connected only the tap buttons are updated; all other
                ' controls keep their current state.
                Case ProtocolEnums.DeviceState.NOT_CONNECTED
                    Me.CheckTap()

                ' During RUNTEST the tap buttons are disabled and Clear and Evaluate are hidden,
                ' whatever the level.
                Case ProtocolEnums.DeviceState.RUNTEST

                    ' Disable the Add/Remove buttons
                    Me.btnAddTap.Enabled = False
                    Me.btnRemoveTap.Enabled = False

                    Me.btnClear.Visible = False
                    Me.btnEvaluate.Visible = False

                    Select Case g_fMain.TCPProtocol.Device.Level
                        Case ProtocolEnums.DeviceLevel.START
                            Me.UcFlash1.IsFlashOn = False

                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False
                            Me.btnKeepValues.Enabled = False

                        Case ProtocolEnums.DeviceLevel.RUNNING
                            Me.UcFlash1.IsFlashOn = True

                            Me.btnStart.Enabled = False
                            ' Stop is enabled only while the run-test control is pressed on the
                            ' device.
                            If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                Me.btnStop.Enabled = True
                            Else
                                Me.btnStop.Enabled = False
                            End If
                            ' Keep Values and the current box are enabled only in manual mode,
                            ' that is, when Auto is unchecked.
                            If Not Me.chkAuto.Checked Then
                                Me.btnKeepValues.Enabled = True
                            End If
                            If Not Me.chkAuto.Checked Then
                                Me.txtTestI.Enabled = True
                            End If

                        Case ProtocolEnums.DeviceLevel.RUNTEST
                            Me.UcFlash1.IsFlashOn = False

                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False
                            Me.btnKeepValues.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TEST
                            Me.UcFlash1.IsFlashOn = False

                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False
                            Me.btnKeepValues.Enabled = False

                        Case ProtocolEnums.DeviceLevel.TYPE
                            Me.UcFlash1.IsFlashOn = False

                            Me.btnStart.Enabled = False
                            Me.btnStop.Enabled = False
                            Me.btnKeepValues.Enabled = False

                            ' Only the TYPE level locks the editable body as well as the run
                            ' buttons.
                            Me.EnableBodyControl(False)

                        Case Else

                            'Nothing to do
                    End Select
                Case Else
                    'Nothing to do
            End Select
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first, so the database and m_DummyData hold what the user sees, then builds the
    ''' one-test database that is sent.
    ''' </summary>
    Private Sub StartTest()
        Dim DummyData As MDDatabase.structDatabase

        Try
            ' before update protocol must save current step control values
            Me.SaveControlValues()

            ' Prepare one MDDatabase containing testplan and structure_CTRATIO_LOWPOWER relative to GUI control
            DummyData = Me.m_MyData.CreateDummyTest(Me.PlanTest.testtype, Me.m_DummyData)

            ' Begin test in TCP client, structure saved in this variable will be sent to device
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then
                ' The test starts only when the device is IDLE; in any other state nothing
                ' happens. DeviceValuesCallback is registered to receive the device's values.
                g_fMain.TCPProtocol.StartTest(DummyData, Me.m_DummyData.OrdinalKey, Me.PlanTest.testtype, AddressOf Me.DeviceValuesCallback)

                Me.DisableAllButton()

                Me.EnableBodyControl(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub StopTest()
        ' Stop is sent only at RUNNING level; at any other level the click does nothing.
        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()

            Me.DisableAllButton()

            Me.EnableBodyControl(False)
        End If
    End Sub

    ''' <summary>
    ''' Receives a database from the device and takes its first test of this type as the new working
    ''' copy.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, _
                     ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, _
                     ByVal KeepValueEnable As Boolean)

        Me.m_IsLoaded = False

        ' The local ordinal key is kept across the replacement, so the working copy still points
        ' at the record stored here.
        Dim Ordinal As Integer = Me.m_DummyData.OrdinalKey
        Me.m_DummyData = CType(Database.GetFirstTest(Me.PlanTest.testtype), structures.struct_CT_LOWPOWER)
        Me.m_DummyData.OrdinalKey = Ordinal

        'Save result of test when alarm is inactive, hide results
        If (responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight) Then
            'Update UI if is used "Keep Values" button to save
            If (Me.m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_) Then


                ' Only a HighLight response with an executed test is shown and stored. A HighLight
                ' response for a test that is not executed leaves the controls as they were.
                Me.FillControlValues()

                ' If the plan entry has no stored test yet, the result is added as a new record;
                ' otherwise the existing record is saved.
                If Me.PlanTest.OrdinalKey.Length = 0 Then
                    'AUTO AGGIUNTA
                    Me.BtnAddTap_Click(Nothing, Nothing)
                Else
                    Me.Save()
                End If
            End If
            Me.m_IsLoaded = True
        Else
            ' For any other response the received values are only shown; nothing is saved.
            Me.FillControlValues()
            Me.m_IsLoaded = True
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the editable body. An executed test always locks it, whatever value is
    ''' passed in.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            'If test has just passed then force execution state and disable control
            Me.chkAuto.Enabled = enable

            If (Me.m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_) Then
                enable = False

                ' The measured secondary voltage can be edited only on an executed test with
                ' manual reading checked. In every other case the box is disabled.
                Me.txtMeasVSecondary.Enabled = Me.chkManualReading.Checked
            Else
                Me.txtMeasVSecondary.Enabled = False
            End If

            Me.gboNominal.Enabled = enable

            Me.cmbTestRange.Enabled = enable
            Me.txtTestFrequency.Enabled = enable
            Me.txtTestI.Enabled = enable

            Me.cmbTestRange.Enabled = enable
            Me.txtTestFrequency.Enabled = enable

            Me.txtMeasIPrimary.Enabled = enable
            Me.txtMeasVSecondaryAngle.Enabled = enable
            Me.chkManualReading.Enabled = enable

            Me.gboResults.Enabled = enable

            ' Clear and Evaluate are shown only for an executed test. Exceptions in this routine
            ' are swallowed.
            If (Me.m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_) Then
                Me.btnClear.Visible = True
                Me.btnEvaluate.Visible = True
            Else
                Me.btnClear.Visible = False
                Me.btnEvaluate.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' For these two model values a message is shown instead of starting the test.
        If MDGlobal.g_fMain.instrumentModel = 5 Or MDGlobal.g_fMain.instrumentModel = 6 Then
            MessageBox.Show(CStr(MDMessages.Messages(535)), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.StartTest()
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Me.StopTest()
    End Sub

    ''' <summary>
    ''' Disables the run and tap buttons. RefreshControlsByProtocol or CheckTap enables them again
    ''' later.
    ''' </summary>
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

    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub
    '/////////////////////////////////////////////////////////////////////////
    'END PRIVATE FUNCTIONS
    '/////////////////////////////////////////////////////////////////////////

#End Region

End Class
