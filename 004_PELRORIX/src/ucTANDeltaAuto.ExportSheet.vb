' Fills NPOI worksheets for the export of automatic tan-delta tests. FormatSheetName builds a
' sheet title from a test's sweep and test-type texts. WriteSingle writes a header and then one
' row per measurement detail of the test at testIdx in m_DummyData, and SetSheetCell places each
' value through GetSheetRow. The control's fields m_MyData, m_DummyData and the cell styles are
' shared across these calls, and the caller's row counter is advanced in place. Option Compare
' Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports NPOI
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Record.Formula
Imports NPOI.SS.Formula.Functions
Imports Ext_Controls.dgDropDown
Imports OxyPlot
Imports STSPrint
Imports NPOI.SS.Util

''' <summary>
'''     User control for Tan-Delta auto
''' </summary>
Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

#Region "Report - Private Methods"

#Region "Print"

    ''' <summary>
    '''     Formats the sheet name for an automatic Tan delta test.
    ''' </summary>
    Private Function FormatSheetName(test As structures.struct_TDTestsAuto) As String
        ' The sweep selects the first part of the title from ReportMessages.
        Dim TestDescription As String = String.Empty
        ' An unrecognised sweep gets the same description as NONE_.
        Select Case test.Sweep
            Case structures.TDTESTSWEEP.NONE_ : TestDescription = MDMessages.ReportMessages(820)
            Case structures.TDTESTSWEEP.VOLTAGE_ : TestDescription = MDMessages.ReportMessages(821)
            Case structures.TDTESTSWEEP.FREQUENCY_ : TestDescription = MDMessages.ReportMessages(822)
            Case Else
                TestDescription = MDMessages.ReportMessages(820)
        End Select
        ' Winding cases pair the winding description with message 312. Bushing cases add message
        ' 313 and a phase mark: HV uses the phase notation as stored, LV lowercases it and appends
        ' "1", and T lowercases it and appends "2".
        Dim TDTestType As String = String.Empty
        Select Case test.TDType
            Case structures.TDTESTTYPE.CUSTOM_ : TDTestType = MDMessages.Combos(111)
            Case structures.TDTESTTYPE.CT_ : TDTestType = MDMessages.Combos(112)
            Case structures.TDTESTTYPE.CB_ : TDTestType = MDMessages.Combos(199)
            Case structures.TDTESTTYPE.VT_ : TDTestType = MDMessages.Combos(114)
            Case structures.TDTESTTYPE.PT_HV_WINDING_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(312)
            Case structures.TDTESTTYPE.PT_LV_WINDING_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(312)
            Case structures.TDTESTTYPE.PT_T_WINDING_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(312)
            Case structures.TDTESTTYPE.PT_HV_BUSHING_R_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(0)
            Case structures.TDTESTTYPE.PT_HV_BUSHING_S_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(1)
            Case structures.TDTESTTYPE.PT_HV_BUSHING_T_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " " & Resources.PhaseNotation(2)
            ' The neutral bushing uses a literal letter instead of the phase notation table: "N"
            ' for HV, "n1" for LV and "n2" for T.
            Case structures.TDTESTTYPE.PT_HV_BUSHING_N_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.HV_) & " " & MDMessages.Messages(313) & " N"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_R_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(0)) & "1"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_S_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(1)) & "1"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_T_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(2)) & "1"
            Case structures.TDTESTTYPE.PT_LV_BUSHING_N_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.LV_) & " " & MDMessages.Messages(313) & " n1"
            Case structures.TDTESTTYPE.PT_T_BUSHING_R_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(0)) & "2"
            Case structures.TDTESTTYPE.PT_T_BUSHING_S_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(1)) & "2"
            Case structures.TDTESTTYPE.PT_T_BUSHING_T_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " " & LCase(Resources.PhaseNotation(2)) & "2"
            Case structures.TDTESTTYPE.PT_T_BUSHING_N_ : TDTestType = GetTDWindingDesc(structures.enum_TDWINDING.T_) & " " & MDMessages.Messages(313) & " n2"
            Case structures.TDTESTTYPE.REACTOR_A_ : TDTestType = MDMessages.Combos(148)
            Case structures.TDTESTTYPE.REACTOR_B_ : TDTestType = MDMessages.Combos(149)
            Case structures.TDTESTTYPE.REACTOR_C_ : TDTestType = MDMessages.Combos(150)
            Case structures.TDTESTTYPE.REACTOR_AB_ : TDTestType = MDMessages.Combos(243)
            Case structures.TDTESTTYPE.REACTOR_BC_ : TDTestType = MDMessages.Combos(244)
            Case structures.TDTESTTYPE.REACTOR_CA_ : TDTestType = MDMessages.Combos(245)
            Case structures.TDTESTTYPE.PT_OIL_ : TDTestType = MDMessages.Combos(90)
            ' An unrecognised type gets the same text as CUSTOM_.
            Case Else : TDTestType = MDMessages.Combos(111)
        End Select
        ' If the sweep text were "A" and the type text "B", the result would be "A (B)".
        Return String.Format("{0} ({1})", TestDescription, TDTestType)
    End Function

    ''' <summary>
    ''' Returns Nothing when no sheet is given. Otherwise an existing row is reused, so repeated
    ''' calls for the same row index add cells to one row.
    ''' </summary>
    Private Function GetSheetRow(ByVal sheet As ISheet, ByVal row As Integer) As IRow
        Dim sheetRow As IRow = Nothing
        If IsNothing(sheet) Then Return sheetRow
        sheetRow = sheet.GetRow(row)
        If IsNothing(sheetRow) Then sheetRow = sheet.CreateRow(row)
        Return sheetRow
    End Function
    ''' <summary>
    ''' The value arrives as a String even for numbers, so numeric arguments from callers are first
    ''' converted to text with the current culture.
    ''' </summary>
    Function SetSheetCell(ByVal sheet As ISheet, ByVal row As Integer, ByVal col As Integer, ByVal value As String, Optional ByVal isNumber As Boolean = False, Optional ByVal cellStyle As ICellStyle = Nothing) As ICell
        ' The sheet must not be Nothing, because the row returned here is used at once.
        Dim sheetRow As IRow = GetSheetRow(sheet, row)
        Dim sheetCell As ICell = sheetRow.CreateCell(col)
        ' Without a style, the cell keeps the workbook's default format.
        If Not IsNothing(cellStyle) Then
            sheetCell.CellStyle = cellStyle
        End If
        If isNumber Then
            ' Both '.' and ',' become the current culture's decimal separator before CDbl. With a
            ' ',' culture, "12.5" becomes "12,5" and then 12.5. Text that is not numeric makes
            ' CDbl throw.
            Dim doubleVal As Double = CDbl(value.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
            sheetCell.SetCellValue(doubleVal)
        Else
            ' Text cells are stored as strings, so Excel does no numeric formatting on them.
            sheetCell.SetCellValue(value)
        End If

        Return sheetCell
    End Function
    ''' <summary>
    '''     Prints the test in the form of a worksheet
    ''' </summary>
    Private Sub WriteSingle(test As structures.struct_TDTestsAuto, ByRef workbook As IWorkbook, ByRef sheet As ISheet, ByRef row As Integer, ByVal testIdx As Integer)

        ' Pushes a procedure name for the error handler. Every path must leave through Exit_,
        ' which pops it again.
        gcNomProc.Add("ucTANDeltaAuto:btnExportExcel_Click")
        On Error GoTo Err_
        ' row is passed ByRef, so the header writer can move it forward before the detail rows
        ' start.
        WriteSingleHeader(workbook, sheet, row)
        Dim pf As Integer = 1
        ' With percentage display, power-factor values are multiplied by 100, so a Td of 0.0035 is
        ' written as 0.35.
        If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then pf = 100
        Dim i As Integer = 0
        ' Each TestDetails element gives one sheet row. Columns 0 to 4 hold test-wide values and
        ' are repeated on every row.
        For i = m_DummyData.Tests(testIdx).TestDetails.GetLowerBound(0) To m_DummyData.Tests(testIdx).TestDetails.GetUpperBound(0)

            SetSheetCell(sheet, row, 0, MD_STSPRO.GetTDCapacitanceDesc(m_DummyData.Tests(testIdx).TDCap), False, headerData)
            SetSheetCell(sheet, row, 1, m_DummyData.Cnominal, True, headerDataEsp)
            If m_MyData.SwInfo.SW_PFValue = CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
                ' Under percentage display the nominal DF is scaled by 100 and uses headerData
                ' instead of headerDataEsp.
                SetSheetCell(sheet, row, 2, m_DummyData.DFNominal * 100, True, headerData)
            Else
                SetSheetCell(sheet, row, 2, m_DummyData.DFNominal, True, headerDataEsp)
            End If
            SetSheetCell(sheet, row, 3, Combos.GetOutputLineFrequencyValue(IniMngr.g_EnvironmentPref.SW_LineFrequency), True, headerData)
            SetSheetCell(sheet, row, 4, m_DummyData.Tests(testIdx).k, True, headerData)
            ' Columns 5 onward are filled only for executed tests. A test that was not executed
            ' still gets rows with columns 0 to 4.
            If m_DummyData.Tests(testIdx).Evaluation.execution <> structures.EXECUTION_.NOT_EXECUTED_ Then
                SetSheetCell(sheet, row, 5, m_DummyData.Tests(testIdx).Frequency, True, detailData)
                ' Vout is rounded to one decimal through the "#.0" format and then parsed back.
                ' For example, 10000.04 becomes "10000.0" and is written as 10000.
                SetSheetCell(sheet, row, 6, m_DummyData.Tests(testIdx).TestDetails(i).Vout.ToString("#.0"), True, detailData)
                SetSheetCell(sheet, row, 7, m_DummyData.Tests(testIdx).TestDetails(i).Iout, True, detailDataEsp)
                ' For reactor results the mode column shows the inductor count instead: Number 1
                ' gives "1 inductor" and 3 gives "3 inductors".
                Dim bIsReactor As Boolean = GetResultType(m_MyData) = RESULT_TYPE.REACTOR
                Dim sMode As String = IIf(Not bIsReactor, GetTDModeDesc(m_DummyData.Tests(testIdx).Mode), IIf(m_DummyData.Tests(testIdx).Number = 1, m_DummyData.Tests(testIdx).Number & " inductor", m_DummyData.Tests(testIdx).Number & " inductors"))
                SetSheetCell(sheet, row, 8, sMode, False, detailData)
                SetSheetCell(sheet, row, 9, m_DummyData.Tests(testIdx).TestDetails(i).Cp, True, detailDataEsp)
                ' Column 10 holds the measured value that matches the naming setting: CosPhi for
                ' PF, and Td for DF or TANDELTA. Any other naming leaves the cell empty.
                Select Case m_MyData.SwInfo.SW_PFNaming
                    Case CommonEnums.SWINFO_PF_NAMING.PF
                        SetSheetCell(sheet, row, 10, m_DummyData.Tests(testIdx).TestDetails(i).CosPhi * pf, True, detailDataEsp)
                    Case CommonEnums.SWINFO_PF_NAMING.DF, CommonEnums.SWINFO_PF_NAMING.TANDELTA
                        SetSheetCell(sheet, row, 10, m_DummyData.Tests(testIdx).TestDetails(i).Td * pf, True, detailDataEsp)
                End Select
                ' Column 11 mirrors column 10 but uses the calculated counterpart.
                Select Case m_MyData.SwInfo.SW_PFNaming
                    Case CommonEnums.SWINFO_PF_NAMING.PF
                        ' The calculated value in column 11 is written with the pf scale,
                        ' like columns 10, 12 and 13.
                        SetSheetCell(sheet, row, 11, m_DummyData.Tests(testIdx).TestDetails(i).CosPhiCalc * pf, True, detailDataEsp)
                    Case CommonEnums.SWINFO_PF_NAMING.DF, CommonEnums.SWINFO_PF_NAMING.TANDELTA
                        SetSheetCell(sheet, row, 11, m_DummyData.Tests(testIdx).TestDetails(i).TdCalc * pf, True, detailDataEsp)
                End Select
                ' Columns 12 and 13 always hold the cos-phi pair, whatever the naming setting, so
                ' under PF naming they repeat columns 10 and 11.
                SetSheetCell(sheet, row, 12, m_DummyData.Tests(testIdx).TestDetails(i).CosPhi * pf, True, detailDataEsp)
                SetSheetCell(sheet, row, 13, m_DummyData.Tests(testIdx).TestDetails(i).CosPhiCalc * pf, True, detailDataEsp)
                ' Loss is rounded to four decimals by the format before being written as a number.
                SetSheetCell(sheet, row, 14, m_DummyData.Tests(testIdx).TestDetails(i).Loss.ToString("#.0000"), True, detailData)
                SetSheetCell(sheet, row, 15, m_DummyData.Tests(testIdx).TestDetails(i).Loss10kV, True, esponential)
                SetSheetCell(sheet, row, 16, m_DummyData.Tests(testIdx).TestDetails(i).Iout10kV, True, esponential)
                SetSheetCell(sheet, row, 17, m_DummyData.Tests(testIdx).TestDetails(i).Rp, True, esponential)
                SetSheetCell(sheet, row, 18, m_DummyData.Tests(testIdx).TestDetails(i).Qf, True, esponential)
                SetSheetCell(sheet, row, 19, m_DummyData.Tests(testIdx).TestDetails(i).Ls, True, esponential)
                SetSheetCell(sheet, row, 20, m_DummyData.Tests(testIdx).TestDetails(i).Rs, True, esponential)
                SetSheetCell(sheet, row, 21, m_DummyData.Tests(testIdx).TestDetails(i).Z, True, esponential)
                SetSheetCell(sheet, row, 22, m_DummyData.Tests(testIdx).TestDetails(i).phi, True, esponential)
                ' Columns 23 and 24 are rounded to four decimals and get no style, so they use the
                ' default cell format.
                SetSheetCell(sheet, row, 23, m_DummyData.Tests(testIdx).TestDetails(i).Qtest.ToString("#.0000"), True)
                SetSheetCell(sheet, row, 24, m_DummyData.Tests(testIdx).TestDetails(i).Stest.ToString("#.0000"), True)
                ' An ITotal of -1 means no total current, and column 25 is then left empty.
                If m_DummyData.Tests(testIdx).TestDetails(i).ITotal <> -1 Then
                    SetSheetCell(sheet, row, 25, m_DummyData.Tests(testIdx).TestDetails(i).ITotal, True, detailDataEsp)
                End If
            End If

            ' Moving row after each detail leaves the caller's counter on the first free row after
            ' this test.
            row += 1
        Next
        GoTo Exit_
' GestError decides recovery. A result of 1 retries the failing statement, 2 skips to the
' statement after it, and 0 falls through to Exit_.
Err_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
        End Select
Exit_:
        ' Removes the last entry, which is the name pushed at entry, as long as nested calls have
        ' balanced their own pushes.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region


#End Region

End Class
