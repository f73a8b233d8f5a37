' Fills two result grids from arrays of measurement structures and provides the helpers that work
' with them. Each load method builds a new DataTable, turns numbers into formatted strings and
' status codes into images from imgExecuted and imgEvaluated, then sets the grid headers, binds
' each grid column to the table column of the same name, and assigns the table as DataSource last.
' GetMeasureIndex later reads that bound table back to map a grid row to a position in
' m_DummyData.Measures. UpdateK recomputes the resistance temperature factor from the material and
' two temperatures, saves the panel values and triggers recalculation. Both load methods push
' their name onto gcNomProc on entry and pop it on exit, and route errors through GestError.
Option Compare Text

#Region "Imports"

Imports STSPrint.structures
Imports STSPrint
Imports CommonEnums
Imports System.Windows.Forms

#End Region

Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl

#Region "Attributes"

#End Region

#Region "Controls"

#End Region


#Region "Methods"

#Region "Grid Methods"

    ''' <summary>
    ''' Rebuilds griMeasures from Measures, one row per array element in array order. For executed
    ''' rows both the measured and the calculated Zk and Rk cells are filled, and Compensate decides
    ''' which of each pair is visible: True shows the calculated ones and hides the measured ones,
    ''' False does the reverse.
    ''' </summary>
    Private Sub LoadGridPTShortZMeasures(ByVal Measures() As struct_shortzmeasures, ByVal Compensate As Boolean)
        gcNomProc.Add("ucPTShortZ:LoadGridPTRatioMeasures")

        ' Under Resume Next a failing statement is skipped and execution continues with the next
        ' one, so a bad element produces a partly filled row instead of stopping the load.
        On Error Resume Next
        Dim i As Integer
        Dim iImage As Integer
        Dim lenValue As Object
        Dim lenAux As Integer
        Dim iboDecLen As Integer
        Dim lDataRow As DataRow = Nothing
        ' A new table is created on every call, so rows from an earlier load never carry over; the
        ' Clear calls act on a table that is already empty.
        Dim lDataTable As New DataTable("SHORTZ_MEASURES")
        lDataTable.Rows.Clear()
        With lDataTable.Columns
            .Clear()
            .Add("colMNumber", Type.GetType("System.Int32"))
            ' Image cells are typed Object so they can hold the Bitmap built for each row.
            .Add("colMExecution", Type.GetType("System.Object"))
            .Add("colMfrequency", Type.GetType("System.String"))
            .Add("colMVoltage", Type.GetType("System.String"))
            .Add("colMCurrent", Type.GetType("System.String"))
            .Add("colMVoltageMeas", Type.GetType("System.String"))
            .Add("colMFiVac", Type.GetType("System.String"))
            .Add("colMCurrentMeas", Type.GetType("System.String"))
            .Add("colMWattLoss", Type.GetType("System.String"))
            .Add("colMZkMeas", Type.GetType("System.String"))
            .Add("colMZkCalc", Type.GetType("System.String"))
            .Add("colMXk", Type.GetType("System.String"))
            .Add("colMRkMeas", Type.GetType("System.String"))
            .Add("colMRkCalc", Type.GetType("System.String"))
            .Add("colMLk", Type.GetType("System.String"))
            .Add("colMEvaluated", Type.GetType("System.Object"))
        End With

        If Measures IsNot Nothing Then

            For i = Measures.GetLowerBound(0) To Measures.GetUpperBound(0)

                lDataRow = lDataTable.NewRow()

                With Measures(i)
                    lDataRow("colMNumber") = .number

                    ' EXECUTION
                    If .evaluation.execution >= EXECUTION_.NOT_EXECUTED_ And .evaluation.execution < Me.imgExecuted.Images.Count Then
                        ' The execution code is used directly as an index into imgExecuted, so the
                        ' enum order must match the image order; codes below NOT_EXECUTED_ or past
                        ' the last image fall back to the NOT_EXECUTED_ image.
                        iImage = .evaluation.execution

                    Else
                        iImage = EXECUTION_.NOT_EXECUTED_
                    End If
                    ' A new Bitmap is made from the list image for every row, so each cell holds
                    ' its own image object.
                    lDataRow("colMExecution") = New Bitmap(Me.imgExecuted.Images(iImage))

                    ' FREQUENCY
                    lDataRow("colMFrequency") = Utilities.FormatValue(.frequency, " ", 1, True)
                    ' VOLTAGE
                    lDataRow("colMVoltage") = Utilities.FormatValue(.voltage, " ", 3, True)
                    ' CURRENT
                    lDataRow("colMCurrent") = Utilities.FormatValue(.current, " ", 3, True)


                    'If evaluated
                    If .evaluation.execution = EXECUTION_.EXECUTED_ Or .evaluation.execution = EXECUTION_.EXECUTING_ Then


                        ' VOLTAGEMEASURED
                        lDataRow("colMVoltageMeas") = Utilities.FormatValue(.voltagemeas, " ", 3, True)
                        ' FIVAC
                        lDataRow("colMFiVac") = Utilities.FormatValue(.FiVac, "", 1, True)
                        ' CURRENTMEASURED
                        lDataRow("colMCurrentMeas") = Utilities.FormatValue(.currentmeas, " ", 3, True)
                        ' WATTLOSS
                        lDataRow("colMWattLoss") = Utilities.FormatValue(.WattLoss, " ", 3, True)
                        ' ZK MEAS
                        lDataRow("colMZkMeas") = Utilities.FormatValue(.ZkMeas, " ", 3, True)
                        ' ZK CALC
                        lDataRow("colMZkCalc") = Utilities.FormatValue(.Zkcalc, " ", 3, True)
                        ' XK
                        lDataRow("colMXk") = Utilities.FormatValue(.Xk, " ", 3, True)
                        ' RK MEAS
                        lDataRow("colMRkMeas") = Utilities.FormatValue(.RkMeas, " ", 3, True)
                        ' RK CALC
                        lDataRow("colMRkCalc") = Utilities.FormatValue(.Rkcalc, " ", 3, True)
                        ' LK
                        lenAux = .Lk * 1000
                        ' Lk is shown multiplied by 1000 with five digits in total: the character
                        ' count of the integer part sets the decimals. For example, Lk 0.0123
                        ' gives 12.3, lenAux 12 (two characters), so 3 decimals; Lk 1.5 gives 1500
                        ' and 1 decimal. The Integer assignment rounds, a minus sign counts as a
                        ' character, and five or more characters give a decimal count of zero or
                        ' below.
                        lenValue = Len(lenAux.ToString())
                        iboDecLen = 5 - lenValue
                        lDataRow("colMLk") = Utilities.FormatValue(.Lk * 1000, String.Empty, iboDecLen, True)

                        ' EVALUATED
                        If .evaluation.evaluated >= EVALUATED_.UNDETERMINED_ And .evaluation.evaluated < Me.imgEvaluated.Images.Count Then
                            ' Same index scheme as the execution image, using imgEvaluated, with
                            ' UNDETERMINED_ as the fallback.
                            iImage = .evaluation.evaluated
                        Else
                            iImage = EVALUATED_.UNDETERMINED_
                        End If
                        lDataRow("colMEvaluated") = New Bitmap(Me.imgEvaluated.Images(iImage))


                    Else 'if not evaluated
                        ' Rows that are neither executed nor executing keep their set-point
                        ' columns but blank every measured or derived column. The evaluation cell
                        ' takes image 0 of imgEvaluated directly, without going through the range
                        ' check.
                        lDataRow("colMVoltageMeas") = String.Empty
                        lDataRow("colMFiVac") = String.Empty
                        lDataRow("colMCurrentMeas") = String.Empty
                        lDataRow("colMWattLoss") = String.Empty
                        lDataRow("colMZkMeas") = String.Empty
                        lDataRow("colMZkCalc") = String.Empty
                        lDataRow("colMXk") = String.Empty
                        lDataRow("colMRkMeas") = String.Empty
                        lDataRow("colMRkCalc") = String.Empty
                        lDataRow("colMLk") = String.Empty
                        lDataRow("colMEvaluated") = New Bitmap(Me.imgEvaluated.Images(0))
                    End If

                End With

                ' The row joins the table only after all of its cells are set.
                lDataTable.Rows.Add(lDataRow)
            Next
        End If

        ' Columns are looked up by name, so griMeasures must already contain columns with these
        ' names. Header texts come from MDMessages.ReportMessages by number, some joined from two
        ' or three entries with spaces.
        With Me.griMeasures

            .Columns("colMNumber").HeaderText = "#"
            .Columns("colMExecution").HeaderText = String.Empty
            .Columns("colMFrequency").HeaderText = MDMessages.ReportMessages(671)
            .Columns("colMVoltage").HeaderText = MDMessages.ReportMessages(169) & " " & MDMessages.ReportMessages(657)
            .Columns("colMCurrent").HeaderText = MDMessages.ReportMessages(538) & " " & MDMessages.ReportMessages(654)
            .Columns("colMVoltageMeas").HeaderText = MDMessages.ReportMessages(641)
            .Columns("colMFiVac").HeaderText = MDMessages.ReportMessages(672) & " " & MDMessages.ReportMessages(673)
            .Columns("colMCurrentMeas").HeaderText = MDMessages.ReportMessages(642)
            .Columns("colMWattLoss").HeaderText = MDMessages.ReportMessages(674)
            .Columns("colMZkMeas").HeaderText = MDMessages.ReportMessages(675) & " " & MDMessages.ReportMessages(660) & " " & MDMessages.ReportMessages(219)
            Me.griMeasures.Columns("colMZkMeas").Visible = Not Compensate

            .Columns("colMZkCalc").HeaderText = MDMessages.ReportMessages(675) & " " & MDMessages.ReportMessages(660) & " " & MDMessages.ReportMessages(676)
            Me.griMeasures.Columns("colMZkCalc").Visible = Compensate

            .Columns("colMXk").HeaderText = MDMessages.ReportMessages(677) & " " & MDMessages.ReportMessages(660)
            .Columns("colMRkMeas").HeaderText = MDMessages.ReportMessages(678) & " " & MDMessages.ReportMessages(660)
            Me.griMeasures.Columns("colMRkMeas").Visible = Not Compensate

            ' This header text is identical to the measured Rk header. Only one of the two columns
            ' is visible at a time, so the user sees a single Rk column in either mode.
            .Columns("colMRkCalc").HeaderText = MDMessages.ReportMessages(678) & " " & MDMessages.ReportMessages(660)
            Me.griMeasures.Columns("colMRkCalc").Visible = Compensate

            .Columns("colMLk").HeaderText = MDMessages.ReportMessages(679)
            .Columns("colMEvaluated").HeaderText = String.Empty

            ' Each grid column is bound to the DataTable column of the same name. DataSource is
            ' assigned only at the end, after headers, bindings and column options are in place.
            .Columns("colMNumber").DataPropertyName = "colMNumber"
            .Columns("colMExecution").DataPropertyName = "colMExecution"
            .Columns("colMFrequency").DataPropertyName = "colMFrequency"
            .Columns("colMVoltage").DataPropertyName = "colMVoltage"
            .Columns("colMCurrent").DataPropertyName = "colMCurrent"
            .Columns("colMVoltageMeas").DataPropertyName = "colMVoltageMeas"
            .Columns("colMFiVac").DataPropertyName = "colMFiVac"
            .Columns("colMCurrentMeas").DataPropertyName = "colMCurrentMeas"
            .Columns("colMWattLoss").DataPropertyName = "colMWattLoss"
            .Columns("colMZkMeas").DataPropertyName = "colMZkMeas"
            .Columns("colMZkCalc").DataPropertyName = "colMZkCalc"
            .Columns("colMXk").DataPropertyName = "colMXk"
            .Columns("colMRkCalc").DataPropertyName = "colMRkCalc"
            .Columns("colMRkMeas").DataPropertyName = "colMRkMeas"
            .Columns("colMLk").DataPropertyName = "colMLk"
            .Columns("colMEvaluated").DataPropertyName = "colMEvaluated"

            ' Fixed widths and no sorting keep the grid row order identical to the DataTable row
            ' order, which GetMeasureIndex relies on when it indexes dt.Rows with a grid row
            ' index.
            For i = 0 To .Columns.Count - 1
                .Columns(i).Resizable = DataGridViewTriState.False
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .DataSource = lDataTable

        End With

        GoTo ExitSub
