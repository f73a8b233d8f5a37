' Exports the winding-auto test results behind this control to an .xls workbook built with NPOI.
' It makes one sheet for each winding side and tap pair that has its own test record. The export
' steps through every pairing of the winding side and tap combo boxes, reads m_DummyData after
' each change, and then puts back the user's selection. Each sheet has a header block and a small
' uniformity table that is filled after all measures. Each measure then gets a four-column block
' with its delta times, resistances and raw samples. The routine name is pushed onto gcNomProc on
' entry, and each exit path pops it once.
Option Compare Text
Option Strict Off
Imports STSPrint
Imports STSPrint.MDDatabase
Imports System.Data.OleDb
Imports System.IO
Imports System.Math

Partial Public Class ucPTWindingAuto
    Inherits System.Windows.Forms.UserControl

    Private Sub btnExportExcel_Click(sender As Object, e As EventArgs) Handles btnExportExcel.Click
        ' Both early Exit Sub paths below pop this entry themselves, because they skip the FINISH
        ' label that pops it on the normal and error paths.
        gcNomProc.Add("ucPTWindingAuto:btnExportExcel_Click")
        On Error GoTo ERR_btnExportExcel
        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(33)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If
        Dim fExcel As New SaveFileDialog()
        fExcel.Title = g_fMain.Translations.GetString("messageBox(34)", "")
        fExcel.AddExtension = True
        fExcel.CheckPathExists = True
        ' HSSFWorkbook writes the legacy binary format, so the filter offers only .xls.
        fExcel.Filter = "Excel file (.xls)|*.xls"
        fExcel.OverwritePrompt = True
        ' A default file name is offered only when the control sits on a FrmResult. Under any
        ' other parent form the dialog opens with no name.
        If Me.ParentForm.GetType Is GetType(FrmResult) Then
            fExcel.FileName = DirectCast(Me.ParentForm, FrmResult).GetSourceFilenameAndTest(lblHeader.Text)
        End If
        If fExcel.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            gcNomProc.Remove(gcNomProc.Count)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim workbook As NPOI.SS.UserModel.IWorkbook
        workbook = New NPOI.HSSF.UserModel.HSSFWorkbook()

        ' These are held as Object rather than Integer so the error handler can test them against
        ' Nothing. They stay Nothing if an error occurs before this line runs, and the handler
        ' then skips restoring the selection.
        Dim nCurrentWinding As Object = cmbWindingSide.SelectedIndex
        Dim nCurrentTap As Object = cmbTap.SelectedIndex
        Dim i As Integer = 0


        ' Changing SelectedIndex is how each side and tap is visited. The code reads m_DummyData
        ' only after each change, so the loops depend on the combos' current items and change the
        ' visible selection until it is restored below.
        For i = 0 To cmbWindingSide.Items.Count - 1
            cmbWindingSide.SelectedIndex = i
            Dim j As Integer = 0
            For j = 0 To cmbTap.Items.Count - 1
                cmbTap.SelectedIndex = j
                If IsNothing(m_DummyData) Then Continue For
                ' A record of another tap gets no sheet: tap 0 (no test) or, on a side without
                ' a tap changer, the tap 1 test shown for every tap.
                If m_DummyData.Tap <> j + 1 Then
                    Continue For
                End If

                Dim sWindingSide As String = GetPTWindingSideDesc(m_DummyData.WindingSide, m_DummyData.ptConfiguration.PTType).ToUpper

                Dim nTap As Integer = m_DummyData.Tap
                Dim sTapName As String = Combos.GetTapNameFromNumber(nTap, m_DummyData.WindingSide, m_MyData.PT_Header)
                ' The sheet name joins the upper-cased side description, a report label and the
                ' tap name.
                Dim sheet As NPOI.SS.UserModel.ISheet = workbook.CreateSheet(String.Format("{0} {1} {2}", sWindingSide, MDMessages.ReportMessages(256), sTapName))
                Dim sWindingGroup As String = String.Empty

                ' Side 0 uses only the primary vector group, side 1 also needs the PT type and the
                ' secondary group, and side 2 the tertiary group. Any other side value leaves the
                ' group blank.
                Select Case m_DummyData.WindingSide
                    Case 0
                        sWindingGroup = GetGroupPrimaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary)
                    Case 1
                        sWindingGroup = GetGroupSecondaryDesc(m_DummyData.ptConfiguration.PTType, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Secondary)
                    Case 2
                        sWindingGroup = GetGroupTertiaryDesc(m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Tertiary)

                End Select

                sWindingGroup = sWindingGroup.ToUpper()

                ' Fixed layout: rows 0 to 2 hold side, group and tap, and row 3 is blank. Rows 4
                ' to 7 hold material and the two temperatures, and row 8 is blank. Rows 9 to 12
                ' hold the uniformity table, whose column headers sit in row 10 and whose labels
                ' sit in rows 11 and 12. Measure blocks start at row 14.
                Dim nRowIndex As Integer = 0
                sheet.CreateRow(nRowIndex).CreateCell(0).SetCellValue(String.Format("{0}: {1}", MDMessages.ReportMessages(746), sWindingSide))
                nRowIndex += 1
                sheet.CreateRow(nRowIndex).CreateCell(0).SetCellValue(String.Format("{0}: {1}", MDMessages.ReportMessages(747), sWindingGroup))
                nRowIndex += 1
                sheet.CreateRow(nRowIndex).CreateCell(0).SetCellValue(String.Format("{0}: {1}", MDMessages.ReportMessages(256), sTapName))
                nRowIndex += 2

                ' From here on, rows are fetched through GetSheetRow. Later measure blocks and the
                ' uniformity values return to row numbers that are already written.
                Dim nRow As NPOI.SS.UserModel.IRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(0).SetCellValue(MDMessages.ReportMessages(856).ToString)
                nRowIndex += 1
                nRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(0).SetCellValue(String.Format("{0}:", MDMessages.ReportMessages(632).ToString))
                ' Any material other than ALU_ gets the second label.
                nRow.CreateCell(1).SetCellValue(IIf(m_DummyData.Material = PT_MATERIAL_.ALU_, MDMessages.Combos(85), MDMessages.Combos(86)).ToString())
                nRowIndex += 1
                ' The unit label depends only on TempType: Fahrenheit gets one unit string and
                ' every other type gets the other. It is appended to both temperature captions.
                Dim sTempUnit As String = IIf(m_DummyData.TempType = TEMP_TYPE.FAHRENHEIT_, MDMessages.UnitOfMeasures(13), MDMessages.UnitOfMeasures(12))
                nRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(0).SetCellValue(String.Format("{0} [{1}]=", MDMessages.ReportMessages(861), sTempUnit))
                nRow.CreateCell(1).SetCellValue(m_DummyData.TempAmbientTemp)
                nRowIndex += 1
                nRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(0).SetCellValue(String.Format("{0} [{1}]=", MDMessages.ReportMessages(862), sTempUnit))
                nRow.CreateCell(1).SetCellValue(m_DummyData.TempReferenceTemp)
                nRowIndex += 2

                nRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(0).SetCellValue(MDMessages.ReportMessages(907).ToString)
                nRowIndex += 1
                nRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(1).SetCellValue(MDMessages.ReportMessages(909).ToString)
                nRow.CreateCell(2).SetCellValue(MDMessages.ReportMessages(908).ToString)
                nRowIndex += 1
                nRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(0).SetCellValue(MDMessages.ReportMessages(910).ToString)
                nRowIndex += 1
                nRow = GetSheetRow(sheet, nRowIndex)
                nRow.CreateCell(0).SetCellValue(MDMessages.ReportMessages(911).ToString)
                nRowIndex += 2

                ' Despite its name, nRowStep is the first column of the current measure block. It
                ' and nColStep both start at 0 and both advance by 4 per measure, so they stay
                ' equal.
                Dim nRowStep As Integer = 0
                Dim nColStep As Integer = 0
                Dim r_UF, by_UF, bg_UF As Double
                Dim r_UF_DirF, by_UF_DirF, bg_UF_DirF As Double
                Dim r_UF_2CyclesAvg, by_UF_2CyclesAvg, bg_UF_2CyclesAvg As Double
                Dim bmeas_UF, bcomp_UF, rcomp_UF As Double
                ' -1 marks a value that was never filled. The uniformity checks after the loop
                ' skip any group that still holds it. The reset happens once per sheet, so no
                ' values carry over from the previous tap.
                r_UF = -1 : by_UF = -1 : bg_UF = -1
                r_UF_2CyclesAvg = -1 : by_UF_2CyclesAvg = -1 : bg_UF_2CyclesAvg = -1
                r_UF_DirF = -1 : by_UF_DirF = -1 : bg_UF_DirF = -1
                rcomp_UF = -1 : bmeas_UF = -1 : bcomp_UF = -1

                If m_DummyData.Measures IsNot Nothing Then
                    Dim n As Integer
                    For n = m_DummyData.Measures.GetLowerBound(0) To m_DummyData.Measures.GetUpperBound(0)
                        'forward reverse
                        Dim sDirection As String = String.Empty
                        Select Case m_DummyData.Measures(n).TestDir
                            Case PTWINDING_DIRECTION_.DOWN_
                                sDirection = MDMessages.ReportMessages(759)
                            Case PTWINDING_DIRECTION_.UP_
                                sDirection = MDMessages.ReportMessages(760)
                        End Select

                        Dim sPhase As String = MD_STSPRO.GetPhaseDesc(m_DummyData.Measures(n).Phase)

                        'measure in each positions
                        nRow = GetSheetRow(sheet, nRowIndex)
                        ' Phase and direction go in rows 14 and 15 of the block. A direction other
                        ' than DOWN_ or UP_ leaves the text empty.
                        nRow.CreateCell(nRowStep).SetCellValue(String.Format("{0}: {1}", MDMessages.ReportMessages(748), sPhase))
                        nRowIndex += 1
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nRowStep).SetCellValue(String.Format("{0}: {1}", MDMessages.ReportMessages(749), sDirection))
                        nRowIndex += 2

                        ' The uniformity inputs are passed on every call, so after the loop they
                        ' hold whatever the last call for each measure left in them.
                        DecompressData(m_DummyData.Measures(n).TestDir, m_DummyData.Measures(n), r_UF, by_UF, bg_UF, r_UF_DirF, by_UF_DirF, bg_UF_DirF, r_UF_2CyclesAvg, by_UF_2CyclesAvg, bg_UF_2CyclesAvg, bmeas_UF, bcomp_UF, rcomp_UF)

                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nColStep).SetCellValue(MDMessages.ReportMessages(903).ToString)
                        ' A delta time of -1 leaves its value cell empty, but the label is still
                        ' written. The labels and values fill rows 17 to 20 of the block.
                        If m_DummyData.Measures(n).DeltaT1 <> -1 Then nRow.CreateCell(nColStep + 1).SetCellValue(m_DummyData.Measures(n).DeltaT1)
                        nRowIndex += 1
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nColStep).SetCellValue(MDMessages.ReportMessages(904).ToString)
                        If m_DummyData.Measures(n).DeltaT2 <> -1 Then nRow.CreateCell(nColStep + 1).SetCellValue(m_DummyData.Measures(n).DeltaT2)
                        nRowIndex += 1
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nColStep).SetCellValue(MDMessages.ReportMessages(905).ToString)
                        If m_DummyData.Measures(n).DeltaT3 <> -1 Then nRow.CreateCell(nColStep + 1).SetCellValue(m_DummyData.Measures(n).DeltaT3)
                        nRowIndex += 1
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nColStep).SetCellValue(MDMessages.ReportMessages(906).ToString)
                        If m_DummyData.Measures(n).DeltaTTotal <> -1 Then nRow.CreateCell(nColStep + 1).SetCellValue(m_DummyData.Measures(n).DeltaTTotal)
                        nRowIndex += 2


                        ' Results follow at row 22: Rmeas in row 23, Rcomp in row 24, and the
                        ' sample table title in row 26.
                        nColStep += 4
                        ''''''''''''''''''''''''''''''''''''''''''''''''''
                        'RESULTS
                        ''''''''''''''''''''''''''''''''''''''''''''''''''
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nRowStep).SetCellValue(MDMessages.ReportMessages(857).ToString)
                        nRowIndex += 1
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nRowStep).SetCellValue(String.Format("{0}=", MDMessages.ReportMessages(858)))
                        nRow.CreateCell(nRowStep + 1).SetCellValue(m_DummyData.Measures(n).Rmeas)
                        nRowIndex += 1
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nRowStep).SetCellValue(String.Format("{0}=", MDMessages.ReportMessages(859)))
                        nRow.CreateCell(nRowStep + 1).SetCellValue(m_DummyData.Measures(n).Rcomp)

                        nRowIndex += 2
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nRowStep).SetCellValue(MDMessages.ReportMessages(860).ToString)
                        nRowIndex += 1
                        nRow = GetSheetRow(sheet, nRowIndex)
                        nRow.CreateCell(nRowStep).SetCellValue(MDMessages.ReportMessages(750).ToString)
                        ' Widths are in 1/256 of a character: 5120 gives 20 characters, 3840 gives
                        ' 15 characters, and 512 gives a 2-character spacer column after the three
                        ' data columns.
                        sheet.SetColumnWidth(nRowStep, 5120)
                        nRowStep += 1

                        nRow.CreateCell(nRowStep).SetCellValue(MDMessages.ReportMessages(751).ToString)
                        sheet.SetColumnWidth(nRowStep, 3840)
                        nRowStep += 1
                        nRow.CreateCell(nRowStep).SetCellValue(MDMessages.ReportMessages(752).ToString)
                        sheet.SetColumnWidth(nRowStep, 3840)
                        nRowStep += 1
                        sheet.SetColumnWidth(nRowStep, 512)
                        ' Samples always start at row 28, right under the column headers written
                        ' in row 27.
                        nRowIndex = 28


                        ' The three width steps moved nRowStep past the block. Subtracting 3
                        ' brings it back to the block's first column for the sample cells.
                        nRowStep -= 3
                        Dim lstTime As New List(Of OxyPlot.DataPoint)
                        Dim lstVolts As New List(Of OxyPlot.DataPoint)

                        ' The samples come back as two parallel lists, one point per sample.
                        GetPTWindingAutoSamples(PT_MyData.SwInfo.SW_Version, m_DummyData.Measures(n), m_DummyData.TestRange, 0, lstTime, lstVolts)
                        Dim nSampleIndex As Integer = 0
                        ' lstVolts is read by the same index as lstTime, so it needs at least as
                        ' many points as lstTime. Only the voltage Y value is written from it.
                        For Each s As OxyPlot.DataPoint In lstTime
                            Dim sVoltData As OxyPlot.DataPoint = lstVolts(nSampleIndex)

                            nRow = GetSheetRow(sheet, nRowIndex)
                            ' The sample's X value is written multiplied by 1000, followed by the
                            ' two Y values.
                            nRow.CreateCell(nRowStep).SetCellValue(s.X * 1000)
                            nRow.CreateCell(nRowStep + 1).SetCellValue(s.Y)
                            nRow.CreateCell(nRowStep + 2).SetCellValue(sVoltData.Y)

                            nSampleIndex += 1
                            nRowIndex += 1
                        Next
                        ' The next measure starts again at row 14, four columns to the right. For
                        ' example, the first block uses columns 0 to 2 with spacer 3, and the
                        ' second block starts at column 4.
                        nRowIndex = 14
                        nRowStep += 4

                    Next

                    ' Uniformity is the largest pairwise absolute difference of three values. For
                    ' example, 10.0, 10.3 and 9.9 give differences 0.3, 0.4 and 0.1, so the result
                    ' is 0.4. Column 1 of rows 11 and 12 is written only when all three two-cycle
                    ' averages were filled.
                    If r_UF_2CyclesAvg <> -1 And by_UF_2CyclesAvg <> -1 And bg_UF_2CyclesAvg <> -1 Then
                        nRow = GetSheetRow(sheet, 11)
                        Dim bg_UF_v As Double = Math.Max(Math.Max(Math.Abs(r_UF_2CyclesAvg - by_UF_2CyclesAvg), Math.Abs(by_UF_2CyclesAvg - bg_UF_2CyclesAvg)), Math.Abs(bg_UF_2CyclesAvg - r_UF_2CyclesAvg))
                        nRow.CreateCell(1).SetCellValue(bg_UF_v)
                        nRow = GetSheetRow(sheet, 12)
                        ' This row-12 value uses bmeas_UF, bcomp_UF and rcomp_UF, but it is gated
                        ' by the two-cycle averages tested above.
                        Dim bmeas_UF_v As Double = Math.Max(Math.Max(Math.Abs(bmeas_UF - bcomp_UF), Math.Abs(bcomp_UF - rcomp_UF)), Math.Abs(rcomp_UF - bmeas_UF))
                        nRow.CreateCell(1).SetCellValue(bmeas_UF_v)
                    End If

                    ' Column 2 is gated on r_UF, by_UF and bg_UF. Row 12 of this column is
                    ' computed from the DirF values.
                    If r_UF <> -1 And by_UF <> -1 And bg_UF <> -1 Then
                        nRow = GetSheetRow(sheet, 11)
                        Dim bg_UF_DirF_v As Double = Math.Max(Math.Max(Math.Abs(r_UF - by_UF), Math.Abs(by_UF - bg_UF)), Math.Abs(bg_UF - r_UF))
                        nRow.CreateCell(2).SetCellValue(bg_UF_DirF_v)
                        nRow = GetSheetRow(sheet, 12)
                        Dim bmeas_UF_DirF_v As Double = Math.Max(Math.Max(Math.Abs(r_UF_DirF - by_UF_DirF), Math.Abs(by_UF_DirF - bg_UF_DirF)), Math.Abs(bg_UF_DirF - r_UF_DirF))
                        nRow.CreateCell(2).SetCellValue(bmeas_UF_DirF_v)
                    End If

                End If

            Next
        Next

        ' Restoring the selection moves the combos back to what the user had before the export.
        cmbWindingSide.SelectedIndex = nCurrentWinding
        cmbTap.SelectedIndex = nCurrentTap

        ' File.Create replaces an existing file. The dialog has already asked before overwriting.
        Dim sFile = File.Create(fExcel.FileName)
        workbook.Write(sFile)
        sFile.Close()


        MessageBox.Show(g_fMain.Translations.GetString("messageBox(35)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        GoTo FINISH
ERR_btnExportExcel:
        nGestError = GestError(False)
        ' GestError decides the recovery. A result of 1 retries the failing statement, and 2
        ' continues after it. A result of 0 restores the selection if it was captured, then falls
        ' through to FINISH. Any other value also falls through.
        Select Case nGestError
            Case 1 : Resume
            Case 2 : Resume Next
            Case 0
                If nCurrentWinding IsNot Nothing Then
                    cmbWindingSide.SelectedIndex = nCurrentWinding
                    cmbTap.SelectedIndex = nCurrentTap
                End If
        End Select
' Both the success path and the error handler's fall-through end here, which pops gcNomProc and
' puts back the normal cursor.
FINISH:
        gcNomProc.Remove(gcNomProc.Count)
        Me.Cursor = Cursors.Arrow
    End Sub

End Class
