' Fills the automatic tan delta screen's two grids and looks up nominal bushing values.
' LoadTDTests lists every test in m_DummyData.Tests in griTests, and LoadTDTestDetails lists one
' test's measurement points in griTestsDetails, then prepares its two charts. Each loader builds a
' new DataTable of formatted strings and per-row bitmap icons, and sets headers and column
' visibility from m_MyData.SwInfo. It then swaps the grid's DataSource and passes the replaced
' table to DisposeRowImages, so the old icons are freed only after the grid no longer shows them.
' The two bushing helpers copy one slot of the first PT_Header entry into m_DummyData's Cnominal
' and DFNominal, chosen by TDTestType.
Imports STSPrint
Imports STSPrint.structures
Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

#Region " TDTAUTO EDIT TEST "
    ''' <summary>
    ''' Rebuilds the upper test grid from m_DummyData.Tests. A row's position in the new table
    ''' matches its index in the Tests array, because rows are added in array order and the grid is
    ''' not sortable.
    ''' </summary>
    Private Sub LoadTDTests()
        ' Pushes this procedure's name onto the gcNomProc call stack for error reporting; the
        ' finalize label pops it on every exit path, including the error path.
        Utilities.gcNomProc.Add("ucTANDeltaAuto:LoadTDTests")
        On Error GoTo error_handle

        Dim nCount, NewImage As Integer
        Dim nDissPFval As Double
        Dim rowX As DataRow = Nothing

        ' Frees the icons held by griTestsDetails' current table and empties its rows, so no stale
        ' measurement points stay on screen while the test list is rebuilt.
        If griTestsDetails.DataSource IsNot Nothing Then
            DisposeRowImages(griTestsDetails.DataSource)
            CType(griTestsDetails.DataSource, DataTable).Rows.Clear()
        End If

        ' A new table is built on each call; the old one is swapped out only at the end, so a
        ' failure part-way leaves the grid's previous binding in place.
        Dim dttableX As DataTable = New DataTable("TD_TESTS")
        dttableX.Rows.Clear()

        With dttableX.Columns
            .Clear()

            'Create the Header, the Footer and the Serial number
            .Add("colTDTHNumber", Type.GetType("System.Int32"))

            'Create the icons column
            .Add("colTDTHExecuted", GetType(System.Object))

            'Create the Test Type (hidden)
            .Add("colTDTHTDType", GetType(System.Int32))

            'Create the Test Type
            .Add("colTDTHType", GetType(System.String))

            'Create the Tan Delta Capacity
            .Add("colTDTHTDCap", GetType(System.String))

            'Create Sweep, Mode and Number of inductors
            .Add("colTDTHSweep", GetType(System.String))
            .Add("colTDTHMode", GetType(System.String))

            'Create Voltage and Frequency
            .Add("colTDTHVoltage", GetType(System.String))
            .Add("colTDTHFrequency", GetType(System.String))

            'Create Cnom and Factor
            .Add("colTDTHUseNominal", GetType(System.Object))
            .Add("colTDTHCNom", GetType(System.String))
            .Add("colTDTHDFNom", GetType(System.String))

            'Create Capacitor Compensation
            .Add("colTDTHUseCompensation", GetType(System.Object))
            .Add("colTDTHk", GetType(System.String))

            'Create the Evaluation column 
            .Add("colTDTHEvaluated", GetType(System.Object))
        End With

        ' Reactor results change three things below: the row number, the Mode column text and the
        ' visibility of the Frequency column.
        Dim blnIsReactor As Boolean = (MD_STSPRO.GetResultType(m_MyData) = MD_STSPRO.RESULT_TYPE.REACTOR)

        'Select the dissipation factor value
        If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            nDissPFval = 100    '%
        Else
            nDissPFval = 1      'Unitary value
        End If


        'Fill all tests in the upper grid
        If m_DummyData.Tests IsNot Nothing Then

            ' Walks the array from its own lower to upper bound, so arrays that do not start at
            ' index 0 are handled as well.
            For nCount = m_DummyData.Tests.GetLowerBound(0) To m_DummyData.Tests.GetUpperBound(0)

                With dttableX
                    rowX = .NewRow

                    'Number (if reactor, the actual number of inductor is not used for editing purpose)
                    rowX.Item("colTDTHNumber") = IIf(Not blnIsReactor, m_DummyData.Tests(nCount).Number, nCount + 1)

                    'Execution
                    If m_DummyData.Tests(nCount).Evaluation.execution >= 0 And m_DummyData.Tests(nCount).Evaluation.execution < imgExecuted.Images.Count Then
                        NewImage = m_DummyData.Tests(nCount).Evaluation.execution
                    Else
                        NewImage = 0
                    End If
                    ' Each cell gets its own Bitmap copy, so DisposeRowImages can later dispose it
                    ' without touching the image list.
                    rowX.Item("colTDTHExecuted") = New Bitmap(imgExecuted.Images.Item(NewImage))

                    'Tan Delta Type (hidden)
                    rowX.Item("colTDTHTDType") = m_DummyData.Tests(nCount).TDType

                    'Tan Delta type
                    rowX.Item("colTDTHType") = MD_STSPRO.GetTDTypeDesc(m_DummyData.Tests(nCount).TDType)

                    'Tan Delta Capacity
                    rowX.Item("colTDTHTDCap") = MD_STSPRO.GetTDCapacitanceDesc(m_DummyData.Tests(nCount).TDCap)

                    'Sweep
                    rowX.Item("colTDTHSweep") = MD_STSPRO.GetTDSweepDesc(m_DummyData.Tests(nCount).Sweep)

                    'Mode
                    rowX.Item("colTDTHMode") = IIf(Not blnIsReactor, MD_STSPRO.GetTDModeDesc(m_DummyData.Tests(nCount).Mode), _
                                                   IIf(m_DummyData.Tests(nCount).Number = 1, m_DummyData.Tests(nCount).Number & " inductor", m_DummyData.Tests(nCount).Number & " inductors"))

                    'Voltage/Frequency
                    If m_DummyData.Tests(nCount).Sweep = TDTESTSWEEP.NONE_ Then
                        rowX.Item("colTDTHVoltage") = Utilities.FormatValue(m_DummyData.Tests(nCount).Voltage, " ", 1, True)
                        rowX.Item("colTDTHFrequency") = Utilities.FormatValue(m_DummyData.Tests(nCount).Frequency, " ", 1, True)
                    ElseIf m_DummyData.Tests(nCount).Sweep = TDTESTSWEEP.VOLTAGE_ Then
                        rowX.Item("colTDTHVoltage") = "-"
                        rowX.Item("colTDTHFrequency") = Utilities.FormatValue(m_DummyData.Tests(nCount).Frequency, " ", 1, True)
                    ElseIf m_DummyData.Tests(nCount).Sweep = TDTESTSWEEP.FREQUENCY_ Then
                        rowX.Item("colTDTHVoltage") = Utilities.FormatValue(m_DummyData.Tests(nCount).Voltage, " ", 1, True)
                        rowX.Item("colTDTHFrequency") = "-"
                    End If

                    'UseNominal
                    If Not m_DummyData.Tests(nCount).UseNominal Then
                        NewImage = 0
                    Else
                        NewImage = 2
                    End If
                    rowX.Item("colTDTHUseNominal") = New Bitmap(imgEvaluated.Images.Item(NewImage))

                    'Cnom and Factor
                    If m_DummyData.Tests(nCount).UseNominal Then
                        rowX.Item("colTDTHCNom") = Utilities.FormatValue(m_DummyData.Tests(nCount).Cnom, " ", 4, True)
                        rowX.Item("colTDTHDFNom") = Utilities.FormatValue(nDissPFval * m_DummyData.Tests(nCount).DFNom, " ", 4, True)
                    Else
                        rowX.Item("colTDTHCNom") = "-"
                        rowX.Item("colTDTHDFNom") = "-"
                    End If

                    'UseCompensation
                    If Not m_DummyData.Tests(nCount).UseCompensation Then
                        NewImage = 0
                    Else
                        NewImage = 2
                    End If
                    rowX.Item("colTDTHUseCompensation") = New Bitmap(imgEvaluated.Images.Item(NewImage))

                    'k factor
                    If m_DummyData.Tests(nCount).UseCompensation Then
                        rowX.Item("colTDTHk") = Utilities.FormatValue(m_DummyData.Tests(nCount).k, " ", 4, True)
                    Else
                        rowX.Item("colTDTHk") = "-"
                    End If

                    'Evaluation
                    If m_DummyData.Tests(nCount).Evaluation.evaluated >= 0 And m_DummyData.Tests(nCount).Evaluation.evaluated < imgEvaluated.Images.Count Then
                        NewImage = m_DummyData.Tests(nCount).Evaluation.evaluated
                    Else
                        NewImage = 0
                    End If
                    rowX.Item("colTDTHEvaluated") = New Bitmap(imgEvaluated.Images.Item(NewImage))


                    .Rows.Add(rowX)
                End With
            Next
        End If


        ' Headers and visibility are set on the grid's existing columns; the table columns above
        ' must keep these names for the binding to match.
        With Me.griTests

            'Change the header in case of "Reactor"
            .Columns("colTDTHMode").HeaderText = IIf(Not blnIsReactor, "Mode", "")

            'Add the percentage sign to the header dissipation factor if required
            .Columns("colTDTHDFNom").HeaderText = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "n" & IIf(m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE, " [%]", "")

            'In case of Reactor the frequency is meaningless
            .Columns("colTDTHFrequency").Visible = Not blnIsReactor

            ' Every column is fixed in width and unsortable, which keeps row order equal to array
            ' order.
            For nCount = 0 To .Columns.Count - 1
                .Columns(nCount).Resizable = DataGridViewTriState.False
                .Columns(nCount).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' The old table is kept until the new one is bound, so its icons are disposed only
            ' after the grid has stopped painting them.
            Dim oldTests As Object = .DataSource
            .DataSource = dttableX
            DisposeRowImages(oldTests)
        End With

        ' Normal completion skips the error block and goes straight to the cleanup that pops
        ' gcNomProc.
        GoTo finalize
error_handle:
        ' GestError decides the recovery: 1 retries the failing statement with Resume, 2 skips it
        ' with Resume Next, and any other value falls through to finalize.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else
        End Select
finalize:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


    ''' <summary>
    ''' Fills griTestsDetails with one row per measurement point of TDTest and draws or clears the
    ''' two charts. Returns False when TestDetails is Nothing, leaving grid and charts unchanged,
    ''' and True once every row has been built.
    ''' </summary>
    Private Function LoadTDTestDetails(ByRef TDTest As struct_TDTestsAuto) As Boolean
        ' Pushed here and popped at finalError; the early exit for missing details also passes
        ' through finalError, so the stack stays balanced.
        Utilities.gcNomProc.Add("ucTANDeltaAuto:LoadTDTestDetails")
        On Error GoTo labelError

        Dim nCount, NewImage As Integer
        Dim rowX As DataRow = Nothing
        Dim nDissPF As Double
        Dim bIsVoltageReturn As Boolean = False
        Dim bUseCapCompensation As Boolean = False

        ' The result stays False unless the row loop completes.
        LoadTDTestDetails = False

        If TDTest.TestDetails Is Nothing Then GoTo finalError

        'Initialize the data table
        Dim dttableX As DataTable = New DataTable("TD_TESTDETAILS")
        dttableX.Rows.Clear()

        'Columns of the datatable
        With dttableX.Columns
            .Clear()

            'Create the Header, the Footer and the Serial number
            .Add("colTDTDNumber", Type.GetType("System.Int32"))

            'Create the Icons column
            .Add("colTDTDExecuted", GetType(System.Object))

            'Voltage and Frequency
            .Add("colTDTDVoltage", GetType(System.String))
            .Add("colTDTDFrequency", GetType(System.String))

            'Measured Voltage and Current
            .Add("colTDTDVout", GetType(System.String))
            .Add("colTDTDIout", GetType(System.String))

            'Measured Cp and Rp
            .Add("colTDTDCp", GetType(System.String))
            .Add("colTDTDRp", GetType(System.String))

            'Dissipation Factor
            .Add("colTDTDTd", GetType(System.String))
            .Add("colTDTDTdCalc", GetType(System.String))

            'Q factor and CosPhi
            .Add("colTDTDQf", GetType(System.String))
            .Add("colTDTDCosPhi", GetType(System.String))
            .Add("colTDTDCosPhiCalc", GetType(System.String))

            'Loss and Loss at 10kV
            .Add("colTDTDLoss", GetType(System.String))
            .Add("colTDTDLoss10kV", GetType(System.Object))

            'Iout at 10kV
            .Add("colTDTDIOut10kV", GetType(System.Object))

            'Ls and Rs
            .Add("colTDTDLs", GetType(System.String))
            .Add("colTDTDRs", GetType(System.String))

            'Z and Phi
            .Add("colTDTDZ", GetType(System.String))
            .Add("colTDTDPhi", GetType(System.String))

            'Test power and apparent power
            .Add("colTDTDQtest", GetType(System.String))
            .Add("colTDTDStest", GetType(System.String))

            'ITotal
            .Add("colTDTDITotal", GetType(System.String))

            'Evaluation column
            .Add("colTDTDEvaluated", GetType(System.Object))

        End With

        ' These initial values are overwritten below from TDTest before they are read.
        bIsVoltageReturn = True
        bUseCapCompensation = False


        ' Select the dissipation factor value
        If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            nDissPF = 100    '%
        Else
            nDissPF = 1 'Unitary value
        End If


        ' True only for tests without a sweep; this flag selects clearing the charts instead of
        ' drawing them.
        bIsVoltageReturn = (TDTest.Sweep = TDTESTSWEEP.NONE_) ' fatto così serve il test con tensione variabile!
        ' Compensation switches which of the measured and calculated column pairs is visible
        ' further down.
        bUseCapCompensation = TDTest.UseCompensation


        'Insert the data in the data table
        For nCount = TDTest.TestDetails.GetLowerBound(0) To TDTest.TestDetails.GetUpperBound(0)

            With dttableX
                rowX = .NewRow

                'Number
                rowX.Item("colTDTDNumber") = TDTest.TestDetails(nCount).Number

                'Execution
                If TDTest.TestDetails(nCount).Evaluation.execution >= 0 And TDTest.TestDetails(nCount).Evaluation.execution < imgExecuted.Images.Count Then
                    NewImage = TDTest.TestDetails(nCount).Evaluation.execution
                Else
                    NewImage = 0
                End If
                rowX.Item("colTDTDExecuted") = New Bitmap(imgExecuted.Images.Item(NewImage))


                'Voltage
                rowX.Item("colTDTDVoltage") = Utilities.FormatValue(TDTest.TestDetails(nCount).Voltage, " ", 1, True)

                'Frequency
                rowX.Item("colTDTDFrequency") = Utilities.FormatValue(TDTest.TestDetails(nCount).Frequency, " ", 1, True)

                'Vout
                rowX.Item("colTDTDVout") = Utilities.FormatValue(TDTest.TestDetails(nCount).Vout, " ", 1, True)

                'Iout
                rowX.Item("colTDTDIout") = Utilities.FormatValue(TDTest.TestDetails(nCount).Iout, " ", 3, True)

                'Cp and Rp
                rowX.Item("colTDTDCp") = Utilities.FormatValue(TDTest.TestDetails(nCount).Cp, " ", 4, True)
                rowX.Item("colTDTDRp") = Utilities.FormatValue(TDTest.TestDetails(nCount).Rp, " ", 4, True)


                'Dissipation Factor
                Select Case m_MyData.SwInfo.SW_PFNaming
                    Case CommonEnums.SWINFO_PF_NAMING.PF
                        rowX.Item("colTDTDTd") = Utilities.FormatValue(TDTest.TestDetails(nCount).CosPhi * nDissPF, " ", 4, True)
                    Case CommonEnums.SWINFO_PF_NAMING.TANDELTA
                        rowX.Item("colTDTDTd") = Utilities.FormatValue(TDTest.TestDetails(nCount).Td * nDissPF, " ", 4, True)
                    Case CommonEnums.SWINFO_PF_NAMING.DF
                        rowX.Item("colTDTDTd") = Utilities.FormatValue(TDTest.TestDetails(nCount).Td * nDissPF, " ", 4, True)
                End Select

                'Dissipation Factor calc
                Select Case m_MyData.SwInfo.SW_PFNaming
                    Case CommonEnums.SWINFO_PF_NAMING.PF
                        rowX.Item("colTDTDTdCalc") = Utilities.FormatValue(TDTest.TestDetails(nCount).CosPhiCalc * nDissPF, " ", 4, True)
                    Case CommonEnums.SWINFO_PF_NAMING.TANDELTA
                        rowX.Item("colTDTDTdCalc") = Utilities.FormatValue(TDTest.TestDetails(nCount).TdCalc * nDissPF, " ", 4, True)
                    Case CommonEnums.SWINFO_PF_NAMING.DF
                        rowX.Item("colTDTDTdCalc") = Utilities.FormatValue(TDTest.TestDetails(nCount).TdCalc * nDissPF, " ", 4, True)
                End Select

                rowX.Item("colTDTDQf") = Utilities.FormatValue(TDTest.TestDetails(nCount).Qf, " ", 4, True)
                ' The CosPhi pair is scaled by nDissPF too, so with percentage a stored 0.01 is
                ' passed as 1.
                rowX.Item("colTDTDCosPhi") = Utilities.FormatValue(TDTest.TestDetails(nCount).CosPhi * nDissPF, " ", 4, True)
                rowX.Item("colTDTDCosPhiCalc") = Utilities.FormatValue(TDTest.TestDetails(nCount).CosPhiCalc * nDissPF, " ", 4, True)


                'Loss
                rowX.Item("colTDTDLoss") = Utilities.FormatValue(TDTest.TestDetails(nCount).Loss, " ", 4, True)

                'Loss at 10 kV
                rowX.Item("colTDTDLoss10kV") = Utilities.FormatValue(TDTest.TestDetails(nCount).Loss10kV, " ", 4, True)


                'Iout at 10kV
                rowX.Item("colTDTDIout10kV") = Utilities.FormatValue(TDTest.TestDetails(nCount).Iout10kV, " ", 4, True)

                'Ls and Rs
                rowX.Item("colTDTDLs") = Utilities.FormatValue(TDTest.TestDetails(nCount).Ls, " ", 4, True)
                rowX.Item("colTDTDRs") = Utilities.FormatValue(TDTest.TestDetails(nCount).Rs, " ", 4, True)

                'Z and Phi
                rowX.Item("colTDTDZ") = Utilities.FormatValue(TDTest.TestDetails(nCount).Z, " ", 4, True)
                rowX.Item("colTDTDPhi") = Utilities.FormatValue(TDTest.TestDetails(nCount).phi, " ", 4, True)

                'Test power and apparent power
                rowX.Item("colTDTDQtest") = Utilities.FormatValue(TDTest.TestDetails(nCount).Qtest, " ", 4, True)
                rowX.Item("colTDTDStest") = Utilities.FormatValue(TDTest.TestDetails(nCount).Stest, " ", 4, True)

                'ITotal
                If TDTest.TestDetails(nCount).ITotal <> -1 Then
                    rowX.Item("colTDTDITotal") = Utilities.FormatValue(TDTest.TestDetails(nCount).ITotal, " ", 3, True)
                Else
                    rowX.Item("colTDTDITotal") = ""
                End If

                'Evaluation
                If TDTest.TestDetails(nCount).Evaluation.evaluated >= 0 And TDTest.TestDetails(nCount).Evaluation.evaluated < imgEvaluated.Images.Count Then
                    NewImage = TDTest.TestDetails(nCount).Evaluation.evaluated
                Else
                    NewImage = 0
                End If
                rowX.Item("colTDTDEvaluated") = New Bitmap(imgEvaluated.Images.Item(NewImage))

                .Rows.Add(rowX)
            End With
        Next
        ' The result is set before the headers and charts are updated, so it reports that the rows
        ' were built.
        LoadTDTestDetails = True

        'Update the title and hide/show the proper header
        With griTestsDetails

            'Update the header according to the PF naming
            .Columns("colTDTDTd").HeaderText = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & IIf(m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE, " [%]", "")
            .Columns("colTDTDTdCalc").HeaderText = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & MDGlobal.g_fMain.Translations.GetString("Messages(508)", "") & IIf(m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE, " [%]", "")
            .Columns("colTDTDCosPhi").HeaderText = MDGlobal.g_fMain.Translations.GetString("Messages(320)", "") & IIf(m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE, " [%]", "")
            .Columns("colTDTDCosPhiCalc").HeaderText = MDGlobal.g_fMain.Translations.GetString("Messages(507)", "") & IIf(m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE, " [%]", "")

            ' Fixed width and no sorting on every column, as in the test grid.
            For nCount = 0 To .Columns.Count - 1
                .Columns(nCount).Resizable = DataGridViewTriState.False
                .Columns(nCount).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            'Use the cap or Cosphi
            .Columns("colTDTDCosPhi").Visible = Not bUseCapCompensation
            .Columns("colTDTDCosPhiCalc").Visible = bUseCapCompensation

            ' Under CosPhi naming the Td pair is hidden, because the CosPhi columns already show
            ' the same CosPhi value. With TANDELTA naming and no compensation, Td and CosPhi are
            ' visible and both Calc columns are hidden.
            .Columns("colTDTDTd").Visible = (m_MyData.SwInfo.SW_PFNaming <> CommonEnums.SWINFO_PF_NAMING.PF _
                                             And Not bUseCapCompensation)
            .Columns("colTDTDTdCalc").Visible = (m_MyData.SwInfo.SW_PFNaming <> CommonEnums.SWINFO_PF_NAMING.PF _
                                             And bUseCapCompensation)

            ' The old table's icons are disposed only after the new table is bound.
            Dim oldDetails As Object = .DataSource
            .DataSource = dttableX
            DisposeRowImages(oldDetails)
        End With

        ' Both charts are prepared on every call, whether they are then drawn or cleared.
        PrepareChartTanDelta(chartCapacitance)
        PrepareChartTanDelta(chartTANDelta)

        ' Charts are drawn only when the sweep is not NONE_. For NONE_ they are prepared
        ' and then emptied.
        If Not bIsVoltageReturn Then
            'Redrawing the graphs
            RedrawGraphTanDelta(chartCapacitance, TDTest.Clone, enum_TDGRAPH_YAXIS.CAPACITANCE_, m_MyData.SwInfo)
            RedrawGraphTanDelta(chartTANDelta, TDTest.Clone, enum_TDGRAPH_YAXIS.TANDELTA_, m_MyData.SwInfo)
        Else
            'Clearing the graphs
            ClearGraph(chartCapacitance)
            ClearGraph(chartTANDelta)
        End If

        ' The success path and the TestDetails-is-Nothing path both end at finalError, which pops
        ' gcNomProc.
        GoTo finalError