error_handler:
        nGestError = GestError(False)
        ' GestError decides how to recover: 1 retries the failing statement, 2 continues after it,
        ' and 0 leaves through ExitSub; any other value also falls through to ExitSub.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:
        ' Removes the entry at position Count, the name added on entry, so the call-name list
        ' stays balanced on every path that ends at ExitSub.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Rebuilds griCalcmeasures from CalcMeasures, but only entries whose execution is EXECUTED_
    ''' get a row. All other entries are left out entirely rather than shown blank, so grid rows
    ''' need not line up with array positions.
    ''' </summary>
    Private Sub LoadGridPTShortZCalcMeasures(ByVal CalcMeasures() As struct_shortzcalcmeasures)
        gcNomProc.Add("ucPTShortZ:LoadGridPTShortZCalcMeasures")

        ' Any error hands control to error_handler, where GestError decides whether to retry the
        ' statement, skip it or exit.
        On Error GoTo error_handler

        Dim i As Integer
        Dim iImage As Integer
        Dim lDataRow As DataRow = Nothing
        Dim lDataTable As New DataTable("SHORTZ_CALCMEASURES")

        lDataTable.Rows.Clear()
        With lDataTable.Columns
            .Clear()
            .Add("colCMNumber", Type.GetType("System.Int32"))
            .Add("colCMZk100", Type.GetType("System.String"))
            .Add("colCMZkNom100", Type.GetType("System.String"))
            .Add("colCMDevZk100", Type.GetType("System.String"))
            .Add("colCMXk100", Type.GetType("System.String"))
            .Add("colCMXkNom100", Type.GetType("System.String"))
            .Add("colCMDevXk100", Type.GetType("System.String"))
            .Add("colCMEvaluated", Type.GetType("System.Object"))
        End With
        If CalcMeasures IsNot Nothing Then
            For i = CalcMeasures.GetLowerBound(0) To CalcMeasures.GetUpperBound(0)
                With CalcMeasures(i)
                    If .evaluation.execution = EXECUTION_.EXECUTED_ Then 'okey

                        lDataRow = lDataTable.NewRow()

                        lDataRow("colCMNumber") = .number

                        If .evaluation.execution >= EXECUTION_.NOT_EXECUTED_ And .evaluation.execution < Me.imgExecuted.Images.Count Then
                            iImage = .evaluation.execution
                        Else
                            iImage = EXECUTION_.NOT_EXECUTED_
                        End If

                        lDataRow("colCMZk100") = Utilities.FormatValue(.Zk100, " ", 3, True)
                        lDataRow("colCMZkNom100") = Utilities.FormatValue(.ZkNom100, " ", 3, True)
                        lDataRow("colCMDevZk100") = Utilities.FormatValue(.DevZk100, " ", 3, True)
                        lDataRow("colCMXk100") = Utilities.FormatValue(.Xk100, " ", 3, True)
                        lDataRow("colCMXkNom100") = Utilities.FormatValue(.XkNom100, "", 1, True)
                        lDataRow("colCMDevXk100") = Utilities.FormatValue(.DevXk100, " ", 3, True)

                        ' EVALUATED
                        If .evaluation.evaluated >= EVALUATED_.UNDETERMINED_ And .evaluation.evaluated < Me.imgEvaluated.Images.Count Then
                            iImage = .evaluation.evaluated
                        Else
                            iImage = EVALUATED_.UNDETERMINED_
                        End If
                        lDataRow("colCMEvaluated") = New Bitmap(Me.imgEvaluated.Images(iImage))

                        lDataTable.Rows.Add(lDataRow)
                    End If
                End With
            Next
        End If

        ' Unlike the measures grid, these headers are fixed text rather than MDMessages lookups.
        With Me.griCalcmeasures
            ' HEADERS
            .Columns("colCMNumber").HeaderText = "#"
            .Columns("colCMZk100").HeaderText = "Zk % meas"
            .Columns("colCMZkNom100").HeaderText = "Zk % nom"
            .Columns("colCMDevZk100").HeaderText = "Dev Zk %"
            .Columns("colCMXk100").HeaderText = "Xk % meas"
            .Columns("colCMXkNom100").HeaderText = "Xk % Nom"
            .Columns("colCMDevXk100").HeaderText = "Dev Xk %"
            .Columns("colCMEvaluated").HeaderText = ""

            ' DATA
            .Columns("colCMNumber").DataPropertyName = "colCMNumber"
            .Columns("colCMZk100").DataPropertyName = "colCMZk100"
            .Columns("colCMZkNom100").DataPropertyName = "colCMZkNom100"
            .Columns("colCMDevZk100").DataPropertyName = "colCMDevZk100"
            .Columns("colCMXk100").DataPropertyName = "colCMXk100"
            .Columns("colCMXkNom100").DataPropertyName = "colCMXkNom100"
            .Columns("colCMDevXk100").DataPropertyName = "colCMDevXk100"
            .Columns("colCMEvaluated").DataPropertyName = "colCMEvaluated"
            For i = 0 To .Columns.Count - 1
                .Columns(i).Resizable = DataGridViewTriState.False
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .DataSource = lDataTable
        End With

        GoTo ExitSub
error_handler:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo ExitSub
        End Select

ExitSub:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Counts the entries whose meastype equals MeasType and returns that count, not the highest
    ''' number field; for types A, B, A and MeasType A it returns 2. Nothing gives 0. The loop
    ''' starts at 0, so a zero-based array is expected, and the ByRef array is only read.
    ''' </summary>
    Private Function GetLastMeasureNumber(ByRef Array() As structures.struct_shortzmeasures, ByVal MeasType As CommonEnums.PTSHORTZ_MEASTYPE) As Integer

        If Array Is Nothing Then Return 0
        Dim count As Integer
        For i As Integer = 0 To Array.GetUpperBound(0)
            If Array(i).meastype = MeasType Then
                count += 1
            End If
        Next

        Return count
    End Function

    ''' <summary>
    ''' Maps a row of griMeasures to a position in m_DummyData.Measures. It reads the number stored
    ''' in column 0 of that row of the bound DataTable, then scans for an entry with the same
    ''' meastype and number; if several match, the last one wins. No match, or no Measures array,
    ''' gives -1.
    ''' </summary>
    Private Function GetMeasureIndex(ByVal MeasType As CommonEnums.PTSHORTZ_MEASTYPE, ByVal GridIndex As Integer) As Integer

        Try
            ' DirectCast throws if DataSource is not a DataTable, and a GridIndex outside the rows
            ' also throws; both cases end in the Catch, which reports the error and returns -1.
            Dim dt As DataTable = DirectCast(Me.griMeasures.DataSource, DataTable)
            Dim arrayIndex As Integer = Convert.ToInt32(dt.Rows(GridIndex)(0))

            Dim foundIndex As Integer = -1

            If m_DummyData.Measures IsNot Nothing Then
                For i As Integer = 0 To m_DummyData.Measures.GetUpperBound(0)
                    If m_DummyData.Measures(i).meastype = MeasType AndAlso m_DummyData.Measures(i).number = arrayIndex Then
                        foundIndex = i
                    End If
                Next
            End If

            Return foundIndex
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

            Return -1
        End Try

    End Function

