' Event handlers for an automatic tan delta test editor that keep an in-memory record,
' m_DummyData, in step with three grids: griTests lists the tests, griTestsDetails shows the
' details of the selected test, and griValues holds the voltage sweep. Most edit handlers follow
' one pattern. They change m_DummyData, call LoadTDTests to rebuild the test grid, put the current
' row back because the rebuild loses it, and then call LoadTDTestDetails for the selected test.
' The m_IsLoaded flag stays False until EventLoad_UserControl finishes, so handlers fired during
' setup return early. Text comparison mode makes string checks such as the chart names
' case-insensitive.
Option Compare Text

Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

#Region "Events"

    ''' <summary>
    ''' Only chkSetNominals switches the two nominal text boxes on or off. txtK is set from
    ''' chkCompensation whichever box raised the event, so it stays correct when chkSetNominals
    ''' fires. Exceptions are swallowed.
    ''' </summary>
    Private Sub EventCheckedChanged_chkNominals(sender As Object, e As EventArgs) Handles chkCompensation.CheckedChanged, chkSetNominals.CheckedChanged
        Try
            If sender Is chkSetNominals Then
                txtCnominal.Enabled = CType(sender, CheckBox).Checked
                txtDFNominal.Enabled = CType(sender, CheckBox).Checked
            End If
            txtK.Enabled = chkCompensation.Checked
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The handler pushes its own name onto gcNomProc, and every way out calls
    ''' Remove(gcNomProc.Count) so the entry it added is taken off again. This includes the error
    ''' handler's fall-through.
    ''' </summary>
    Private Sub EventRowEnter_griTests(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griTests.RowEnter
        gcNomProc.Add("ucTANDeltaAuto:EventRowEnter_griTests")
        On Error GoTo ErrorHandler

        Dim Result As Integer

        ' Rows entered while the control is still loading are ignored, because m_DummyData may not
        ' yet match the grid.
        If m_IsLoaded = False Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If

        ' Get the current selected row
        Result = e.RowIndex
        ' Check that we have results
        If Result <> -1 Then
            ' e.RowIndex is used directly as the index into m_DummyData.Tests, so the grid's row
            ' order must match the array's order. m_LastTDTestAutoNumber changes only when
            ' LoadTDTestDetails returns True.
            If LoadTDTestDetails(m_DummyData.Tests(Result)) = True Then
                m_LastTDTestAutoNumber = Result
                gcNomProc.Remove(gcNomProc.Count)
                Exit Sub
            End If
        End If

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

' The return value of GestError chooses the recovery: 1 or 0 retries the failing statement with
' Resume, and 2 skips it with Resume Next. Any other value falls through, pops gcNomProc and
' leaves the procedure.
ErrorHandler:
        nGestError = GestError(True)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : Resume
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' This handler is wired to CellValueChanged of griValues. Only column 1, the displayed voltage
    ''' text, is processed. Column 2 holds the numeric value and column 1 its formatted form.
    ''' </summary>
    Private Sub EventRowValidated_griTests(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griValues.CellValueChanged
        Try
            'voltage
            Dim value As Object
            Dim oTable As DataTable

            If e.ColumnIndex <> 1 Then
                Exit Sub
            End If

            oTable = griValues.DataSource
            ' Both '.' and ',' are replaced by the current culture's decimal separator, so either
            ' one typed by the user passes IsNumeric. For example, under a culture whose separator
            ' is ',', "2.5" becomes "2,5".
            value = oTable.Rows.Item(e.RowIndex).Item(e.ColumnIndex).ToString.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            If IsNumeric(value) Then
                'Check max voltage value corresponds to first line
                value = CheckMinMaxSweepValue(value)
                oTable.Rows.Item(e.RowIndex).Item(2) = value
                oTable.Rows.Item(e.RowIndex).Item(1) = FormatValue(value, " ", 1, True)
            Else
                ' On non-numeric input the user sees a message, and both columns get the result of
                ' CheckMinMaxSweepValue(0). In this case column 1 receives the value without
                ' formatting.
                MessageBox.Show(MDGlobal.g_fMain.Translations.GetString("messageBox(10)", ""))
                value = CheckMinMaxSweepValue(0)
                oTable.Rows.Item(e.RowIndex).Item(2) = value
                oTable.Rows.Item(e.RowIndex).Item(1) = value
            End If
            ' SyncValueGrid runs after both branches, so every accepted or reset edit is passed
            ' on.
            SyncValueGrid()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The header translation key is chosen from the result type. Circuit breaker, reactor and tan
    ''' delta also hide btnHelp, while the other three cases leave its visibility unchanged. A
    ''' result type not listed keeps the current header text.
    ''' </summary>
    Private Sub UpdateHeader()
        Select Case GetResultType(m_MyData)
            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                ' Initialize the header
                lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucTANDeltaAuto.lblHeader.Text", "")
            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                ' Initialize the header
                lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucTANDeltaAuto.lblHeaderCT.Text", "")
            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                ' Initialize the header
                lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucTANDeltaAuto.lblHeaderPT.Text", "")
            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                ' Initialize the header
                lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucTANDeltaAuto.lblHeaderCB.Text", "")
                btnHelp.Visible = False
            Case MD_STSPRO.RESULT_TYPE.REACTOR
                ' Initialize the header
                lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucTANDeltaAuto.lblHeaderNONE.Text", "")
                btnHelp.Visible = False
            Case MD_STSPRO.RESULT_TYPE.TANDELTA
                ' Initialize the header
                lblHeader.Text = MDGlobal.g_fMain.Translations.GetString("ucTANDeltaAuto.lblHeaderNONE.Text", "")
                btnHelp.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' m_IsLoaded is cleared first so that SelectedIndexChanged, Validated and RowEnter events
    ''' raised during translation and layout are ignored. It becomes True only after every setup
    ''' step succeeds. If the error handler falls through, it stays False.
    ''' </summary>
    Private Sub EventLoad_UserControl(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        gcNomProc.Add("ucTANDeltaAuto:EventLoad_UserControl")
        On Error GoTo ErrorHandler

        m_IsLoaded = False

        CheckLicense()

        ' UpdateHeader runs after TranslateControls, so its header text for the result type
        ' replaces whatever the general translation put on lblHeader.
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        UpdateHeader()

        SetUserControlLayout()

        ChangeUserControlMessages()

        m_IsLoaded = True

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

ErrorHandler:
        nGestError = GestError(True)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0 : Resume
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' One menu item serves both charts. The chart that opened the menu is found through
    ''' ContextMenuStrip.SourceControl and matched by Name. Any other source control, or an owner
    ''' that is not a ContextMenuStrip, does nothing.
    ''' </summary>
    Private Sub ExportGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportGraphToolStripMenuItem.Click
        Dim cms As Object
        Dim owner As Object = CType(sender, ToolStripMenuItem).Owner

        If TypeOf owner Is ContextMenuStrip Then
            cms = CType(owner, ContextMenuStrip).SourceControl

            If TypeOf cms Is CustomChart.CustomChart Then
                If CType(cms, CustomChart.CustomChart).Name = "chartCapacitance" Then
                    ExportBMP(STSPrint.structures.enum_TDGRAPH_YAXIS.CAPACITANCE_)
                ElseIf CType(cms, CustomChart.CustomChart).Name = "chartTANDelta" Then
                    ExportBMP(STSPrint.structures.enum_TDGRAPH_YAXIS.TANDELTA_)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' SaveValues copies the current form inputs into m_DummyData before tests are added.
    ''' initialVoltage starts at 0 and is passed to CheckMaxVoltage, and AddTests runs only when
    ''' that check returns True.
    ''' </summary>
    Private Sub TestTableAdd_Click(sender As System.Object, e As System.EventArgs) Handles ctxMenuTestAdd.Click
        ' Add new test to the data
        Dim initialVoltage As Double

        Call SaveValues(m_DummyData)

        If CheckMaxVoltage(initialVoltage) Then
            AddTests(initialVoltage)
        End If
    End Sub

    ''' <summary>
    ''' This handler applies the control-level compensation settings to the selected test only, then
    ''' rebuilds the grids. A missing current row throws inside the Try and goes to
    ''' ManageInternalError.
    ''' </summary>
    Private Sub ctxMenuRefreshK_Click(sender As Object, e As EventArgs) Handles ctxMenuRefreshK.Click
        Try
            Dim selectedTest As Object
            Call SaveValues(m_DummyData)

            ' Get current selectec row in main grid (Values from K)
            selectedTest = griTests.CurrentRow.Index

            ' Update compensated values for the selected test 
            If m_DummyData.Tests IsNot Nothing AndAlso m_DummyData.Tests.Length > 0 Then
                ' Only the selected test receives the current Compensation flag and k. Other tests
                ' keep their own values until they are refreshed themselves.
                m_DummyData.Tests(selectedTest).UseCompensation = m_DummyData.Compensation
                m_DummyData.Tests(selectedTest).k = m_DummyData.k
                RecalculateCompensationResults(selectedTest)
            End If

            'refresh table
            Call LoadTDTests()


            ' verify test selection has been lost
            If selectedTest >= 0 AndAlso selectedTest < griTests.RowCount Then
                ' Setting selected as current recuperating focus (First requires)
                griTests.FirstDisplayedScrollingRowIndex = selectedTest
                ' Setting cell with focus
                griTests.CurrentCell = griTests.Item(0, selectedTest)
            Else
                ' If the rebuilt grid no longer contains the old index, the details fall back to
                ' the first test.
                selectedTest = 0
            End If

            ' Update values grid
            If m_DummyData.Tests IsNot Nothing AndAlso m_DummyData.Tests.Length > 0 Then
                Call LoadTDTestDetails(m_DummyData.Tests(selectedTest))
            End If
        Catch ex As Exception
            ' Errors go to the main form's internal error handler instead of being swallowed.
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This handler duplicates the voltage of the current sweep row into a new row. When there is
    ''' no current row, selected keeps its default of 0, so row 0 is copied.
    ''' </summary>
    Private Sub ValuesTableAdd_Click(sender As System.Object, e As System.EventArgs) Handles ctxVoltageFrequencyAdd.Click
        Dim initialVoltage As Double
        Dim oTable As DataTable
        Dim newRow As Object
        Dim i As Integer
        Dim selected As Integer
        Try
            If griValues.CurrentRow IsNot Nothing Then
                selected = griValues.CurrentRow.Index
            End If

            oTable = griValues.DataSource
            ' The numeric column 2 is the source, so the copy carries the stored value and not the
            ' displayed text.
            initialVoltage = Convert.ToDouble(oTable.Rows(selected).Item(2))
            newRow = oTable.NewRow()
            ' This sequence number is only provisional, because the loop below renumbers every
            ' row.
            newRow(0) = oTable.Rows.Count + 1
            newRow(1) = FormatValue(initialVoltage, " ", 1, True)
            newRow(2) = initialVoltage
            ' The new row is inserted at the current row's position, which pushes the current row
            ' down. With a single row it goes after it instead. For example, with 3 rows and row
            ' index 1 current at 10 V, a 10 V row is inserted at index 1 and column 0 becomes 1,
            ' 2, 3, 4.
            If oTable.Rows.Count = 1 Then selected += 1
            oTable.Rows.InsertAt(newRow, selected)
            For i = 0 To oTable.Rows.Count - 1 Step 1
                oTable.Rows.Item(i).Item(0) = i + 1
            Next

            SyncValueGrid()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removal is refused when fewer than two rows exist, so the sweep always keeps at least one
    ''' point. The remaining rows are then renumbered from 1.
    ''' </summary>
    Private Sub ValuesTableRemove_Click(sender As System.Object, e As System.EventArgs) Handles ctxVoltageFrequencyRemove.Click
        Dim oTable As DataTable
        Dim i As Integer
        Dim selected As Integer
        Try
            If griValues.RowCount < 2 Then
                Exit Sub
            End If

            selected = griValues.CurrentRow.Index
            oTable = griValues.DataSource
            oTable.Rows.RemoveAt(selected)
            For i = 0 To oTable.Rows.Count - 1 Step 1
                oTable.Rows.Item(i).Item(0) = i + 1
            Next

            SyncValueGrid()
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This handler removes the current test by building a new array one shorter than the grid's
    ''' row count. Clones of every other test are copied into it and their Number is set to 1..n.
    ''' </summary>
    Private Sub TestTableRemove_Click(sender As System.Object, e As System.EventArgs) Handles ctxMenuTestRemove.Click
        Try
            If griTests.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim Sel As Object = griTests.CurrentRow.Index
            ' An upper bound of Rows.Count - 2 gives Rows.Count - 1 elements. For example,
            ' removing index 1 of 3 tests keeps tests 0 and 2, renumbered 1 and 2. With one test
            ' the bound is -1, which gives an empty array.
            Dim TestsHelper(griTests.Rows.Count - 2) As STSPrint.structures.struct_TDTestsAuto

            Dim j As Integer = 0
            For i As Integer = 0 To griTests.Rows.Count - 1
                If i <> Sel Then
                    TestsHelper(j) = CType(m_DummyData.Tests(i).Clone, STSPrint.structures.struct_TDTestsAuto)
                    TestsHelper(j).Number = j + 1
                    j += 1
                End If
            Next

            ' A clone of the helper array replaces m_DummyData.Tests. The code assumes the grid's
            ' row count equals the length of Tests.
            m_DummyData.Tests = CType(TestsHelper.Clone, STSPrint.structures.struct_TDTestsAuto())
            LoadTDTests()
            ' verify test selection has been lost
            If Sel >= 0 AndAlso Sel < griTests.RowCount Then
                ' Setting selected as current recuperating focus (First requires)
                griTests.FirstDisplayedScrollingRowIndex = Sel
                ' Setting cell with focus
                griTests.CurrentCell = griTests.Item(0, Sel)
            Else
                ' After the last row is removed, the old index lies past the end, so the details
                ' show the first test.
                Sel = 0
            End If
            If m_DummyData.Tests IsNot Nothing AndAlso m_DummyData.Tests.Length > 0 Then
                LoadTDTestDetails(m_DummyData.Tests(Sel))
            Else
                ' When no tests remain, the row images are disposed before the details rows are
                ' cleared, and the details grid is emptied.
                DisposeRowImages(griTestsDetails.DataSource)
                CType(griTestsDetails.DataSource, DataTable).Rows.Clear()
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This handler removes the current detail of the selected test. It uses the same
    ''' copy-and-renumber approach as test removal, applied to that test's TestDetails array.
    ''' </summary>
    Private Sub ctxResultsRemove_Click(sender As System.Object, e As System.EventArgs) Handles ctxResultsRemove.Click
        Try
            If griTests.RowCount < 1 Then
                Exit Sub
            End If

            If griTestsDetails.RowCount < 1 Then
                Exit Sub
            End If

            Dim auto As Integer = griTests.CurrentRow.Index
            Dim Sel As Integer = griTestsDetails.CurrentRow.Index
            ' A detail whose execution equals EXECUTED_ is
            ' never removed.
            If m_DummyData.Tests(auto).TestDetails(Sel).Evaluation.execution = structures.EXECUTION_.EXECUTED_ Then Exit Sub
            ' The new array has one element fewer than the details grid has rows, so the grid and
            ' TestDetails must have the same length.
            Dim DetailsHelper(griTestsDetails.Rows.Count - 2) As STSPrint.structures.struct_TDTestsAutoDetails

            Dim index As Integer = 0
            For i As Integer = 0 To griTestsDetails.Rows.Count - 1
                If i <> griTestsDetails.CurrentRow.Index Then
                    DetailsHelper(index) = CType(m_DummyData.Tests(auto).TestDetails(i).Clone, STSPrint.structures.struct_TDTestsAutoDetails)
                    DetailsHelper(index).Number = index + 1
                    index += 1
                End If
            Next
            m_DummyData.Tests(auto).TestDetails = CType(DetailsHelper.Clone, STSPrint.structures.struct_TDTestsAutoDetails())

            ' Rebuilding the test grid loses both selections, so the test row is restored first
            ' and its details reloaded before the detail row is restored.
            LoadTDTests()
            ' verify test selection has been lost
            If auto >= 0 AndAlso auto < griTests.RowCount Then
                ' Setting selected as current recuperating focus (First requires)
                griTests.FirstDisplayedScrollingRowIndex = auto
                ' Setting cell with focus
                griTests.CurrentCell = griTests.Item(0, auto)
            End If
            ' This guard checks the array length against the saved index before reloading details.
            If m_DummyData.Tests IsNot Nothing AndAlso m_DummyData.Tests.Length > auto Then
                LoadTDTestDetails(m_DummyData.Tests(auto))
            End If
            ' After the last detail is removed, Sel equals the new row count and no detail row is
            ' selected again.
            If Sel >= 0 AndAlso Sel < griTestsDetails.RowCount Then
                ' Setting selected as current recuperating focus (First requires)
                griTestsDetails.FirstDisplayedScrollingRowIndex = Sel
                ' Setting cell with focus
                griTestsDetails.CurrentCell = griTestsDetails.Item(0, Sel)
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the test's Evaluation is reset to a new default structure. Its details are untouched,
    ''' and unlike the evaluate handlers nothing is saved here.
    ''' </summary>
    Private Sub ctxMenuTestClear_Click(sender As System.Object, e As System.EventArgs) Handles ctxMenuTestClear.Click
        Dim auto As Integer

        Try
            If Me.griTests.CurrentRow Is Nothing Then
                Exit Sub
            End If

            auto = Me.griTests.CurrentRow.Index

            m_DummyData.Tests(auto).Evaluation = New STSPrint.structures.struct_TestEval()

            LoadTDTests()
            LoadTDTestDetails(m_DummyData.Tests(auto))
            ' verify test selection has been lost
            If auto >= 0 AndAlso auto < griTests.RowCount Then
                ' Setting selected as current recuperating focus (First requires)
                griTests.FirstDisplayedScrollingRowIndex = auto
                ' Setting cell with focus
                griTests.CurrentCell = griTests.Item(0, auto)
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The whole detail structure is reset to defaults, but Number, Voltage and Frequency are
    ''' restored. The sweep point therefore stays in place while its results and evaluation are
    ''' cleared.
    ''' </summary>
    Private Sub ctxResultsClear_Click(sender As System.Object, e As System.EventArgs) Handles ctxResultsClear.Click
        Dim auto As Integer
        Dim Index As Integer
        Dim tmp As Object, tmp2 As Object, tmp3 As Object

        Try
            If Me.griTests.CurrentRow Is Nothing Then
                Exit Sub
            End If

            auto = Me.griTests.CurrentRow.Index
            Index = Me.griTestsDetails.CurrentRow.Index

            tmp = m_DummyData.Tests(auto).TestDetails(Index).Number
            tmp2 = m_DummyData.Tests(auto).TestDetails(Index).Voltage
            tmp3 = m_DummyData.Tests(auto).TestDetails(Index).Frequency
            m_DummyData.Tests(auto).TestDetails(Index) = New STSPrint.structures.struct_TDTestsAutoDetails()
            m_DummyData.Tests(auto).TestDetails(Index).Number = tmp
            m_DummyData.Tests(auto).TestDetails(Index).Voltage = tmp2
            m_DummyData.Tests(auto).TestDetails(Index).Frequency = tmp3

            LoadTDTests()
            LoadTDTestDetails(m_DummyData.Tests(auto))
            ' verify test selection has been lost
            If auto >= 0 AndAlso auto < griTests.RowCount Then
                ' Setting selected as current recuperating focus (First requires)
                griTests.FirstDisplayedScrollingRowIndex = auto
                ' Setting cell with focus
                griTests.CurrentCell = griTests.Item(0, auto)
            End If
            ' verify test selection has been lost
            If Index >= 0 AndAlso Index < griTestsDetails.RowCount Then
                ' Setting selected as current recuperating focus (First requires)
                griTestsDetails.FirstDisplayedScrollingRowIndex = Index
                ' Setting cell with focus
                griTestsDetails.CurrentCell = griTestsDetails.Item(0, Index)
            End If
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The evaluation dialog is given the test's Evaluation, and its result is written back only
    ''' when the user confirms with OK.
    ''' </summary>
    Private Sub ctxMenuTestEvaluate_Click(sender As System.Object, e As System.EventArgs) Handles ctxMenuTestEvaluate.Click
        Dim auto As Integer

        Try
            If Me.griTests.CurrentRow Is Nothing Then
                Exit Sub
            End If

            auto = Me.griTests.CurrentRow.Index
            ' The evaluation dialog opens only for tests whose execution equals
            ' EXECUTED_; any other state leaves silently.
            If m_DummyData.Tests(auto).Evaluation.execution <> structures.EXECUTION_.EXECUTED_ Then
                Exit Sub
            End If
            Using fEval As New FrmEvaluation
            fEval.Evaluation = m_DummyData.Tests(auto).Evaluation

            If fEval.ShowDialog = DialogResult.OK Then
                m_DummyData.Tests(auto).Evaluation = fEval.Evaluation
                LoadTDTests()
                LoadTDTestDetails(m_DummyData.Tests(auto))
                ' The record is saved only when OrdinalKey is positive. Otherwise the change stays
                ' in m_DummyData.
                If m_DummyData.OrdinalKey > 0 Then
                    Save()
                End If
                ' verify test selection has been lost
                If auto >= 0 AndAlso auto < griTests.RowCount Then
                    ' Setting selected as current recuperating focus (First requires)
                    griTests.FirstDisplayedScrollingRowIndex = auto
                    ' Setting cell with focus
                    griTests.CurrentCell = griTests.Item(0, auto)
                End If
            End If
            End Using
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same flow as the test evaluation but targets the selected detail of the
    ''' current test. After OK, both the test row and the detail row are selected again.
    ''' </summary>
    Private Sub ctxResultsEvaluate_Click(sender As System.Object, e As System.EventArgs) Handles ctxResultsEvaluate.Click
        Dim auto As Integer
        Dim Index As Integer

        Try
            If Me.griTests.CurrentRow Is Nothing Then
                Exit Sub
            End If

            auto = Me.griTests.CurrentRow.Index
            Index = Me.griTestsDetails.CurrentRow.Index
            ' Same rule as for tests: only details in the
            ' EXECUTED_ state can be evaluated.
            If m_DummyData.Tests(auto).TestDetails(Index).Evaluation.execution <> structures.EXECUTION_.EXECUTED_ Then
                Exit Sub
            End If
            Using fEval As New FrmEvaluation
            fEval.Evaluation = m_DummyData.Tests(auto).TestDetails(Index).Evaluation

            If fEval.ShowDialog = DialogResult.OK Then
                m_DummyData.Tests(auto).TestDetails(Index).Evaluation = fEval.Evaluation
                LoadTDTests()
                LoadTDTestDetails(m_DummyData.Tests(auto))
                ' As for tests, a save happens only when OrdinalKey is positive.
                If m_DummyData.OrdinalKey > 0 Then
                    Save()
                End If
                ' verify test selection has been lost
                If auto >= 0 AndAlso auto < griTests.RowCount Then
                    ' Setting selected as current recuperating focus (First requires)
                    griTests.FirstDisplayedScrollingRowIndex = auto
                    ' Setting cell with focus
                    griTests.CurrentCell = griTests.Item(0, auto)
                End If
                ' verify test selection has been lost
                If Index >= 0 AndAlso Index < griTestsDetails.RowCount Then
                    ' Setting selected as current recuperating focus (First requires)
                    griTestsDetails.FirstDisplayedScrollingRowIndex = Index
                    ' Setting cell with focus
                    griTestsDetails.CurrentCell = griTestsDetails.Item(0, Index)
                End If
            End If
            End Using
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Both temperature boxes share this handler. SaveValues runs first, so the compensation factor
    ''' is calculated after the form inputs are copied into m_DummyData. During load it does
    ''' nothing.
    ''' </summary>
    Private Sub txtOilT_Validate(sender As System.Object, e As System.EventArgs) Handles txtOilT.Validated, txtAmbientT.Validated
        If m_IsLoaded = False Then Exit Sub

        Call SaveValues(m_DummyData)
        Call CalculateCompensationFactor()
    End Sub

    ''' <summary>
    ''' Changing the test type, capacitance or bushing type combo also stores the inputs and
    ''' recalculates the compensation factor, and does nothing during load.
    ''' </summary>
    Private Sub EventCheckedChanged_cmbBushingType(sender As System.Object, e As System.EventArgs) Handles cmbTDTestType.SelectedIndexChanged, cmbTDCapacitance.SelectedIndexChanged, cmbBushingType.SelectedIndexChanged
        If m_IsLoaded = False Then Exit Sub

        Call SaveValues(m_DummyData)
        Call CalculateCompensationFactor()
    End Sub

    ''' <summary>
    ''' This property is backed by m_FormResult and holds the result form passed to Init.
    ''' </summary>
    Public Property Owner() As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(value As FrmResult)
            m_FormResult = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Initializes the user control
    ''' </summary>
    ''' <param name="FormParent">Parent form for the user control</param>
    Public Sub Init(ByVal FormParent As Object)

        ' Save owner form
        Me.Owner = FormParent

        ' No previous data is cached
        Me.ResetDummyData()

    End Sub
End Class
