' Runs a Rogowski CT test from this control: it starts and stops tests on the instrument through
' g_fMain.TCPProtocol, sets button and input states from the device state and level, and takes
' results back through DeviceValuesCallback. The working record is m_DummyData. SaveControlValues
' copies the inputs into it before any test data is built, and FillControlValues or UpdateUI
' repaint the controls from it. m_IsLoaded is cleared while device values are applied, so change
' handlers ignore the refill. The control also edits the per-measure list behind griMeasures (add,
' remove, evaluate, clear) and exports the record to an .xls workbook through NPOI. Handlers that
' use On Error push their name onto gcNomProc and pass errors to GestError.
Imports STSPrint
Imports STSPrint.CommonEnums
Imports STSPrint.structures
Imports NPOI
Imports NPOI.HSSF.UserModel
Imports System.IO

Partial Public Class ucCTRogowski
    Inherits UserControl

    ''' <summary>
    ''' Pressing Enter in the test current box while the device is at running level sends the edited
    ''' values to the instrument without stopping the test. The current inputs are saved into
    ''' m_DummyData, a new dummy test is built from them, and ResendTest pushes it. Other keys, or
    ''' Enter outside running level, do nothing here.
    ''' </summary>
    Private Sub txtTestI_EventKeyDown(sender As Object, e As KeyEventArgs, Increment As Double) Handles txtTestI.EventKeyDown
        Try
            If e.KeyCode = Keys.Enter AndAlso IsRunningLevel Then
                SaveControlValues()
                Dim NewData As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)

                g_fMain.TCPProtocol.ResendTest(NewData)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets buttons, flash indicator and input controls from the protocol's device state, and from
    ''' the device level while a test runs. Without remote control all run buttons are off and the
    ''' body stays editable. In NOT_CONNECTED only CheckTap runs, so the buttons keep their previous
    ''' state.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()

            If Not g_fMain.RemoteControl Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                btnKeepValues.Enabled = False
                EnableBodyControl(True)
                CheckTap()
            Else
                Select Case g_fMain.TCPProtocol.Device.State
                    Case ProtocolEnums.DeviceState.IDLE
                        'buttons
                        UcFlash1.IsFlashOn = False
                        btnStart.Enabled = True
                        btnStop.Enabled = False
                        btnKeepValues.Enabled = False
                        EnableBodyControl(True)
                        CheckTap()
                    Case ProtocolEnums.DeviceState.NOT_CONNECTED
                        CheckTap()
                    ' While a test runs, adding or removing taps and the clear and evaluate
                    ' buttons are hidden or disabled for every level; the nested Select then
                    ' decides the run buttons.
                    Case ProtocolEnums.DeviceState.RUNTEST
                        'buttons
                        btnAddTap.Enabled = False
                        btnRemoveTap.Enabled = False
                        btnClear.Visible = False
                        btnEvaluate.Visible = False
                        Select Case g_fMain.TCPProtocol.Device.Level
                            Case ProtocolEnums.DeviceLevel.START
                                'buttons
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False

                            ' Only RUNNING lights the flash. Stop needs the device to report
                            ' IsRunTestPressed. In manual mode (chkAuto unchecked) the user may
                            ' keep values and edit the test current for an Enter resend; in
                            ' automatic mode these are not enabled here.
                            Case ProtocolEnums.DeviceLevel.RUNNING
                                'buttons
                                UcFlash1.IsFlashOn = True
                                btnStart.Enabled = False
                                If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                                    btnStop.Enabled = True
                                Else
                                    btnStop.Enabled = False
                                End If

                                If Not chkAuto.Checked Then
                                    btnKeepValues.Enabled = True
                                End If

                                If Not chkAuto.Checked Then
                                    txtTestI.Enabled = True
                                End If
                            Case ProtocolEnums.DeviceLevel.RUNTEST
                                'buttons
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False

                            Case ProtocolEnums.DeviceLevel.TEST
                                'buttons
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False

                            ' At TYPE level the body inputs are also locked, unlike the other
                            ' running levels, which leave them as they were.
                            Case ProtocolEnums.DeviceLevel.TYPE
                                'buttons
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                                btnKeepValues.Enabled = False

                                EnableBodyControl(False)

                        End Select

                End Select

            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

        End Try
    End Sub

    ''' <summary>
    ''' The dummy test is always rebuilt from the current inputs, but it is sent only when the
    ''' device is IDLE; otherwise nothing is sent and the controls stay as they are.
    ''' DeviceValuesCallback is registered so that results for this test's ordinal key come back
    ''' into this control.
    ''' </summary>
    Private Sub StartTest()
        Try

            SaveControlValues()
            Dim NewData As MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
            If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE Then

                g_fMain.TCPProtocol.StartTest(NewData, m_DummyData.OrdinalKey, PlanTest.testtype, New DelegateEventDeviceValues(AddressOf DeviceValuesCallback))

                'disabilita controlli vari
                DisableAllButton()
                EnableBodyControl(False)
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stopping is requested only at RUNNING level. Afterwards the buttons and inputs are locked
    ''' until RefreshControlsByProtocol re-enables them from the new device state.
    ''' </summary>
    Private Sub StopTest()

        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            'disabilita controlli vari
            DisableAllButton()
            EnableBodyControl(False)
        End If
    End Sub

    ''' <summary>
    ''' Replaces m_DummyData with the first test of this type from the returned database. The local
    ''' OrdinalKey is carried over so the record stays tied to its stored entry. m_IsLoaded stays
    ''' False while the controls are refilled, so cmbGraphYAxis and cmbTestRange handlers don't
    ''' write the refill back.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
        m_IsLoaded = False

        Dim OrdKey As Integer = m_DummyData.OrdinalKey

        m_DummyData = CType(Database.GetFirstTest(PlanTest.testtype), structures.struct_CT_ROGOWSKI)

        m_DummyData.OrdinalKey = OrdKey

        ' A HighLight response marks a reading to store. For SINGLE_ it is stored only when
        ' the evaluation is EXECUTED_; otherwise only m_IsLoaded is set again and the controls are
        ' not refilled.
        If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
            If m_DummyData.MeasType = CTROGOWSKI_MEASTYPE.SINGLE_ Then
                If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                    FillControlValues()

                    ' With no plan ordinal key yet, storing goes through btnAddTap_Click;
                    ' otherwise the existing entry is saved.
                    If PlanTest.OrdinalKey.Length = 0 Then
                        btnAddTap_Click(Nothing, Nothing)
                    Else
                        Save()
                    End If
                End If
                m_IsLoaded = True
            Else
                FillControlValues()

                If PlanTest.OrdinalKey.Length = 0 Then
                    btnAddTap_Click(Nothing, Nothing)
                Else
                    Save()
                End If
                m_IsLoaded = True
            End If
        Else
            ' A response that is not HighLight only refreshes the display and is never saved.
            FillControlValues()
            m_IsLoaded = True
        End If
    End Sub

    ''' <summary>
    ''' chkAuto takes the caller's flag; the nominal group, manual-input box and results group take
    ''' the flag after the EXECUTED_ override. Range, frequency and current follow the flag only for
    ''' SINGLE_. For STABILITY_ they follow only the execution state, so a not yet executed
    ''' stability test keeps them enabled even when False is passed. Any exception is ignored,
    ''' leaving the remaining controls unchanged.
    ''' </summary>
    Private Sub EnableBodyControl(ByVal enable As Boolean)
        Try
            chkAuto.Enabled = enable

            ' In EXECUTED_ the enable flag is forced to False for everything below, but chkAuto has
            ' already taken the caller's value. The secondary voltage box follows the manual input
            ' checkbox only in this mode.
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                enable = False
                txtMeasVSecondary.Enabled = chkMeasVManualInput.Checked
            Else
                txtMeasVSecondary.Enabled = False
            End If

            If m_DummyData.MeasType = CTROGOWSKI_MEASTYPE.SINGLE_ Then
                cmbTestRange.Enabled = enable
                txtTestFrequency.Enabled = enable
                txtTestI.Enabled = enable
            ElseIf m_DummyData.MeasType = CTROGOWSKI_MEASTYPE.STABILITY_ Then
                If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                    cmbTestRange.Enabled = False
                    txtTestFrequency.Enabled = False
                    txtTestI.Enabled = False
                Else
                    cmbTestRange.Enabled = True
                    txtTestFrequency.Enabled = True
                    txtTestI.Enabled = True
                End If
            End If

            gboNominal.Enabled = enable
            chkMeasVManualInput.Enabled = enable
            gboResults.Enabled = enable

            'gestione pulsanti clear e evaluate
            If m_DummyData.Evaluation.execution = EXECUTION_.EXECUTED_ Then
                btnClear.Visible = True
                btnEvaluate.Visible = True
            Else
                btnClear.Visible = False
                btnEvaluate.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        ' EKAM_ and TDX_ cannot start this test; message 535 is shown and nothing is sent.
        If g_fMain.instrumentModel = CommonEnums.STSMODEL.EKAM_ Or g_fMain.instrumentModel = CommonEnums.STSMODEL.TDX_ Then
            MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Handle legacy data with forced automatic test
        If m_DummyData.MeasType = CTROGOWSKI_MEASTYPE.STABILITY_ And Not m_DummyData.AutomaticTest Then
            m_DummyData.AutomaticTest = True
            FillControlValues()
        End If

        StartTest()
    End Sub

    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        StopTest()
    End Sub

    ''' <summary>
    ''' Locks the run and tap buttons while a start or stop request is pending;
    ''' RefreshControlsByProtocol is the place that turns them back on.
    ''' </summary>
    Private Sub DisableAllButton()
        Try
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnKeepValues.Enabled = False

            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Ignored while m_IsLoaded is False, so a repaint from the record does not overwrite it. The
    ''' selected index is mapped to the y-axis value and the view is redrawn from m_DummyData.
    ''' </summary>
    Private Sub cmbGraphYAxis_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbGraphYAxis.SelectedIndexChanged
        If Not m_IsLoaded Then Exit Sub
        m_DummyData.GraphYAxis = Combos.GetOutputCTRogowskyYAxis(cmbGraphYAxis.SelectedIndex)
        UpdateUI(m_DummyData)
    End Sub

    Private Sub cmbTestRange_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTestRange.SelectedIndexChanged
        ' The procedure name is pushed here and popped at exit_. Each path out of the routine must
        ' pass through exit_ to keep gcNomProc balanced.
        gcNomProc.Add("ucRogowsky:cmbTestRange_SelectedIndexChanged")

        On Error GoTo err_

        If m_IsLoaded Then
            ' The combo index is turned into a range value for this module, and the BUX label and
            ' maximum output are then recomputed from it. All of this is skipped while values are
            ' being loaded.
            m_DummyData.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.CT_ROGOWSKY_RATIO, m_MyData)
            SetBUXSelectorVisibility()
            SetMaxOutput()
        End If

exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

' GestError picks the recovery: 1 retries the failing statement, 2 skips it and continues, and any
' other result leaves through exit_.
err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                Resume exit_
        End Select
    End Sub

    ''' <summary>
    ''' The BUX voltage selector label is shown only for the six external ranges listed. Its image
    ''' index is reset to 1 on every call, whether or not it is visible.
    ''' </summary>
    Private Sub SetBUXSelectorVisibility()
        gcNomProc.Add("ucRogowsky:SetBUXSelectorVisibility")
        On Error GoTo err_

        If (m_DummyData.TestRange = RANGE_OUTPUTS.EXT_3000A_) Or _
           (m_DummyData.TestRange = RANGE_OUTPUTS.EXT_2000A_) Or _
           (m_DummyData.TestRange = RANGE_OUTPUTS.EXT_5000A_) Or _
           (m_DummyData.TestRange = RANGE_OUTPUTS.EXT_7000A_) Or _
           (m_DummyData.TestRange = RANGE_OUTPUTS.EXT_5000A_2) Or _
           (m_DummyData.TestRange = RANGE_OUTPUTS.EXT_5000A_4) Then

            lblBUXVoltageSelector.Visible = True
        Else
            lblBUXVoltageSelector.Visible = False
        End If

        lblBUXVoltageSelector.ImageIndex = 1

exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                Resume exit_
        End Select
    End Sub


    ''' <summary>
    ''' Writes the current record to an .xls file. The first sheet has one label and value pair per
    ''' row. The label text comes from the on-screen captions, so column A is in the UI language.
    ''' The second sheet, written only when Measures exists, holds one row per measure.
    ''' </summary>
    Private Sub btnExportExcel_Click(sender As Object, e As System.EventArgs) Handles btnExportExcel.Click
        gcNomProc.Add("ucCTRogowsky:btnExportExcel_Click")
        On Error GoTo err_

        Dim SaveFileDlg As New SaveFileDialog
        Dim dlgResult As DialogResult
        SaveFileDlg.Title = g_fMain.Translations.GetString("messageBox(34)", "")
        SaveFileDlg.AddExtension = True
        SaveFileDlg.CheckPathExists = True
        SaveFileDlg.Filter = "Excel file (.xls)|*.xls"
        SaveFileDlg.OverwritePrompt = True
        ' The file name is prefilled only when the control sits on a FrmResult, which supplies it
        ' from the header text.
        If Me.ParentForm.GetType Is GetType(FrmResult) Then
            SaveFileDlg.FileName = CType(Me.ParentForm, FrmResult).GetSourceFilenameAndTest(lblHeader.Text)
        End If
        dlgResult = SaveFileDlg.ShowDialog

        ' On cancel the routine exits before exit_, so it pops gcNomProc itself.
        If dlgResult <> DialogResult.OK Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim objIWorkBook As NPOI.SS.UserModel.IWorkbook = New HSSFWorkbook
        Dim objFileStream As FileStream
        Dim objISheet As NPOI.SS.UserModel.ISheet
        Dim objIRow As NPOI.SS.UserModel.IRow
        Dim intRow As Integer
        Dim intCol As Integer

        'SINGLE TEST DATA ON FIRST WORKSHEET
        objISheet = objIWorkBook.CreateSheet(tabMeasures.TabPages(0).Text)

        intRow = 0
        intCol = 0
        ' Each block resets intCol to 0, moves intRow down by one and fetches that row. The label
        ' goes in column 0 and the value in column 1.
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblNomIPrimary.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.NomIPrimary)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblNomVSecondary.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.NomVSecondary)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblNomFrequency.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.NomFrequency)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblTestTime.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.AutomaticTestTime)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblTestRange.Text)
        intCol += 1
        ' The range text is looked up with the PT_MANUAL_MEASURE module id and 1 as the third
        ' argument.
        objIRow.CreateCell(intCol).SetCellValue(GetRangeOutputDesc(CType(m_DummyData.TestRange, RANGE_OUTPUTS), structures.MODULE_ID.PT_MANUAL_MEASURE, 1))

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblTestI.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.TestI)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblTestFrequency.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.TestFrequency)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblMeasIPrimary.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.MeasIPrimary)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblMeasVSecondary.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.MeasVSecondary)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblMeasVSecondaryAngle.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.MeasVSecondaryAngle)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        ' The corrected ratio takes four cells on one row: primary, a "/" separator, and secondary
        ' in columns 1 to 3.
        objIRow.CreateCell(intCol).SetCellValue(lblCorrectedRatio.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.CorrectedIPrim)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue("/")
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.CorrectedVSec)
        intCol += 1

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblResVSecErrorPer100.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(m_DummyData.ResVSecErrorPer100)

        intCol = 0
        intRow += 1
        objIRow = GetSheetRow(objISheet, intRow)
        objIRow.CreateCell(intCol).SetCellValue(lblResPolarity.Text)
        intCol += 1
        objIRow.CreateCell(intCol).SetCellValue(GetPolarityDesc(m_DummyData.ResPolarity))
        intCol += 1

        'autoadust columns
        objISheet.AutoSizeColumn(0)
        objISheet.AutoSizeColumn(1)
        objISheet.AutoSizeColumn(2)

        'MULTI TEST DATA ON SECOND WORKSHEET
        If Not m_DummyData.Measures Is Nothing Then
            objISheet = objIWorkBook.CreateSheet(tabMeasures.TabPages(1).Text)
            intCol = 0
            intRow = 0
            objIRow = GetSheetRow(objISheet, intRow)

            Dim IsFirstCell As Boolean = True
            ' The header row skips the grid's first column, so header texts start at column 0 of
            ' the sheet.
            For Each objColumn As DataGridViewColumn In griMeasures.Columns
                If IsFirstCell Then
                    IsFirstCell = False
                Else
                    objIRow.CreateCell(intCol).SetCellValue(objColumn.HeaderText)
                    intCol += 1
                End If
            Next

            intCol = 0
            intRow += 1

            Dim j As Integer = 0
            ' Each measure writes ten cells in a fixed order. Its ratio is one text cell such as
            ' "1000 / 1". The polarity cell shows the test-level ResPolarity for every row.
            For j = m_DummyData.Measures.GetLowerBound(0) To m_DummyData.Measures.GetUpperBound(0)
                objIRow = GetSheetRow(objISheet, intRow)
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).Number)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).AutomaticTestTime)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).Current)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).Frequency)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).IPrim)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).VSec)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).FiVSec)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(String.Format("{0} / {1}", m_DummyData.Measures(j).RatioA, m_DummyData.Measures(j).RatioB))
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(m_DummyData.Measures(j).VErr100)
                intCol += 1
                objIRow.CreateCell(intCol).SetCellValue(GetPolarityDesc(m_DummyData.ResPolarity))
                intCol += 1

                intCol = 0
                intRow += 1
            Next

            'autoadust columns
            j = 0
            For Each objColumn As DataGridViewColumn In griMeasures.Columns
                objISheet.AutoSizeColumn(j)
                j += 1
            Next
        End If

        'save to disk
        objFileStream = File.Create(SaveFileDlg.FileName)
        objIWorkBook.Write(objFileStream)
        objFileStream.Close()

        ' message box
        MessageBox.Show(g_fMain.Translations.GetString("messageBox(35)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Information)

' Reached on success and on abandoned errors alike: it pops the procedure name, closes the stream
' if one was opened, and restores the cursor.
exit_:
        gcNomProc.Remove(gcNomProc.Count)
        If Not objFileStream Is Nothing Then objFileStream.Close()
        Cursor = Cursors.Arrow
        Exit Sub

err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                Resume exit_
        End Select
    End Sub

    ''' <summary>
    ''' Returns the sheet's existing row at that index, creating it only when it is absent. When the
    ''' sheet is Nothing, Nothing is returned.
    ''' </summary>
    Private Function GetSheetRow(ByVal sheet As NPOI.SS.UserModel.ISheet, ByVal row As Integer) As NPOI.SS.UserModel.IRow
        Dim objIRow As NPOI.SS.UserModel.IRow = Nothing
        If IsNothing(sheet) Then Return objIRow
        objIRow = sheet.GetRow(row)
        If IsNothing(objIRow) Then objIRow = sheet.CreateRow(row)
        Return objIRow
    End Function

    Private Sub ctxMenuTestAdd_Click(sender As Object, e As EventArgs) Handles ctxMenuTestAdd.Click
        gcNomProc.Add("ucRogowsky:ctxMenuTestAdd_Click")

        On Error GoTo err_

        ' The inputs are saved first so the new measure takes the current test settings. No
        ' measure can be added while the device is at running level.
        SaveControlValues()

        If IsRunningLevel Then GoTo exit_

        ' A missing list becomes an empty array, with upper bound -1. The max scan then runs zero
        ' times, and ReDim Preserve grows it to a single element.
        If m_DummyData.Measures Is Nothing Then
            ReDim m_DummyData.Measures(-1)
        End If

        ''get max number
        Dim MaxNum As Integer

        ' MaxNum starts at 0, so the new number is one above the highest existing one. For
        ' example, numbers 1, 3, 2 give 4, and an empty list gives 1. Gaps left by removals are
        ' not reused.
        For i As Integer = m_DummyData.Measures.GetLowerBound(0) To m_DummyData.Measures.GetUpperBound(0)
            If MaxNum < m_DummyData.Measures(i).Number Then
                MaxNum = m_DummyData.Measures(i).Number
            End If
        Next

        ''create new element
        ReDim Preserve m_DummyData.Measures(UBound(m_DummyData.Measures) + 1)
        Dim Index As Integer = UBound(m_DummyData.Measures)

        m_DummyData.Measures(Index).Number = MaxNum + 1
        m_DummyData.Measures(Index).AutomaticTestTime = m_DummyData.AutomaticTestTime
        m_DummyData.Measures(Index).Current = m_DummyData.TestI
        m_DummyData.Measures(Index).Frequency = m_DummyData.TestFrequency
        m_DummyData.Measures(Index).Output = m_DummyData.TestRange

        ' The selected grid row is remembered before FillControlValues rebuilds the grid, then
        ' scrolled to and reselected afterwards. With no current row Idx stays 0, which selects
        ' the first row.
        Dim Idx As Integer

        If Not griMeasures.CurrentRow Is Nothing Then
            Idx = griMeasures.CurrentRow.Index
        End If

        FillControlValues()

        If Idx >= 0 AndAlso Idx < griMeasures.RowCount Then
            griMeasures.FirstDisplayedScrollingRowIndex = Idx
            griMeasures.CurrentCell = griMeasures(0, Idx)
        End If

exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                Resume exit_
        End Select
    End Sub

    ''' <summary>
    ''' Grid rows and Measures elements are matched by index. The new array has Count - 1 elements,
    ''' so its upper bound is Count - 2. With three rows and row 1 selected, it gets Measures(0) and
    ''' Measures(2). With one row it becomes empty. The remaining measures keep their numbers.
    ''' </summary>
    Private Sub ctxMenuTestRemove_Click(sender As Object, e As EventArgs) Handles ctxMenuTestRemove.Click
        gcNomProc.Add("ucRogowsky:ctxMenuTestRemove_Click")

        On Error GoTo err_

        If griMeasures.Rows.Count = 0 Then GoTo exit_

        Dim NewArray(griMeasures.Rows.Count - 2) As struct_ctrogowski_measures
        Dim k As Integer
        For i As Integer = 0 To griMeasures.Rows.Count - 1
            If i = griMeasures.CurrentRow.Index Then
                'il record non va copiato
            Else
                NewArray(k) = m_DummyData.Measures(i)
                k += 1
            End If
        Next i

        m_DummyData.Measures = CType(NewArray.Clone, structures.struct_ctrogowski_measures())

        FillControlValues()

exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                Resume exit_
        End Select
    End Sub

    Private Sub ctxMenuTestEvaluate_Click(sender As Object, e As EventArgs) Handles ctxMenuTestEvaluate.Click
        gcNomProc.Add("ucRogowsky:ctxMenuTestEvaluate_Click")

        On Error GoTo err_

        ' The evaluation is edited in FrmEvaluation only when the current row maps to an element
        ' of Measures.
        If griMeasures.CurrentRow.Index >= 0 AndAlso griMeasures.CurrentRow.Index < m_DummyData.Measures.Length Then
            'open evaluation form
            Dim frm As New FrmEvaluation
            frm.Evaluation = m_DummyData.Measures(griMeasures.CurrentRow.Index).Evaluation


            ' The edited evaluation is written back only on OK, and is then always marked EXECUTED_.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                m_DummyData.Measures(griMeasures.CurrentRow.Index).Evaluation = frm.Evaluation
                m_DummyData.Measures(griMeasures.CurrentRow.Index).Evaluation.execution = structures.EXECUTION_.EXECUTED_

                Dim Idx As Integer

                If Not griMeasures.CurrentRow Is Nothing Then
                    Idx = griMeasures.CurrentRow.Index
                End If

                ' The record is stored again only when it already has an ordinal key above 0.
                ' Otherwise the change stays in memory until the record is saved by another path.
                UpdateUI(m_DummyData)

                If m_DummyData.OrdinalKey > 0 Then
                    Save()
                End If

                If Idx >= 0 AndAlso Idx < griMeasures.RowCount Then
                    griMeasures.FirstDisplayedScrollingRowIndex = Idx
                    griMeasures.CurrentCell = griMeasures(0, Idx)
                End If
            End If
        End If

exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                Resume exit_
        End Select
    End Sub

    ''' <summary>
    ''' After confirmation the selected measure is replaced by a fresh one. It takes the current
    ''' test time, current, frequency and output from the test settings and keeps its old Number, so
    ''' the numbering and row order do not change. Its evaluation and readings return to the
    ''' structure's defaults. Only the display is refreshed; nothing is saved here.
    ''' </summary>
    Private Sub ctxMenuTestClear_Click(sender As Object, e As EventArgs) Handles ctxMenuTestClear.Click
        gcNomProc.Add("ucRogowsky:ctxMenuTestClear_Click")

        On Error GoTo err_

        If griMeasures.CurrentRow.Index >= 0 AndAlso griMeasures.CurrentRow.Index < m_DummyData.Measures.Length Then
            If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then
                'save index
                Dim idx As Integer = m_DummyData.Measures(griMeasures.CurrentRow.Index).Number

                'clear evaluation
                Dim newData As New struct_ctrogowski_measures()

                newData.AutomaticTestTime = m_DummyData.AutomaticTestTime
                newData.Current = m_DummyData.TestI
                newData.Frequency = m_DummyData.TestFrequency
                newData.Output = m_DummyData.TestRange

                m_DummyData.Measures(griMeasures.CurrentRow.Index) = newData
                m_DummyData.Measures(griMeasures.CurrentRow.Index).Number = idx

                UpdateUI(m_DummyData)

            End If
        End If

exit_:
        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                Resume exit_
        End Select
    End Sub

End Class
