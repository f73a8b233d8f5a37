' Shows and edits one tan delta test step of a test plan in a user control. Setting PT_MyData
' stores the database and picks the transformer configuration used for the header. Setting
' PlanTestIndex works out a default test type from the result type and rebuilds the list of test
' types the plan defines. It then reloads the working copy and refreshes the controls, and
' CheckTDTestTypeIsDefined searches that list. LoadTDTestValues copies the working copy's single
' or sweep values into the mode combo, text boxes and values grid.
Imports STSPro.Utilities
Imports STSPrint
Imports STSPrint.Combos
Imports STSPRO.MD_STSPRO
Imports STSPrint.MDTranslation
Imports DPFormLibraryNS
Imports STSPRO.PowerTransfomerFunctions
Imports STSPRO.TD99TestUtilities

Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

    Friend Property PT_MyData() As MDDatabase.structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As MDDatabase.structDatabase)
            ' The data is stored before the configuration is chosen because UpdateHeader at the
            ' end reads the result of both steps.
            m_MyData = value
            ' With no header array, a fixed default configuration is used: three phases, phase A,
            ' two windings, and the same group values for secondary and tertiary.
            If m_MyData.PT_Header Is Nothing Then
                m_PTConf.PTPhase = STSPrint.structures.PT_PHASES.THREE_
                m_PTConf.PTOnePhase = STSPrint.structures.PT_PHASE_.PHASE_A
                m_PTConf.PTType = STSPrint.structures.PT_TYPES.TWOWINDING_
                m_PTConf.VectorGroup.Primary = 2
                m_PTConf.VectorGroup.Secondary = 2
                m_PTConf.VectorGroup.NumberSecondary = STSPrint.structures.GROUP_NUMBER_._0_
                m_PTConf.VectorGroup.Tertiary = 2
                m_PTConf.VectorGroup.NumberTertiary = STSPrint.structures.GROUP_NUMBER_._0_
            Else
                ' we use prt_head[ 0] for basic information
                m_PTConf = m_MyData.PT_Header(0).PtConfiguration
            End If
            ' Runs in both branches, so the header always matches the configuration just chosen.
            UpdateHeader()
        End Set
    End Property

    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' The flag stays False while the controls are refilled below and only becomes True
            ' once every step has finished.
            m_IsLoaded = False
            m_TestPlanIndex = value
            ' The result type of the whole database chooses the default test type, for example a
            ' circuit breaker result gives CB_, and any unlisted type falls back to CUSTOM_.
            Dim resType As MD_STSPRO.RESULT_TYPE = MD_STSPRO.GetResultType(m_MyData)
            Select Case resType
                Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                    m_LastSelectedTestType = STSPrint.structures.TDTESTTYPE.VT_
                Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                    m_LastSelectedTestType = STSPrint.structures.TDTESTTYPE.CT_
                Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                    m_LastSelectedTestType = STSPrint.structures.TDTESTTYPE.CB_
                Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                    m_LastSelectedTestType = STSPrint.structures.TDTESTTYPE.PT_HV_WINDING_
                Case MD_STSPRO.RESULT_TYPE.REACTOR
                    m_LastSelectedTestType = STSPrint.structures.TDTESTTYPE.REACTOR_A_
                Case Else
                    m_LastSelectedTestType = STSPrint.structures.TDTESTTYPE.CUSTOM_
            End Select
            ' ReDim to -1 leaves a zero-length array, not Nothing, so the list from the previous
            ' plan index cannot remain when FillTDTestTypeArray adds nothing.
            ReDim m_TestTypeIdxs(-1)
            m_MyData.FillTDTestTypeArray(PlanTest, m_TestTypeIdxs, m_LastSelectedTestType)
            ' Order matters here: the working copy is reset first, the controls are filled from it
            ' next, and only then are they refreshed for the protocol.
            ResetDummyData()
            FillControlValues()
            RefreshControlsByProtocol()
            m_IsLoaded = True
        End Set
    End Property

    ''' <summary>
    ''' Linear search of the list built by the PlanTestIndex setter. A zero-length list gives bounds
    ''' 0 to -1, so the loop never runs and the result is False.
    ''' </summary>
    Private Function CheckTDTestTypeIsDefined(ByVal TDTestType As STSPrint.structures.TDTESTTYPE) As Boolean
        If m_TestTypeIdxs Is Nothing Then
            CheckTDTestTypeIsDefined = False
            Exit Function
        End If
        Dim idx As Integer
        For idx = m_TestTypeIdxs.GetLowerBound(0) To m_TestTypeIdxs.GetUpperBound(0)
            If m_TestTypeIdxs(idx) = TDTestType Then
                CheckTDTestTypeIsDefined = True
                Exit Function
            End If
        Next idx
        CheckTDTestTypeIsDefined = False
    End Function

    Private Sub LoadTDTestValues(ByVal TestSweep As STSPrint.structures.TDTESTSWEEP)
        ' The procedure name is pushed on gcNomProc here and popped at ExitProc, so every exit
        ' path has to pass through ExitProc.
        gcNomProc.Add("ucTANDeltaAuto:LoadTDTestValues")
        On Error GoTo GestError
        Dim curRow As DataRow = Nothing
        Dim GridTable As DataTable
        Dim curVal As Integer
        Dim rowGrid As DataGridViewRow

        ' The combo is reloaded for the current test type before a mode is selected in it.
        Combos.LoadComboTDMode(cmbSweepMode, m_DummyData.TDTestType)

        ' A single test sets both voltage and frequency, while a sweep sets only the quantity that
        ' stays fixed, because the swept values go into the grid.
        If TestSweep = STSPrint.structures.TDTESTSWEEP.NONE_ Then
            Call Combos.SetComboTDMode(cmbSweepMode, m_DummyData.SingleMode)
            Call Utilities.SetTextBoxValue(txtVoltage, m_DummyData.SingleVoltage, "V", True)
            Call Utilities.SetTextBoxValue(txtFrequency, m_DummyData.SingleFrequency, "Hz", True)
        ElseIf TestSweep = STSPrint.structures.TDTESTSWEEP.VOLTAGE_ Then
            Call Combos.SetComboTDMode(cmbSweepMode, m_DummyData.VSweepMode)
            Call Utilities.SetTextBoxValue(txtFrequency, m_DummyData.VSweepFrequency, "Hz", True)
        ElseIf TestSweep = STSPrint.structures.TDTESTSWEEP.FREQUENCY_ Then
            Call Combos.SetComboTDMode(cmbSweepMode, m_DummyData.FSweepMode)
            Call Utilities.SetTextBoxValue(txtVoltage, m_DummyData.FSweepVoltage, "V", True)
        End If

        ' Create a table
        GridTable = New DataTable("TD_TESTVALUES")
        ' A fresh table is built on every call, so grid rows from an earlier call are never kept.
        GridTable.Rows.Clear()
        With GridTable.Columns
            .Clear()
            .Add("colValuesNumber", System.Type.GetType("System.Int32"))
            .Add("colValuesValue", System.Type.GetType("System.String"))
            .Add("colValuesRawValue", System.Type.GetType("System.String"))
        End With

        ' A single test leaves the table empty, so the grid shows no rows.
        If TestSweep <> structures.TDTESTSWEEP.NONE_ Then
            If TestSweep = structures.TDTESTSWEEP.VOLTAGE_ Then
                If Not m_DummyData.VSweepVoltage Is Nothing Then
                    For curVal = m_DummyData.VSweepVoltage.GetLowerBound(0) To m_DummyData.VSweepVoltage.GetUpperBound(0)
                        curRow = GridTable.NewRow
                        With m_DummyData.VSweepVoltage(curVal)
                            curRow.Item("colValuesNumber") = .Number
                            curRow.Item("colValuesValue") = Utilities.FormatValue(.Voltage, " ", 1, True)
                            ' The hidden raw column keeps the unformatted value next to the
                            ' formatted text shown to the user.
                            curRow.Item("colValuesRawValue") = .Voltage
                        End With
                        GridTable.Rows.Add(curRow)
                    Next
                End If
            ElseIf TestSweep = structures.TDTESTSWEEP.FREQUENCY_ Then
                If Not m_DummyData.FSweepFrequency Is Nothing Then
                    For curVal = m_DummyData.FSweepFrequency.GetLowerBound(0) To m_DummyData.FSweepFrequency.GetUpperBound(0)
                        curRow = GridTable.NewRow
                        With m_DummyData.FSweepFrequency(curVal)
                            curRow.Item("colValuesNumber") = .Number
                            curRow.Item("colValuesValue") = Utilities.FormatValue(.Frequency, " ", 1, True)
                            curRow.Item("colValuesRawValue") = .Frequency
                        End With
                        GridTable.Rows.Add(curRow)
                    Next

                End If
            End If
        End If

        With griValues
            .Columns("colValuesNumber").HeaderText = "#"
            ' Header text is set only for the two sweep types, so a single test keeps whatever
            ' header the column already had.
            If TestSweep = structures.TDTESTSWEEP.VOLTAGE_ Then
                .Columns("colValuesValue").HeaderText = "V [V]"
            ElseIf TestSweep = structures.TDTESTSWEEP.FREQUENCY_ Then
                .Columns("colValuesValue").HeaderText = "f [Hz]"
            End If

            .Columns("colValuesNumber").DataPropertyName = "colValuesNumber"
            .Columns("colValuesValue").DataPropertyName = "colValuesValue"
            .Columns("colValuesRawValue").DataPropertyName = "colValuesRawValue"
            ' The raw value is still bound but hidden from the user.
            .Columns("colValuesRawValue").Visible = False
            For curVal = 0 To .Columns.Count - 1
                .Columns(curVal).Resizable = DataGridViewTriState.False
                .Columns(curVal).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Binding must happen before the loop below, because the grid rows exist only after
            ' the DataSource is set.
            .DataSource = GridTable
            For Each rowGrid In .Rows
                ' The step number cannot be edited, but the displayed value can.
                rowGrid.Cells.Item(0).ReadOnly = True
                rowGrid.Cells.Item(1).ReadOnly = False
            Next
        End With

        GoTo ExitProc
GestError:
        ' GestError decides how to continue: Resume retries the line that failed, Resume Next
        ' skips it, and EXC_EXIT_FUNCTION falls through to ExitProc.
        nGestError = GestError(False)
        Select Case nGestError
            Case E_EXCEPTION.EXC_RESUME
                Resume
            Case E_EXCEPTION.EXC_RESUME_NEXT
                Resume Next
            Case E_EXCEPTION.EXC_EXIT_FUNCTION
        End Select
ExitProc:
        gcNomProc.Remove(gcNomProc.Count) 'LoadTDTestValues
    End Sub


End Class