labelError:
        ' 1 retries the failing statement, 2 continues after it; any other value leaves the
        ' function with its current result.
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case Else
        End Select
finalError:
        gcNomProc.Remove(gcNomProc.Count)
    End Function

    ' Releases the per-row images held by a grid's table before it is cleared or replaced.
    Private Sub DisposeRowImages(ByVal source As Object)
        ' Anything that is not a DataTable, including Nothing, is ignored, so it can be called on
        ' an unbound grid.
        Dim dt As DataTable = TryCast(source, DataTable)
        If dt Is Nothing Then Exit Sub
        For Each row As DataRow In dt.Rows
            ' Every Image value in every cell is disposed, covering all icon columns without
            ' naming them.
            For Each value As Object In row.ItemArray
                If TypeOf value Is Image Then CType(value, Image).Dispose()
            Next
        Next
    End Sub


#End Region


    'Loads the proper Nominal Values for the Bushing C1 
    Private Sub GetNominalValuesBushingC1()
        ' Without a header the nominal values are reset to 0 instead of keeping values from an
        ' earlier test.
        If m_MyData.PT_Header Is Nothing Then
            m_DummyData.Cnominal = 0
            m_DummyData.DFNominal = 0
            Exit Sub
        End If
        ' The slots form three groups of four, R, S, T, N: HV at 0 to 3, LV at 4 to 7 and the
        ' other side at 8 to 11, so HV N is 3 and LV N is 7. A test type not listed leaves
        ' Cnominal and DFNominal unchanged.
        Select Case m_DummyData.TDTestType
            Case TDTESTTYPE.PT_HV_BUSHING_N_
                ' PT_HV_BUSHING_N_ uses slot 3 and PT_HV_BUSHING_R_ uses slot 0, so slot order
                ' does not follow the order of the cases.
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(3)
                ' Capacitance and dissipation factor always come from the same slot index, read
                ' only from PT_Header(0).
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(3)
            Case TDTESTTYPE.PT_HV_BUSHING_R_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(0)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(0)
            Case TDTESTTYPE.PT_HV_BUSHING_S_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(1)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(1)
            Case TDTESTTYPE.PT_HV_BUSHING_T_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(2)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(2)
            Case TDTESTTYPE.PT_LV_BUSHING_N_
                ' LV N uses slot 7, the last slot of the LV group after R, S and T at 4 to 6.
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(7)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(7)
            Case TDTESTTYPE.PT_LV_BUSHING_R_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(4)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(4)
            Case TDTESTTYPE.PT_LV_BUSHING_S_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(5)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(5)
            Case TDTESTTYPE.PT_LV_BUSHING_T_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(6)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(6)
            Case TDTESTTYPE.PT_T_BUSHING_N_
                ' PT_T_BUSHING_N_ uses slot 11, after PT_T_BUSHING_R_ at 8 and the S_/T_ pair
                ' at 9 and 10.
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(11)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(11)
            Case TDTESTTYPE.PT_T_BUSHING_R_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(8)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(8)
            Case TDTESTTYPE.PT_T_BUSHING_S_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(9)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(9)
            Case TDTESTTYPE.PT_T_BUSHING_T_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC1n(10)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd1n(10)
        End Select
    End Sub
    'Loads the proper Nominal Values for the Bushing C2 
    Private Sub GetNominalValuesBushingC2()
        ' Same zero reset as for C1 when no header is loaded.
        If m_MyData.PT_Header Is Nothing Then
            m_DummyData.Cnominal = 0
            m_DummyData.DFNominal = 0
            Exit Sub
        End If
        ' Same slot layout as GetNominalValuesBushingC1, read from the C2 arrays BushC2n and
        ' BushTd2n; unlisted test types leave the current values unchanged.
        Select Case m_DummyData.TDTestType
            Case TDTESTTYPE.PT_HV_BUSHING_N_
                ' HV N takes slot 3, the end of the HV group, as in the C1 lookup.
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(3)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(3)
            Case TDTESTTYPE.PT_HV_BUSHING_R_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(0)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(0)
            Case TDTESTTYPE.PT_HV_BUSHING_S_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(1)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(1)
            Case TDTESTTYPE.PT_HV_BUSHING_T_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(2)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(2)
            Case TDTESTTYPE.PT_LV_BUSHING_N_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(7)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(7)
            Case TDTESTTYPE.PT_LV_BUSHING_R_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(4)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(4)
            Case TDTESTTYPE.PT_LV_BUSHING_S_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(5)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(5)
            Case TDTESTTYPE.PT_LV_BUSHING_T_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(6)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(6)
            Case TDTESTTYPE.PT_T_BUSHING_N_
                ' Slot 11 is the last slot, used by the N bushing of the third group; the matching
                ' C1 case reads the same index.
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(11)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(11)
            Case TDTESTTYPE.PT_T_BUSHING_R_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(8)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(8)
            Case TDTESTTYPE.PT_T_BUSHING_S_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(9)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(9)
            Case TDTESTTYPE.PT_T_BUSHING_T_
                m_DummyData.Cnominal = m_MyData.PT_Header(0).BushC2n(10)
                m_DummyData.DFNominal = m_MyData.PT_Header(0).BushTd2n(10)
        End Select
    End Sub

End Class
