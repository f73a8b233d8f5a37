' Lets the user reset the excitation results to defaults, keep the test voltage within the test
' Vmax, drop one point from the curve grid, and export all excitation results to an .xls workbook
' built with NPOI. The UI handlers edit m_DummyData and then refresh the controls through UpdateUI
' or FillControlValues. The export reads m_MyData instead: it creates two scientific-number
' styles, then one sheet per CT_Excitation entry, writing every cell through SetSheetCell, which
' gets or creates rows through GetSheetRow. Exceptions in the UI handlers are swallowed, except in
' btnClear_Click, which reports them through ManageInternalError.
Option Compare Text

Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports STSPrint.structures

Partial Public Class ucCTExcitation
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' After OK is confirmed, only the result-related fields of m_DummyData are assigned from
    ''' defaults.def_CTEXC, so test settings such as TestVmax and TestVoltage keep their values; the
    ''' refreshed state is then saved.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Try
            If MessageBox.Show(g_fMain.Translations.GetString("messageBox(5)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                Me.m_DummyData.ResErr100 = defaults.def_CTEXC.ResErr100
                Me.m_DummyData.ResKnee = defaults.def_CTEXC.ResKnee
                Me.m_DummyData.ResultValidity = defaults.def_CTEXC.ResultValidity
                Me.m_DummyData.Evaluation = defaults.def_CTEXC.Evaluation
                Me.m_DummyData.TestPoints = defaults.def_CTEXC.TestPoints
                Me.m_DummyData.XValues = defaults.def_CTEXC.XValues
                Me.m_DummyData.YValues = defaults.def_CTEXC.YValues
                UpdateUI(Me.m_DummyData)
                Me.Save()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Makes the new Vmax the voltage box's upper limit and clamps the current value to it, e.g.
    ''' Vmax 1500 with voltage 2000 leaves voltage at 1500. SaveControlValues pushes the boxes into
    ''' m_DummyData before UpdateUI redraws from it.
    ''' </summary>
    Private Sub txtTestVmax_Validated(sender As Object, e As EventArgs) Handles txtTestVmax.Validated
        Try


            txtTestVoltage.PT_TxtMaxValue = txtTestVmax.PT_TxtValue

            If txtTestVoltage.PT_TxtValue > txtTestVmax.PT_TxtValue Then txtTestVoltage.PT_TxtValue = txtTestVmax.PT_TxtValue
            SaveControlValues()
            UpdateUI(Me.m_DummyData)
        Catch ex As Exception
        End Try

    End Sub
#Region "CONTROLS"
#End Region

#Region "CHART"


    ''' <summary>
    ''' Removes the grid's current row from the first X and Y series. An empty grid does nothing,
    ''' and a single row clears both series entirely instead of building zero-length arrays.
    ''' </summary>
    Private Sub RemoveItem_Click(sender As Object, e As EventArgs) Handles RemoveItem.Click
        Try

            If griModeGraph.Rows.Count = 0 Then Exit Sub
            If griModeGraph.Rows.Count = 1 Then
                Me.m_DummyData.XValues.Clear()
                Me.m_DummyData.YValues.Clear()
                FillControlValues()
                Exit Sub
            End If

            Dim k, l As Integer
            Dim Xval() As Double

            'X
            ReDim Xval(griModeGraph.Rows.Count - 1 - 1)
            l = 0
            For k = 0 To griModeGraph.Rows.Count - 1
                If k <> griModeGraph.CurrentRow.Index Then
                    Xval(l) = Me.m_DummyData.XValues(0)(k)
                    l += 1
                End If
            Next
            Me.m_DummyData.XValues(0) = CType(Xval.Clone(), Double())
            ' The same skip is applied to Y with a fresh buffer, so X and Y stay paired point by
            ' point after the removal.
            l = 0
            ReDim Xval(griModeGraph.Rows.Count - 1 - 1)
            For k = 0 To griModeGraph.Rows.Count - 1
                If k <> griModeGraph.CurrentRow.Index Then
                    Xval(l) = Me.m_DummyData.YValues(0)(k)
                    l += 1
                End If
            Next
            Me.m_DummyData.YValues(0) = CType(Xval.Clone(), Double())
            ' Refills the grid and chart from the shortened series.
            FillControlValues()
        Catch ex As Exception

        End Try
    End Sub

#Region "Verifiche"
    ''' <summary>
    ''' Caps TestVmax at the AC_2kV_ range's maximum output for the frequency in the box, updating
    ''' the Vmax box only when it had to lower it.
    ''' </summary>
    Private Sub CheckVoltage()
        Try
            Dim vMax As Double = 0.0
            m_DummyData.TestFrequency = txtTestFrequency.PT_TxtValue

            vMax = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, m_DummyData.TestFrequency, False)

            If m_DummyData.TestVmax > vMax Then

                m_DummyData.TestVmax = vMax
                Utilities.SetTextBoxValue(Me.txtTestVmax, m_DummyData.TestVmax, "V", True)
            End If

            ' The voltage box is limited to the test Vmax, and the stored voltage is
            ' clamped to it below.
            txtTestVoltage.PT_TxtMaxValue = m_DummyData.TestVmax

            If m_DummyData.TestVoltage > m_DummyData.TestVmax Then
                m_DummyData.TestVoltage = m_DummyData.TestVmax
                Utilities.SetTextBoxValue(Me.txtTestVoltage, m_DummyData.TestVmax, "V", True)
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region

#End Region

#Region "Export"

#Region "Localized Strings EXCEL"


#End Region
    ''' <summary>
    ''' Returns a fresh cell at (row, col) on a row that is reused or created. Numbers arrive as
    ''' text, including Double arguments converted implicitly, and both '.' and ',' become the
    ''' current culture's decimal separator before CDbl. For example, under a ',' culture "1.5"
    ''' becomes "1,5" and parses to 1.5.
    ''' </summary>
    Public Function SetSheetCell(ByVal sheet As ISheet, ByVal row As Integer, ByVal col As Integer, ByVal value As String, Optional ByVal isNumber As Boolean = False, Optional cellStyle As ICellStyle = Nothing) As ICell
        Dim sheetRow As IRow = GetSheetRow(sheet, row)
        Dim sheetCell As ICell = sheetRow.CreateCell(col)
        If Not IsNothing(cellStyle) Then sheetCell.CellStyle = cellStyle
        If isNumber = True Then
            Dim valore As Double = CDbl(value.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
            sheetCell.SetCellValue(valore)
        Else
            sheetCell.SetCellValue(value)
        End If
        Return sheetCell
    End Function
    'If the requested row does not exist, it will create and return it; otherwise, it will return the existing row.
    Private Function GetSheetRow(ByVal sheet As ISheet, ByVal row As Integer) As IRow
        Dim sheetRow As IRow = Nothing
        ' A missing sheet yields Nothing rather than a row.
        If IsNothing(sheet) Then Return sheetRow
        sheetRow = sheet.GetRow(row)
        If IsNothing(sheetRow) Then sheetRow = sheet.CreateRow(row)
        Return sheetRow
    End Function

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' The procedure name is pushed on entry, and every exit path (No answer, cancelled dialog,
        ' PROC_EXIT) removes the last entry so the stack stays balanced.
        gcNomProc.Add("ucCTExcitation:btnExport_Click")
        On Error GoTo PROC_ERR
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(33)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        Else
            Dim sfdDialog As New SaveFileDialog
            sfdDialog.Title = g_fMain.Translations.GetString("messageBox(34)", "")
            sfdDialog.AddExtension = True
            sfdDialog.CheckPathExists = True
            sfdDialog.Filter = "Excel file (.xls)|*.xls"
            sfdDialog.OverwritePrompt = True

            ' A suggested file name is offered only when the control is hosted in FrmResult.
            If Me.ParentForm.GetType Is GetType(FrmResult) Then
                sfdDialog.FileName = DirectCast(Me.ParentForm, FrmResult).GetSourceFilenameAndTest(lblHeader.Text)
            End If
            Dim results As DialogResult = sfdDialog.ShowDialog()
            If results = System.Windows.Forms.DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                ' The template is read from the Templates folder under the startup path; the
                ' generated sheets are added to this workbook.
                Dim template As New System.IO.FileStream(Application.StartupPath & "\Templates\CTExcitation.xls", System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim xlApp As New HSSFWorkbook(template, True)
                Dim f As IDataFormat = xlApp.CreateDataFormat()
                ' Both styles are created once per workbook and shared by every sheet: two and
                ' three mantissa decimals in scientific notation.
                esponential2 = xlApp.CreateCellStyle
                esponential2.DataFormat = f.GetFormat("0.00E+00")
                esponential3 = xlApp.CreateCellStyle
                esponential3.DataFormat = f.GetFormat("0.000E+00")
                For t As Integer = m_MyData.CT_Excitation.GetLowerBound(0) To m_MyData.CT_Excitation.GetUpperBound(0)
                    With m_MyData.CT_Excitation(t)
                        ' Each excitation entry gets its own sheet, named from report message 869
                        ' and that entry's tap name.
                        Dim excelSheet As ISheet = xlApp.CreateSheet(MDMessages.ReportMessages(869) & " " & MDDatabase.GetCTTapName(.Tap, Me.PT_MyData))

                        SetSheetCell(excelSheet, 0, 0, MDMessages.ReportMessages(887), False)
                        SetSheetCell(excelSheet, 0, 1, MD_STSPRO.GetCTStandardDesc(.NomMethod), False, Nothing)
                        SetSheetCell(excelSheet, 2, 1, MDMessages.ReportMessages(889), False, Nothing)
                        SetSheetCell(excelSheet, 2, 2, MDMessages.ReportMessages(890), False, Nothing)
                        SetSheetCell(excelSheet, 3, 0, MDMessages.ReportMessages(891), False, Nothing)
                        ' Rows 3 to 5 hold value pairs under the row 2 headers, with column 1 in
                        ' default format and column 2 in three-decimal scientific format.
                        SetSheetCell(excelSheet, 3, 1, (.NomVKnee), True, Nothing)
                        SetSheetCell(excelSheet, 3, 2, (.NomIKnee), True, esponential3)
                        SetSheetCell(excelSheet, 4, 0, MDMessages.ReportMessages(892), False, Nothing)
                        SetSheetCell(excelSheet, 4, 1, (.MeasVoltage), True, Nothing)
                        SetSheetCell(excelSheet, 4, 2, (.MeasCurrent), True, esponential3)
                        SetSheetCell(excelSheet, 5, 0, MDMessages.ReportMessages(893), False, Nothing)
                        SetSheetCell(excelSheet, 5, 2, (.ResKnee(0).ResIAtVKnee), True, esponential3)
                        SetSheetCell(excelSheet, 7, 0, MDMessages.ReportMessages(894), False, Nothing)
                        Dim Range As CellRangeAddress = New CellRangeAddress(7, 7, 0, 1)
                        excelSheet.AddMergedRegion(Range)

                        SetSheetCell(excelSheet, 8, 0, MDMessages.ReportMessages(895), False, Nothing)
                        SetSheetCell(excelSheet, 8, 1, MDMessages.ReportMessages(896), False, Nothing)
                        ' The curve table starts at row 9, so point 0 lands on row 9, with Y in
                        ' column 0 and X in column 1. Y is written only while its array is long
                        ' enough, leaving column 0 blank for extra X points.
                        If Not .XValues Is Nothing AndAlso .XValues.Count > 0 Then
                            For zpoint = .XValues(0).GetLowerBound(0) To .XValues(0).GetUpperBound(0)
                                If zpoint <= .YValues(0).GetUpperBound(0) Then
                                    SetSheetCell(excelSheet, zpoint + 9, 0, (.YValues(0)(zpoint)), True, Nothing)
                                End If
                                SetSheetCell(excelSheet, zpoint + 9, 1, (.XValues(0)(zpoint)), True, esponential2)
                            Next
                        End If

                        SetSheetCell(excelSheet, 7, 3, MDMessages.ReportMessages(897), False, Nothing)
                        Dim Range2 As CellRangeAddress = New CellRangeAddress(7, 7, 3, 6)
                        excelSheet.AddMergedRegion(Range2)

                        SetSheetCell(excelSheet, 8, 3, MDMessages.ReportMessages(898), False, Nothing)
                        SetSheetCell(excelSheet, 8, 4, MDMessages.ReportMessages(899), False, Nothing)
                        SetSheetCell(excelSheet, 8, 5, MDMessages.ReportMessages(900), False, Nothing)
                        SetSheetCell(excelSheet, 8, 6, MDMessages.ReportMessages(901), False, Nothing)
                        ' The test-point table shares rows from 9 in columns 3 to 6. Column 6 is
                        ' the percent deviation of IMis from INom, e.g. INom 0.010 and IMis 0.0095
                        ' give 0.0005 / 0.010 * 100 = 5.00; INom 0 writes 0 to avoid dividing by
                        ' zero.
                        If Not .TestPoints Is Nothing Then
                            For zpoint = .TestPoints.GetLowerBound(0) To .TestPoints.GetUpperBound(0)
                                SetSheetCell(excelSheet, zpoint + 9, 3, (.TestPoints(zpoint).Voltage), True, Nothing)  'test points
                                SetSheetCell(excelSheet, zpoint + 9, 4, (.TestPoints(zpoint).INom), True, esponential3)  'test points
                                SetSheetCell(excelSheet, zpoint + 9, 5, (.TestPoints(zpoint).IMis), True, esponential3)  'test points
                                Dim Err As Double
                                If Not .TestPoints(zpoint).INom = 0.0 Then
                                    Err = Math.Round(Math.Abs(.TestPoints(zpoint).INom - .TestPoints(zpoint).IMis) / .TestPoints(zpoint).INom * 100, 2)
                                Else
                                    Err = 0.0
                                End If
                                SetSheetCell(excelSheet, zpoint + 9, 6, (Err), True, Nothing)  'test points
                            Next
                        End If
                        ' NPOI widths are in 1/256 of a character, so 2560 makes columns 0 to 6
                        ' about ten characters wide.
                        For g As Integer = 0 To 6
                            excelSheet.SetColumnWidth(g, 2560)
                        Next
                    End With
                Next
                ' Sheet index 0 is the template's own first sheet, because the created sheets are
                ' appended after it.
                xlApp.RemoveSheetAt(0)
                ' File.Create overwrites any existing file; the dialog has already asked about
                ' overwriting.
                Dim FILE As System.IO.FileStream = System.IO.File.Create(sfdDialog.FileName)
                xlApp.Write(FILE)
                FILE.Close()
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(35)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                gcNomProc.Remove(gcNomProc.Count)
                Exit Sub
            End If

        End If
        GoTo PROC_EXIT

' GestError chooses the recovery: 1 retries the failing statement, 2 continues after it, and 0
' falls through to the common exit.
PROC_ERR:
        nGestError = Utilities.GestError(False)
        Select Case nGestError
            Case 1
                Resume

            Case 2
                Resume Next

            Case 0
        End Select
' Every path through the handler, including errors, ends here to pop the procedure name and
' restore the cursor.
PROC_EXIT:
        gcNomProc.Remove(gcNomProc.Count)
        Cursor = Cursors.Arrow
    End Sub

#End Region
End Class
