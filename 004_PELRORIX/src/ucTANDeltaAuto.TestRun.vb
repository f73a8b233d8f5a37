' Drives one automatically run test on the connected instrument through g_fMain.TCPProtocol and
' exports the loaded results to an .xls workbook with NPOI. RefreshControlsByProtocol turns the
' device's remote-control flag, state and level into button, menu and flash settings. StartTest
' builds a test database from m_DummyData and starts the run. DeviceValuesCallback then replaces
' m_DummyData with each returned result and reselects the matching grid rows. windingSideIndex
' holds the winding selection from the start of a run and is restored once, by StopTest or by the
' next IDLE refresh. The export and style routines push their name onto gcNomProc and route errors
' through GestError, so each exit path must pop that name.
Imports System.ComponentModel
Imports System.IO
Imports STSPrint
Imports Ext_Controls
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util

Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' True only while the device level is RUNNING. The device state is not checked, so a stale
    ''' RUNNING level still reads as a running test.
    ''' </summary>
    Public ReadOnly Property IsRunningTest() As Boolean
        Get
            Return g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING
        End Get
    End Property

#Region "Overrides"

    ''' <summary>
    ''' Redraws the controls from m_DummyData before the base repaint. Because this member shadows
    ''' Refresh, a call made through a UserControl or Control reference runs only the base Refresh.
    ''' </summary>
    Public Shadows Sub Refresh()

        UpdateUI(m_DummyData)

        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' The software preferences are copied first so UpdateUI formats values with the current line
    ''' frequency and power-factor settings. The enabled states set below depend on both
    ''' RemoteControl and the device state and level.
    ''' </summary>
    Public Sub RefreshControlsByProtocol()
        Try
            CheckLicense()
            m_MyData.SwInfo.SW_LineFrequency = IniMngr.g_EnvironmentPref.SW_LineFrequency
            m_MyData.SwInfo.SW_PhaseNotation = IniMngr.g_EnvironmentPref.SW_PhaseNotation
            m_MyData.SwInfo.SW_PFNaming = IniMngr.g_EnvironmentPref.SW_PFNaming
            m_MyData.SwInfo.SW_PFValue = IniMngr.g_EnvironmentPref.SW_PFValue

            UpdateUI(m_DummyData)

            ' Without remote control, Start and Stop stay disabled whatever the device is doing.
            If g_fMain.RemoteControl = False Then
                UcFlash1.IsFlashOn = False
                btnStart.Enabled = False
                btnStop.Enabled = False
                CheckTap()
            Else
                Select Case g_fMain.TCPProtocol.Device.State
                    Case ProtocolEnums.DeviceState.IDLE
                        UcFlash1.IsFlashOn = False
                        btnStart.Enabled = True
                        btnStop.Enabled = False

                        ctxMenuTest.Enabled = True
                        ctxResults.Enabled = True

                        CheckTap()

                        ' A value of -1 means there is no saved selection. Otherwise the winding
                        ' chosen at StartTest is restored once and then cleared, so later IDLE
                        ' refreshes do not override a choice the user makes afterwards.
                        If windingSideIndex = -1 Then
                            Exit Select
                        Else
                            cmbTDTestType.SelectedIndex = windingSideIndex
                            windingSideIndex = -1
                        End If

                    Case ProtocolEnums.DeviceState.NOT_CONNECTED
                        CheckTap()

                    ' During a run, tap editing, clearing and both context menus are locked so the
                    ' data being measured cannot change.
                    Case ProtocolEnums.DeviceState.RUNTEST

                        btnAddTap.Enabled = False
                        btnRemoveTap.Enabled = False
                        btnClear.Visible = False

                        ctxMenuTest.Enabled = False
                        ctxResults.Enabled = False

                        Select Case g_fMain.TCPProtocol.Device.Level
                            Case ProtocolEnums.DeviceLevel.START
                                UcFlash1.IsFlashOn = False
                                btnStart.Enabled = False
                                btnStop.Enabled = False
                            Case ProtocolEnums.DeviceLevel.RUNNING
                                UcFlash1.IsFlashOn = True
                                btnStart.Enabled = False
                                ' Stop is offered only after the device reports that its run-test
                                ' input was pressed, not merely when the level is RUNNING.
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
                        End Select
                    ' For STOPTEST the controls keep whatever state the last refresh gave them,
                    ' and for NOT_CONNECTED only CheckTap runs.
                    Case ProtocolEnums.DeviceState.STOPTEST

                End Select
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

#End Region


#Region "Run Program"

    ''' <summary>
    ''' Precondition: a row must be selected in both grids, because their indexes are sent with the
    ''' start request.
    ''' </summary>
    Private Sub StartTest()
        Try
            Dim ResultType As MD_STSPRO.RESULT_TYPE
            Dim temp As MDDatabase.structDatabase

            If griTests.CurrentRow Is Nothing Or griTestsDetails.CurrentRow Is Nothing Then
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(15)", ""), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Saved before starting so the winding selection can be put back after the callbacks
            ' have changed m_DummyData.
            windingSideIndex = cmbTDTestType.SelectedIndex

            ' Edits in the controls are written back first, so the test database built next
            ' includes them.
            SaveControlValues()

            temp = m_MyData.CreateDummyTest(Me.PlanTest.testtype, Me.m_DummyData)

            ' Outside IDLE no test starts, but windingSideIndex has already been set and is
            ' restored at the next IDLE refresh.
            If (g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.IDLE) Then

                ' The selected grid rows are passed along and come back as Device.Index1 and
                ' Index2. The callback uses them to reselect rows when nothing is found EXECUTING_.
                g_fMain.TCPProtocol.StartTestWithIndex(temp, m_DummyData.OrdinalKey, Me.PlanTest.testtype, New MDGlobal.DelegateEventDeviceValues(AddressOf DeviceValuesCallback), griTests.CurrentRow.Index, griTestsDetails.CurrentRow.Index)
                ' Start stays disabled until RefreshControlsByProtocol sees IDLE again, which
                ' prevents a second start request while the first is pending.
                btnStart.Enabled = False
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while the level is RUNNING; at any other level the request is ignored and the
    ''' saved winding index is kept.
    ''' </summary>
    Private Sub StopTest()

        If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
            g_fMain.TCPProtocol.StopTestPlan()
            If (windingSideIndex <> -1) Then
                cmbTDTestType.SelectedIndex = windingSideIndex
                windingSideIndex = -1
            End If
        End If

    End Sub


    ''' <summary>
    ''' This Call back is disregarded to be called from secondary thread
    ''' Beacuse of this, call to same class must be invoked on the main 
    ''' application thread.
    ''' </summary>
    ''' <param name="Database"></param>
    ''' <param name="responceGetMeasure"></param>
    ''' <remarks></remarks>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)

        ' m_IsLoaded stays False while m_DummyData and the grids are rewritten. It is set True
        ' again on every exit path, including the early HighLight exit and after an exception,
        ' which the Catch handles.
        Try
            Dim TheOrdinal As Integer
            m_IsLoaded = False

            'get current data item ordinal
            TheOrdinal = m_DummyData.OrdinalKey

            ' An Enable response carries no data to show, so nothing is changed.
            If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.Enable Then
            Else
                Dim data As Object
                'first get the data if not there this is a error that will cause the grid to be empty
                'This means that the data selected for this measurement is empty.
                data = Database.GetFirstTest(Me.PlanTest.testtype)
                ' A result with no Tests array leaves the current data and grids as they are.
                If data.Tests Is Nothing Then
                Else
                    ' The whole record is replaced by the instrument's copy, but the ordinal key
                    ' read before the call is kept, so the data stays linked to the item that was
                    ' started.
                    m_DummyData = data
                    'restore the olddata.
                    m_DummyData.OrdinalKey = TheOrdinal

                    Me.m_LastSelectedTestType = m_DummyData.TDTestType
                    If Not m_DummyData.Tests Is Nothing Then
                        For iCons As Integer = m_DummyData.Tests.GetLowerBound(0) To m_DummyData.Tests.GetUpperBound(0)


                            ' HighLight handling stops at the first test whose own evaluation is
                            ' EXECUTED_. For example, with test evaluations NOT, EXECUTED_,
                            ' EXECUTED_ it acts at index 1. It fills the controls, then either
                            ' adds a tap when the test type is not yet defined or saves. Grid
                            ' reselection is skipped.
                            If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
                                If m_DummyData.Tests(iCons).Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then
                                    FillControlValues()
                                    If Not CheckTDTestTypeIsDefined(m_LastSelectedTestType) Then btnAddTap_Click(Nothing, Nothing) Else Save()
                                    m_IsLoaded = True
                                    Exit Sub
                                End If
                            End If

                        Next
                    End If


                    ' Otherwise the grids are reselected by scanning for the first detail whose
                    ' evaluation is EXECUTING_, searching tests in order and details within each
                    ' test.
                    FillControlValues()
                    Dim row As Integer = -1
                    Dim Column As Integer = -1
                    Dim find As Boolean = False
                    ' If no detail is EXECUTING_, both loops run to the end, so row ends one past
                    ' the last test. With 3 tests, row is 3 and the check below fails, so the
                    ' instrument's own Index1 is used instead.
                    For row = 0 To m_DummyData.Tests.Length - 1 Step 1
                        find = False
                        For Column = 0 To m_DummyData.Tests(row).TestDetails.Length - 1 Step 1
                            If (m_DummyData.Tests(row).TestDetails(Column).Evaluation.execution = structures.EXECUTION_.EXECUTING_) Then
                                find = True
                                Exit For
                            End If
                        Next
                        If (find = True) Then
                            Exit For
                        End If
                    Next
                    ' Device.Index1 is the row index sent with StartTestWithIndex.
                    If (row >= 0 AndAlso row < griTests.RowCount) Then
                        griTests.FirstDisplayedScrollingRowIndex = row
                        griTests.CurrentCell = griTests(0, row)
                    ElseIf (g_fMain.TCPProtocol.Device.Index1 <> -1) Then
                        griTests.FirstDisplayedScrollingRowIndex = g_fMain.TCPProtocol.Device.Index1
                        griTests.CurrentCell = griTests(0, g_fMain.TCPProtocol.Device.Index1)
                    End If
                    ' Column comes from the last row searched. It is only a valid detail index
                    ' when an EXECUTING_ detail was found; otherwise the fallback is Device.Index2.
                    If (find AndAlso Column >= 0 AndAlso Column < griTestsDetails.RowCount) Then
                        griTestsDetails.FirstDisplayedScrollingRowIndex = Column
                        griTestsDetails.CurrentCell = griTestsDetails(0, Column)
                    ElseIf (g_fMain.TCPProtocol.Device.Index2 <> -1) Then
                        griTestsDetails.FirstDisplayedScrollingRowIndex = g_fMain.TCPProtocol.Device.Index2
                        griTestsDetails.CurrentCell = griTestsDetails(0, g_fMain.TCPProtocol.Device.Index2)
                    End If

                End If
            End If


        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

        m_IsLoaded = True

    End Sub

#End Region


    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click

        If (g_fMain.instrumentModel = 5) Then
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim resultType As MD_STSPRO.RESULT_TYPE = MD_STSPRO.GetResultType(m_MyData)
        If (g_fMain.instrumentModel = 6 _
            AndAlso (resultType <> MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER _
            And resultType <> MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER _
            And resultType <> MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER _
            And resultType <> MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER _
            And resultType <> MD_STSPRO.RESULT_TYPE.TANDELTA)) Then
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A power transformer bushing C2 test needs the user to confirm before starting.
        If (resultType = MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER And m_DummyData.TDCapacitance = STSPrint.structures.TDCAPACITANCE.PT_BUSHING_C2_) Then
            Dim rta As DialogResult
            rta = MessageBox.Show(Messages(475), "PADS", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If (rta = DialogResult.Cancel) Then
                Exit Sub
            End If
        End If

        StartTest()
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click

        StopTest()

    End Sub

#Region " Export Test "

    ''' <summary>
    ''' Builds a one-sheet workbook in which rows 0 to 255 each hold 1.234 in column A with a
    ''' 0.0000E+00 format, then writes it to a fixed path on drive C.
    ''' </summary>
    Private Sub TestExcelStyles()
        ' Pushes this procedure's name; RutError pops it on every path through the routine.
        gcNomProc.Add("ucTANDeltaAuto:TestExcelStyles")
        On Error GoTo GestError

        'Creamos el libro
        Dim workbook As IWorkbook

        workbook = New HSSFWorkbook
        Dim sheet As ISheet
        sheet = workbook.CreateSheet("TEST")

        Dim loop0 As Integer = 0
        loop0 = 0
        While (loop0 <= 255)   'An excel sheet has 256 columns
            Dim format As IDataFormat
            format = workbook.CreateDataFormat()

            Dim row As IRow
            row = GetSheetRow(sheet, loop0)

            Dim celda As ICell
            celda = row.CreateCell(0)
            celda.SetCellValue(1.234)

            Dim header As ICellStyle
            header = workbook.CreateCellStyle()
            header.FillForegroundColor = HSSFColor.Orange.Index
            header.FillPattern = FillPattern.SolidForeground

            header = workbook.CreateCellStyle()
            header.DataFormat = format.GetFormat("0.0000E+00")
            celda.CellStyle = header

            loop0 += 1
        End While


        Dim contenido As FileStream
        contenido = File.Create("c:\\Test.xls")
        workbook.Write(contenido)

        contenido.Close()

        ' On success, jumps over the error handler straight to the cleanup.
        GoTo RutError

GestError:
        ' GestError decides how to recover: 1 retries the failing statement, 2 continues after it,
        ' and 0 leaves through cleanup. Any other value falls through into RutError as well.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo RutError
        End Select

RutError:
        ' Pops the name pushed on entry and restores the cursor, whether the routine ended
        ' normally or through the handler.
        gcNomProc.Remove(gcNomProc.Count)
        Me.Cursor = Cursors.Arrow

    End Sub


    ''' <summary>
    ''' After confirmation and a file choice, writes every winding's tests into one workbook, one
    ''' sheet per formatted test name, and then restores the user's winding selection.
    ''' </summary>
    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click


        gcNomProc.Add("ucTANDeltaAuto:btnExportExcel_Click")
        On Error GoTo GestError

        ' The early exits pop gcNomProc themselves because they do not pass through RutError.
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(33)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If

        Dim saveDialog As SaveFileDialog
        saveDialog = New SaveFileDialog()

        saveDialog.Title = g_fMain.Translations.GetString("messageBox(34)", "")
        saveDialog.AddExtension = True
        saveDialog.CheckPathExists = True
        saveDialog.Filter = "Excel file (.xls)|*.xls"
        saveDialog.OverwritePrompt = True

        ' A default file name is offered only when the parent form is exactly FrmResult; the type
        ' comparison does not match derived forms.
        If Me.ParentForm.GetType Is GetType(FrmResult) Then
            saveDialog.FileName = CType(Me.ParentForm, FrmResult).GetSourceFilenameAndTest(Me.lblHeader.Text)
        End If

        Dim dRet As DialogResult
        Dim userIndex As Integer

        dRet = saveDialog.ShowDialog()

        If dRet <> Windows.Forms.DialogResult.OK Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        Dim workbook As IWorkbook

        workbook = New HSSFWorkbook

        'Inicializamos unos estilos ya creados
        InitializeExportStyles(workbook)

        ' The loop below changes the combo box selection, so the user's choice is saved here and
        ' restored after the loop.
        userIndex = cmbTDTestType.SelectedIndex
        Dim sheetNames As Hashtable = New Hashtable()
        Dim TestIndex As Integer = 0
        Dim loop0 As Integer = 0
        Dim puntero As Integer = 0
        ' Each winding entry is selected in turn and m_DummyData is read after each change.
        ' Entries with no Tests array produce nothing.
        For iWind As Integer = 0 To cmbTDTestType.Items.Count - 1 Step 1
            cmbTDTestType.SelectedIndex = iWind
            If (IsNothing(m_DummyData.Tests)) Then Continue For

            ' These counters restart for each winding and are shared by all sweep tests of that
            ' winding.
            Dim puntRow As Integer = 0
            Dim punteroColumna As Integer = 0
            For TestIndex = m_DummyData.Tests.GetLowerBound(0) To m_DummyData.Tests.GetUpperBound(0) Step 1
                ' Tests from different windings that format to the same name share one sheet.
                Dim sheetName As String = FormatSheetName(m_DummyData.Tests(TestIndex))
                Dim sheet As ISheet

                sheet = workbook.GetSheet(sheetName)
                ' A new sheet starts its row pointer at 0. Columns 0 to 25 are set to 3840, and
                ' since NPOI widths are in 1/256 of a character, that is 15 characters each.
                If (IsNothing(sheet)) Then
                    sheet = workbook.CreateSheet(sheetName)
                    sheetNames.Add(sheetName, 0)
                    loop0 = 0
                    loop0 = 0
                    While (loop0 <= 25)   'An excel sheet has 256 columns
                        sheet.SetColumnWidth(loop0, 3840)
                        loop0 += 1
                    End While
                End If


                ' puntero is this sheet's row pointer. It is passed to the writer and stored back
                ' afterwards, so the next test on the same sheet starts where this one left it.
                puntero = CInt(sheetNames.Item(sheetName))

                ' NONE_ tests are written by WriteSingle, and voltage and frequency sweeps by
                ' WriteSweep. Any other sweep value writes nothing, but the pointer is still
                ' stored back.
                Select Case m_DummyData.Tests(TestIndex).Sweep
                    Case structures.TDTESTSWEEP.NONE_
                        WriteSingle(m_DummyData.Tests(TestIndex), workbook, sheet, puntero, TestIndex)
                    Case structures.TDTESTSWEEP.VOLTAGE_
                        WriteSweep(m_DummyData.Tests(TestIndex), workbook, sheet, puntero, TestIndex, puntRow, punteroColumna)
                    Case structures.TDTESTSWEEP.FREQUENCY_
                        WriteSweep(m_DummyData.Tests(TestIndex), workbook, sheet, puntero, TestIndex, puntRow, punteroColumna)
                End Select
                sheetNames.Item(sheetName) = puntero
            Next

        Next
        cmbTDTestType.SelectedIndex = userIndex

        Dim contenido As FileStream
        ' File.Create replaces an existing file; the dialog's OverwritePrompt has already asked
        ' the user to confirm this.
        contenido = File.Create(saveDialog.FileName)
        workbook.Write(contenido)

        contenido.Close()
        System.Windows.Forms.MessageBox.Show(g_fMain.Translations.GetString("messageBox(35)", ""), "PADS", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

        GoTo RutError

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo RutError
        End Select

RutError:
        gcNomProc.Remove(gcNomProc.Count)
        Me.Cursor = Cursors.Arrow


    End Sub

    ''' <summary>
    ''' Creates the shared styles used by the export writers and stores them in fields. NPOI styles
    ''' belong to the workbook that creates them, so this must run once for each new workbook before
    ''' anything is written to it.
    ''' </summary>
    Private Sub InitializeExportStyles(ByVal workbook As IWorkbook)
        gcNomProc.Add("ucTANDeltaAuto:InitializeExportStyles")

        On Error GoTo GestError


        Dim format As IDataFormat
        format = workbook.CreateDataFormat()

        ' Turquoise fills mark test headers and test data, and yellow fills mark detail headers
        ' and detail data.
        Me.headerStyle = workbook.CreateCellStyle()
        headerStyle.FillForegroundColor = HSSFColor.Turquoise.Index
        headerStyle.FillPattern = FillPattern.SolidForeground

        Me.headerData = workbook.CreateCellStyle()
        Me.headerData.FillForegroundColor = HSSFColor.LightTurquoise.Index
        Me.headerData.FillPattern = FillPattern.SolidForeground

        Me.headerDataEsp = workbook.CreateCellStyle()
        Me.headerDataEsp.FillForegroundColor = HSSFColor.LightTurquoise.Index
        Me.headerDataEsp.FillPattern = FillPattern.SolidForeground
        ' The Esp variants add scientific format, so 0.001234 displays as 1.2340E-03. esponential
        ' applies the same format with no fill.
        Me.headerDataEsp.DataFormat = format.GetFormat("0.0000E+00")

        Me.detailHeader = workbook.CreateCellStyle()
        Me.detailHeader.FillForegroundColor = HSSFColor.Yellow.Index
        Me.detailHeader.FillPattern = FillPattern.SolidForeground

        Me.detailData = workbook.CreateCellStyle()
        Me.detailData.FillForegroundColor = HSSFColor.LightYellow.Index
        Me.detailData.FillPattern = FillPattern.SolidForeground

        Me.detailDataEsp = workbook.CreateCellStyle()
        Me.detailDataEsp.FillForegroundColor = HSSFColor.LightYellow.Index
        Me.detailDataEsp.FillPattern = FillPattern.SolidForeground
        Me.detailDataEsp.DataFormat = format.GetFormat("0.0000E+00")

        Me.esponential = workbook.CreateCellStyle()
        Me.esponential.DataFormat = format.GetFormat("0.0000E+00")


        ' Normal completion skips the handler; any error is resolved by GestError as in the other
        ' routines, and the name is popped in RutError.
        GoTo RutError

GestError:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo RutError
        End Select

RutError:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

#End Region

End Class