#End Region


#Region "Temp conversion"

    ''' <summary>
    ''' Converts Fahrenheit to Celsius; for example, 212 gives (212 - 32) * 5 / 9 = 100.
    ''' </summary>
    Public Function GetTempInC(ByVal tempInF As Double) As Double
        Return (tempInF - 32) * 5 / 9
    End Function

    ''' <summary>
    ''' Returns 1 + alpha * (tref - tmeas) in Celsius, with alpha 0.00393 for CU_ and 0.004 for
    ''' ALU_; for example, copper at tmeas 20 and tref 75 gives 1 + 0.00393 * 55 = 1.21615.
    ''' Fahrenheit inputs are converted first, which amounts to scaling the difference by 5/9. Any
    ''' other material or unit reaches End Function and returns the Double default, 0.
    ''' </summary>
    Public Function GetResistanceCoefficient(ByVal material As structures.PT_MATERIAL_, ByVal tmeas As Double, ByVal tref As Double, ByVal tempUM As TEMP_TYPE) As Double

        Select Case material
            Case PT_MATERIAL_.CU_
                Select Case tempUM
                    Case TEMP_TYPE.CELSIUS_
                        Return 1 + 0.00393 * (tref - tmeas)
                    Case TEMP_TYPE.FAHRENHEIT_
                        Return 1 + 0.00393 * (GetTempInC(tref) - GetTempInC(tmeas))
                End Select

            Case PT_MATERIAL_.ALU_
                Select Case tempUM
                    Case TEMP_TYPE.CELSIUS_
                        Return 1 + 0.004 * (tref - tmeas)
                    Case TEMP_TYPE.FAHRENHEIT_
                        Return 1 + 0.004 * (GetTempInC(tref) - GetTempInC(tmeas))
                End Select
        End Select

    End Function

    ''' <summary>
    ''' Runs three steps in this order: txtK is written first, then m_DummyData is passed to
    ''' SaveValues, then RecalculateImpedances runs. An exception at any step skips the remaining
    ''' steps and is passed to ManageInternalError.
    ''' </summary>
    Private Sub UpdateK()
        Try

            ' While m_IsLoaded is False, returns without writing txtK, saving or recalculating.
            If Not m_IsLoaded Then Return

            ' Combos.GetOutputMaterial maps the combo's selected position to a material.
            Dim material As PT_MATERIAL_ = Combos.GetOutputMaterial(cmbMaterial.SelectedIndex)

            ' CELSIUS_ is always passed, so both temperature text values are treated as Celsius
            ' here.
            txtK.PT_TxtValue = GetResistanceCoefficient(material, txtTmeasurement.PT_TxtValue, txtTreference.PT_TxtValue, structures.TEMP_TYPE.CELSIUS_)


            SaveValues(m_DummyData)

            RecalculateImpedances()


        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

#End Region


#End Region


End Class
