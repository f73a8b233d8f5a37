' Merges measurement records arriving from the device into the ratio/tap control's working data,
' chooses the record shown in the controls, manages the enabled state of inputs and buttons,
' clamps the test voltage to the output limit, and exports every ratio record to an .xls workbook
' through NPOI. DeviceValuesCallback is the entry point for incoming data. It matches each
' incoming record against m_MyData by ratio type and the three taps, adds unmatched ones as new
' tests, then loads one record into m_DummyData and calls FillControlValues. m_IsLoaded is False
' while that runs and is set back to True at both exits. The export writes HV-LV records to one
' sheet and all other ratio types to a second sheet, one row per tap, and drops a sheet that never
' got a header.
Option Compare Text

Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPrint.MDDatabase
Imports System.IO
Imports STSPrint
Imports STSPrint.GlobalData
Imports NPOI.SS.UserModel
Imports NPOI.SS

Partial Public Class ucPTRatioTap
	Inherits System.Windows.Forms.UserControl

	Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
		Dim dummy As Object

		Dim found As Boolean
		Dim k As Integer
		Dim j As Integer
		Dim doUpdate As Boolean

		' Cleared for the whole merge and set back to True both at the early Exit Sub and at the
		' end.
		m_IsLoaded = False

		' ReDim with upper bound -1 leaves each side-index array empty, ready for AddTestBySides
		' and FillSideArrays to fill.
		ReDim m_RatioTypeIdxs(-1)
		ReDim m_HVTapsIdxs(-1)
		ReDim m_LVTapsIdxs(-1)
		ReDim m_TTapsIdxs(-1)
		For k = 0 To CInt(Database.PT_RatioTap.GetUpperBound(0))
			found = False
			For j = 0 To CInt(m_MyData.PT_RatioTap.GetUpperBound(0))
				' Only stored entries whose OrdinalKey belongs to the current plan test can match
				' an incoming record.
				If PlanTest.ContainsOrdinalKey(m_MyData.PT_RatioTap(j).OrdinalKey) Then
					'EXCEPTION ON DETC FOUR (50PT Remote)
					If Database.PT_RatioTap(k).RatioType = m_MyData.PT_RatioTap(j).RatioType AndAlso
						Database.PT_RatioTap(k).TapPrimary = m_MyData.PT_RatioTap(j).TapPrimary AndAlso
						Database.PT_RatioTap(k).TapSecondary = m_MyData.PT_RatioTap(j).TapSecondary AndAlso
						Database.PT_RatioTap(k).TapTertiary = m_MyData.PT_RatioTap(j).TapTertiary Then
						' The key is copied into the incoming record before the clone overwrites
						' the stored entry, so the stored entry keeps its ordinal key.
						Database.PT_RatioTap(k).OrdinalKey = m_MyData.PT_RatioTap(j).OrdinalKey
						m_MyData.PT_RatioTap(j) = CType(Database.PT_RatioTap(k).Clone, struct_PT_RATIO)
						found = True
						Exit For
					End If
				End If
			Next
			' The lines after AddTestBySides write to UBound of PT_RatioTap and of the plan test's
			' OrdinalKey array, so they rely on that call having appended a new last element to
			' both.
			If Not found = True Then
				'Funzione che aggiunge tutte le tap sulle due facce che gia' non sono ripojolate e che vengono passate come parametro(necessaria per i 50pt con indipendenti)
				m_MyData.AddTestBySides(m_MyData.PT_TestPlan(PlanTestIndex), Database.PT_RatioTap(k), m_RatioTypeIdxs, Database.PT_RatioTap(k).RatioType, m_LastSelectedRatioType, m_HVTapsIdxs, Database.PT_RatioTap(k).TapPrimary, m_HVLastSelectedTap, m_LVTapsIdxs, Database.PT_RatioTap(k).TapSecondary, m_LVLastSelectedTap, m_TTapsIdxs, Database.PT_RatioTap(k).TapTertiary, m_TLastSelectedTap)
				m_MyData.PT_RatioTap(UBound(m_MyData.PT_RatioTap)) = CType(Database.PT_RatioTap(k).Clone, struct_PT_RATIO)
				' The new entry takes the plan test's last ordinal key, and its ratio type and
				' taps are then set from the m_LastSelected values as they stand after
				' AddTestBySides.
				m_MyData.PT_RatioTap(UBound(m_MyData.PT_RatioTap)).OrdinalKey = m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey(UBound(m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey))
				m_MyData.PT_RatioTap(UBound(m_MyData.PT_RatioTap)).RatioType = m_LastSelectedRatioType
				m_MyData.PT_RatioTap(UBound(m_MyData.PT_RatioTap)).TapPrimary = m_HVLastSelectedTap
				m_MyData.PT_RatioTap(UBound(m_MyData.PT_RatioTap)).TapSecondary = m_LVLastSelectedTap
				m_MyData.PT_RatioTap(UBound(m_MyData.PT_RatioTap)).TapTertiary = m_TLastSelectedTap
			End If
		Next
		'--- Clear side's arrays value
		m_MyData.FillSideArrays(PlanTest, m_RatioTypeIdxs, m_LastSelectedRatioType, m_HVTapsIdxs, m_HVLastSelectedTap, m_LVTapsIdxs, m_LVLastSelectedTap, m_TTapsIdxs, m_TLastSelectedTap)

		' The first incoming measure still marked EXECUTING_ decides which tap is shown. The sub then
		' leaves early, which skips the lookup and the Save below.
		For k = 0 To CInt(Database.PT_RatioTap.GetUpperBound(0))
			' Records whose Measures array is Nothing are skipped in the search for a running
			' measure.
			If Not Database.PT_RatioTap(k).Measures Is Nothing Then
				For j = Database.PT_RatioTap(k).Measures.GetLowerBound(0) To Database.PT_RatioTap(k).Measures.GetUpperBound(0)
					If Database.PT_RatioTap(k).Measures(j).Evaluation.execution = EXECUTION_.EXECUTING_ Then
						m_LastSelectedRatioType = Database.PT_RatioTap(k).RatioType
						m_HVLastSelectedTap = Database.PT_RatioTap(k).TapPrimary
						m_LVLastSelectedTap = Database.PT_RatioTap(k).TapSecondary
						m_TLastSelectedTap = Database.PT_RatioTap(k).TapTertiary

						' m_DummyData is the record the controls show and edit, so it must be set
						' before FillControlValues runs.
						m_DummyData = CType(Database.PT_RatioTap(k).Clone, struct_PT_RATIO)
						FillControlValues()

						'------ IF MEASURE.EXECUTION == EXECUTING_ THEN EXIT and SELECT the ROW
						For dummy = 0 To m_DummyData.Measures.Length - 1
							If m_DummyData.Measures(dummy).Evaluation.execution = EXECUTION_.EXECUTING_ Then Exit For
						Next
						' If no row is EXECUTING_, the loop ends with dummy equal to the measure
						' count, and this range check stops that value from being used as a grid
						' row.
						If dummy >= 0 AndAlso dummy < griMeasures.RowCount Then
							griMeasures.FirstDisplayedScrollingRowIndex = dummy
							griMeasures.CurrentCell = griMeasures.Item(0, dummy)
						End If

						m_IsLoaded = True
						Exit Sub
					End If
				Next
			End If
		Next

		'---- SEARCH IF JUST PRESENT TAP
		'---- FILL m_dummy DATA
		doUpdate = False
		For k = 0 To CInt(Database.PT_RatioTap.GetUpperBound(0))
			' GetTestBySides looks the record up by the last selected ratio type and taps;
			' doUpdate, passed to it, decides whether the result is loaded into the controls.
			m_DummyData = CType(CType(m_MyData.GetTestBySides(PlanTest, m_LastSelectedRatioType, m_HVLastSelectedTap, m_LVLastSelectedTap, m_TLastSelectedTap, doUpdate), struct_PT_RATIO).Clone, struct_PT_RATIO)
			If doUpdate Then
				' The header's configuration replaces the record's; the DETC and OLTC blocks below
				' then override primary or secondary voltage for the selected tap.
				m_DummyData.ptConfiguration = m_MyData.PT_Header(0).PtConfiguration
				'SET PRI/SEC/TER VOLTAGE

				'---- DETC 
				If m_MyData.PT_Header(0).DETCpresent Then
					If Not IsNothing(m_MyData.PT_Header(0).DETCtaps) Then
						Select Case m_MyData.PT_Header(0).DETCside
							Case PT_WINDING_SIDE.HV_
								' Tap numbers are 1-based, so tap 3 reads DETCtaps(2); a tap
								' beyond the table length leaves the header voltage in place.
								If m_HVLastSelectedTap <= m_MyData.PT_Header(0).DETCtaps.Length Then
									m_DummyData.ptConfiguration.PrimaryVoltage = m_MyData.PT_Header(0).DETCtaps(m_HVLastSelectedTap - 1).Voltage
								End If

							Case PT_WINDING_SIDE.LV_
								If m_LVLastSelectedTap <= m_MyData.PT_Header(0).DETCtaps.Length Then
									m_DummyData.ptConfiguration.SecondaryVoltage = m_MyData.PT_Header(0).DETCtaps(m_LVLastSelectedTap - 1).Voltage
								End If
							Case Else
								'Nothing to do

						End Select
					End If
				End If

				'---- OLTC 
				If m_MyData.PT_Header(0).OLTCpresent Then
					' This block runs after the DETC one, so when both changers sit on the same
					' side the OLTC voltage is the one kept.
					If Not IsNothing(m_MyData.PT_Header(0).OLTCtaps) Then
						Select Case m_MyData.PT_Header(0).OLTCside
							Case PT_WINDING_SIDE.HV_
								If m_HVLastSelectedTap <= m_MyData.PT_Header(0).OLTCtaps.Length Then
									m_DummyData.ptConfiguration.PrimaryVoltage = m_MyData.PT_Header(0).OLTCtaps(m_HVLastSelectedTap - 1).Voltage
								End If
							Case PT_WINDING_SIDE.LV_
								If m_LVLastSelectedTap <= m_MyData.PT_Header(0).OLTCtaps.Length Then
									m_DummyData.ptConfiguration.SecondaryVoltage = m_MyData.PT_Header(0).OLTCtaps(m_LVLastSelectedTap - 1).Voltage
								End If
							Case Else
								'Nothing to do

						End Select
					End If
				End If

				FillControlValues()
			End If
		Next
		' Save runs only for a HighLight response and only when a record was actually loaded into
		' the controls.
		If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
			If doUpdate Then Save()

		End If
		m_IsLoaded = True
	End Sub

	''' <summary>
	''' Enables or disables the nominal group, the range, frequency and voltage inputs, the results
	''' group and the ratio type combo together, then calls CheckEvaluateClear; any exception here
	''' is dropped without calling ManageInternalError.
	''' </summary>
	Private Sub EnableBodyControl(ByVal enable As Boolean)
		Try
			gboNominals.Enabled = enable

			cmbTestRange.Enabled = enable
			txtTestFreq.Enabled = enable
			txtTestV.Enabled = enable
			cmbTestRange.Enabled = enable

			gboResults.Enabled = enable

			cmbRatioType.Enabled = enable

			CheckEvaluateClear()
		Catch ex As Exception
		End Try
	End Sub

	Private Function IsTapExecuted() As Boolean
		Try
			Dim IndexMeasure As Integer
			' The device's Index1 is used directly as an index into m_DummyData.Measures; an
			' out-of-range value goes to ManageInternalError and the function returns its default,
			' False.
			IndexMeasure = g_fMain.TCPProtocol.Device.Index1
			IsTapExecuted = (m_DummyData.Measures(IndexMeasure).Evaluation.execution = EXECUTION_.EXECUTED_)
		Catch ex As Exception
			g_fMain.ManageInternalError(ex)
		End Try
	End Function

	''' <summary>
	''' Returns True at the first EXECUTED_ measure; an empty array, no executed measure or an
	''' exception all give False.
	''' </summary>
	Private Function IsPresentMeasureWithResult() As Boolean
		Try
			Dim i As Integer
			For i = 0 To CInt(m_DummyData.Measures.GetUpperBound(0))
				If m_DummyData.Measures(i).Evaluation.execution = EXECUTION_.EXECUTED_ Then
					Return True
				End If
			Next
		Catch ex As Exception
			g_fMain.ManageInternalError(ex)
		End Try
		Return False
	End Function

	Private Sub ResetVoltageForMeasure(ByVal toSave As Boolean)
		Try
			' The measures are replaced by a clone of the default array, so writing VPrimNom below
			' does not alter the defaults array itself.
			m_DummyData.Measures = CType(defaults.def_PTRATIO.Measures.Clone, struct_PTRATIO_Measures())

			Dim i As Integer
			For i = 0 To CInt(m_DummyData.Measures.GetUpperBound(0))
				' Every measure gets the nominal primary voltage currently in the test voltage
				' box.
				m_DummyData.Measures(i).VPrimNom = txtTestV.PT_TxtValue
			Next
			If toSave Then SaveControlValues()
		Catch ex As Exception
			g_fMain.ManageInternalError(ex)
		End Try
	End Sub


	Private Sub CheckLimits()
		Try
			Try
				' Saving first makes m_DummyData.TestFrequency match the controls before it is
				' used to look up the limit.
				SaveControlValues()
				Dim v As Double = 0
				v = ranges.GetMaxOutput(RANGE_OUTPUTS.AC_500V_, m_DummyData.TestFrequency, False)
				txtTestV.PT_TxtMaxValue = v

				' Example: if the limit is 450 and TestV is 480, TestV becomes 450 and the text
				' box is rewritten; values at or below the limit are left as they are.
				If m_DummyData.TestV > v Then
					m_DummyData.TestV = v
					Utilities.SetTextBoxValue(txtTestV, m_DummyData.TestV, "V", True)
				End If
			Catch ex As Exception
				g_fMain.ManageInternalError(ex)
			End Try
		Catch ex As Exception
		End Try

	End Sub

	Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
		' When instrumentModel is 5 or 6 a warning is shown and StartTest is not called.
		If g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Then
			MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Exit Sub
		End If

		StartTest()
	End Sub

	Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
		StopTest()
	End Sub

	''' <summary>
	''' Turns off start, stop, keep-values, add-tap and remove-tap together; nothing here turns them
	''' back on.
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

	Private Sub btnExportExcel_Click(sender As Object, e As EventArgs) Handles btnExportExcel.Click
		' The procedure name is pushed on gcNomProc; every exit path, including both early ones,
		' removes the last entry again.
		Utilities.gcNomProc.Add("ucPTRatioTap:btnExportExcel_Click")
		On Error GoTo err_Renamed

		If MessageBox.Show(g_fMain.Translations.GetString("messageBox(33)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
			Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
			Exit Sub
		End If

		Dim SaveFileDialog As New SaveFileDialog
		SaveFileDialog.Title = g_fMain.Translations.GetString("messageBox(34)", "")
		SaveFileDialog.AddExtension = True 'estensione automatica
		SaveFileDialog.CheckPathExists = True 'controlla se il directory esiste
		SaveFileDialog.Filter = "Excel file (.xls)|*.xls"
		SaveFileDialog.OverwritePrompt = True 'se il file esiste gia', invita a sovrascriverlo

		' A default file name is proposed only when the control is hosted in FrmResult.
		If Me.ParentForm.GetType() Is GetType(FrmResult) Then
			SaveFileDialog.FileName = CType(Me.ParentForm, FrmResult).GetSourceFilenameAndTest(lblHeader.Text)
		End If

		If SaveFileDialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
			Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

			Exit Sub
		End If
		Cursor = Cursors.WaitCursor
		'---- BUILD WORKSHEET
		Dim k As Integer, j As Integer, phaseIdx As Integer

		Dim wb As IWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()
		' Both sheets are created up front: index 0 receives HV_LV records and index 1 every other
		' ratio type.
		wb.CreateSheet(String.Format("{0} {1}", "Turn Ratio", MDMessages.Combos(80)))
		wb.CreateSheet(String.Format("{0} {1}", "Turn Ratio", MDMessages.Combos(81)))

		Dim phaseA_CellStyle As ICellStyle = wb.CreateCellStyle()
		phaseA_CellStyle.FillForegroundColor = IndexedColors.LightTurquoise.Index
		phaseA_CellStyle.FillPattern = FillPattern.SolidForeground

		Dim phaseB_CellStyle As ICellStyle = wb.CreateCellStyle()
		phaseB_CellStyle.FillForegroundColor = IndexedColors.LightYellow.Index
		phaseB_CellStyle.FillPattern = FillPattern.SolidForeground

		Dim phaseC_CellStyle As ICellStyle = wb.CreateCellStyle()
		phaseC_CellStyle.FillForegroundColor = IndexedColors.LightGreen.Index
		phaseC_CellStyle.FillPattern = FillPattern.SolidForeground

		Dim isFirstSheetCreated As Boolean = False
		Dim isSecondSheetCreated As Boolean = False

		' Data rows start at zero-based row 6, below the header written by WriteSheetHeader, and
		' each sheet keeps its own row counter.
		Dim currentRowSheet1 As Integer = 6
		Dim currentRowSheet2 As Integer = 6

		For k = MD_STSPRO.PTRatio.GetLowerBound(0) To MD_STSPRO.PTRatio.GetUpperBound(0)

			With MD_STSPRO.PTRatio(k)
				'---- ADD WORKSHEET for each RATIO
				Dim currentRow As Integer = 0
				' The titles are computed for every record, but a sheet's header is written only
				' once, so each sheet shows the titles of the first record of its type.
				Dim sheetTitle As String = MD_STSPRO.GetPTRatioTypeDesc(.RatioType).ToUpper
				Dim sheetTitle2 As String = String.Empty
				Select Case .RatioType
					Case PT_RATIOTYPE.HV_LV_
						sheetTitle2 = String.Format("{0}-{1}-{2}", MD_STSPRO.GetGroupPrimaryDesc(.ptConfiguration.VectorGroup.Primary), MD_STSPRO.GetGroupPrimaryDesc(.ptConfiguration.VectorGroup.Secondary), .ptConfiguration.VectorGroup.NumberSecondary.ToString.Replace("_", String.Empty))
					Case PT_RATIOTYPE.HV_T_
						sheetTitle2 = String.Format("{0}-{1}-{2}", MD_STSPRO.GetGroupTertiaryDesc(.ptConfiguration.VectorGroup.Primary, .ptConfiguration.VectorGroup.Tertiary), MD_STSPRO.GetGroupPrimaryDesc(.ptConfiguration.VectorGroup.Secondary), .ptConfiguration.VectorGroup.NumberSecondary.ToString.Replace("_", String.Empty))
				End Select
				sheetTitle2 = sheetTitle2.ToUpper

				Dim Sheet As ISheet = Nothing
				If .RatioType = PT_RATIOTYPE.HV_LV_ Then
					Sheet = wb.GetSheetAt(0)
					currentRow = currentRowSheet1
					If Not isFirstSheetCreated Then
						WriteSheetHeader(Sheet, sheetTitle, sheetTitle2, phaseA_CellStyle, phaseB_CellStyle, phaseC_CellStyle)
						isFirstSheetCreated = True
					End If
				Else
					Sheet = wb.GetSheetAt(1)

					currentRow = currentRowSheet2
					If Not isSecondSheetCreated Then
						WriteSheetHeader(Sheet, sheetTitle, sheetTitle2, phaseA_CellStyle, phaseB_CellStyle, phaseC_CellStyle)
						isSecondSheetCreated = True
					End If
				End If
				' The scientific format with four decimals is built again for each record and
				' stored in the esponential field.
				Dim creationHelper As IDataFormat = wb.CreateDataFormat()
				esponential = wb.CreateCellStyle()
				esponential.DataFormat = creationHelper.GetFormat("0.0000E+00")


				'---- |Tap #|P.U.T. Rating KV|S.U.T. Rating kV|Nom.Ratio|Phase A| | | | | | | |Phase B| | | | | | | |Phase C| | | | | | |
				'---- | |  |  |         |V Prim|V Sec|I Prim|Fi I Prim|Fi V Sec|Ratio|Err100|V Prim|V Sec|I Prim|Fi I Prim|Fi V Sec|Ratio|Err100|V Prim|V Sec|I Prim|Fi I Prim|Fi V Sec|Ratio|Err100|
				If .Measures Is Nothing Then GoTo skipped

				' Column 0 holds the tap label, and columns 1 to 3 hold primary voltage, secondary
				' voltage and nominal ratio; CInt rounds the voltages to whole numbers, with
				' halves going to the even value, so 132.5 becomes 132.
				Dim sTap As String = GetTapFromWinding(MD_STSPRO.PTRatio(k))

				SetSheetCell(Sheet, currentRow, 0, sTap, False, Nothing)
				SetSheetCell(Sheet, currentRow, 1, CInt(MD_STSPRO.PTRatio(k).ptConfiguration.PrimaryVoltage), True, esponential)
				Sheet.SetColumnWidth(1, 5120)
				SetSheetCell(Sheet, currentRow, 2, CInt(MD_STSPRO.PTRatio(k).ptConfiguration.SecondaryVoltage), True, esponential)
				Sheet.SetColumnWidth(2, 5120)
				SetSheetCell(Sheet, currentRow, 3, MD_STSPRO.PTRatio(k).NomRatio, True, esponential)
				Sheet.SetColumnWidth(3, 5120)
				For j = .Measures.GetLowerBound(0) To .Measures.GetUpperBound(0)
					'---- Do for ALL PHASE
					phaseIdx = 0
					Dim phaseCellStyle As ICellStyle = Nothing
					' Each phase takes eight columns: A uses 4 to 11, B 12 to 19, C 20 to 27; for
					' example phase B's VPrim lands in column 4 + 8 = 12.
					Select Case .Measures(j).Phase
						Case PT_PHASE_.PHASE_A
							phaseIdx = 0
							phaseCellStyle = phaseA_CellStyle
						Case PT_PHASE_.PHASE_B
							phaseIdx = 8
							phaseCellStyle = phaseB_CellStyle
						Case PT_PHASE_.PHASE_C
							phaseIdx = 16
							phaseCellStyle = phaseC_CellStyle
					End Select

					' Executed measures get seven values, the first six in scientific format and
					' Err100 in the phase fill, plus the evaluation text; other measures get empty
					' filled cells so the phase block stays coloured.
					If .Measures(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
						'--- EXIST EXECUTED MEASURE
						SetSheetCell(Sheet, currentRow, 4 + phaseIdx, .Measures(j).VPrim, True, esponential)
						SetSheetCell(Sheet, currentRow, 5 + phaseIdx, .Measures(j).VSec, True, esponential)
						SetSheetCell(Sheet, currentRow, 6 + phaseIdx, .Measures(j).IPrim, True, esponential)
						SetSheetCell(Sheet, currentRow, 7 + phaseIdx, .Measures(j).FiIPrim, True, esponential)
						SetSheetCell(Sheet, currentRow, 8 + phaseIdx, .Measures(j).FiVSec, True, esponential)
						SetSheetCell(Sheet, currentRow, 9 + phaseIdx, .Measures(j).Ratio, True, esponential)
						SetSheetCell(Sheet, currentRow, 10 + phaseIdx, .Measures(j).Err100, True, phaseCellStyle)
						' UNDETERMINED_ writes an empty string; an evaluation value not listed
						' here leaves the cell unwritten.
						Select Case .Measures(j).Evaluation.evaluated
							Case EVALUATED_.OK_
								SetSheetCell(Sheet, currentRow, 11 + phaseIdx, MDMessages.ReportMessages(816), False, phaseCellStyle)
							Case EVALUATED_.MIDDLE_
								SetSheetCell(Sheet, currentRow, 11 + phaseIdx, MDMessages.ReportMessages(818), False, phaseCellStyle)
							Case EVALUATED_.KO_
								SetSheetCell(Sheet, currentRow, 11 + phaseIdx, MDMessages.ReportMessages(817), False, phaseCellStyle)
							Case EVALUATED_.UNDETERMINED_
								SetSheetCell(Sheet, currentRow, 11 + phaseIdx, String.Empty, False, phaseCellStyle)
						End Select
					Else
						'---- NOT EXECUTED, TRY TO GET EVALUATION
						SetSheetCell(Sheet, currentRow, 4 + phaseIdx, Nothing, False, phaseCellStyle)
						SetSheetCell(Sheet, currentRow, 5 + phaseIdx, Nothing, False, phaseCellStyle)
						SetSheetCell(Sheet, currentRow, 6 + phaseIdx, Nothing, False, phaseCellStyle)
						SetSheetCell(Sheet, currentRow, 7 + phaseIdx, Nothing, False, phaseCellStyle)
						SetSheetCell(Sheet, currentRow, 8 + phaseIdx, Nothing, False, phaseCellStyle)
						SetSheetCell(Sheet, currentRow, 9 + phaseIdx, Nothing, False, phaseCellStyle)
						SetSheetCell(Sheet, currentRow, 10 + phaseIdx, Nothing, False, phaseCellStyle)
						SetSheetCell(Sheet, currentRow, 11 + phaseIdx, String.Empty, False, phaseCellStyle)
					End If

					For idx As Integer = 4 + phaseIdx To 11 + phaseIdx
						Sheet.SetColumnWidth(idx, 5120)
					Next

				Next 'For j = 0 To .Measures.GetUpperBound(0)
				' The row advances only for records that have measures; a record whose Measures is
				' Nothing jumps to skipped and takes no row.
				currentRow += 1
skipped:

				' The shared counter is written back so the next record of the same type goes on
				' the following row.
				If .RatioType = PT_RATIOTYPE.HV_LV_ Then
					currentRowSheet1 = currentRow
				Else
					currentRowSheet2 = currentRow
				End If
			End With 'With MD_STSPRO.PTRatio
		Next 'For k

		' Sheet 1 is removed before sheet 0 because removing 0 first would shift the second sheet
		' down to index 0.
		If Not isSecondSheetCreated Then wb.RemoveSheetAt(1)
		If Not isFirstSheetCreated Then wb.RemoveSheetAt(0)

		Dim fileOutForTest As FileStream
		' File.Create replaces an existing file; the dialog's OverwritePrompt has already asked
		' the user about that.
		fileOutForTest = File.Create(SaveFileDialog.FileName)
		wb.Write(fileOutForTest)
		fileOutForTest.Close()

		MessageBox.Show(g_fMain.Translations.GetString("messageBox(35)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Information)

		GoTo done
err_Renamed:
		' GestError's result picks the recovery: 1 retries the failing statement, 2 resumes at the
		' one after it, and 0 or any other value goes to the cleanup below.
		nGestError = GestError(False)
		Select Case nGestError
			Case 1
				Resume
			Case 2
				Resume Next
			Case 0
				GoTo done
		End Select ' nGestError
done:
		' Reached on both normal and error exits, this pops the procedure name and restores the
		' arrow cursor set to wait before the build.
		Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)
		Cursor = Cursors.Arrow
	End Sub
End Class
