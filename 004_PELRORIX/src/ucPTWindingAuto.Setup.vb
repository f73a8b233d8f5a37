' Loads a test plan's data into a winding measurement control and shows it. Setting PlanTestIndex
' builds a key table of winding sides and taps from PT_MyData. It then clones the defaults into
' the working record m_DummyData, fills the controls and marks the control loaded again. Measure
' arrays become a DataTable bound to griMeasures. Each Sub pushes its name onto gcNomProc, sends
' runtime errors to GestError and pops the name at gest_fine.
Imports STSPrint
Imports STSPrint.MDDatabase

Partial Public Class ucPTWindingAuto
	Inherits System.Windows.Forms.UserControl

#Region " Public Properties "

	''' <summary>
	''' PlanTestIndex reads m_MyData to fill the key table, so assign this property before setting
	''' the plan index.
	''' </summary>
	Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
		Get
			Return m_MyData
		End Get
		Set(ByVal value As STSPrint.MDDatabase.structDatabase)
			m_MyData = value
		End Set
	End Property

	Public Property PlanTestIndex() As Integer
		Get
			Return m_TestPlanIndex
		End Get
		Set(ByVal value As Integer)
			' m_IsLoaded stays False while the key table, working record and controls are rebuilt,
			' and becomes True again only after every step below has run.
			m_IsLoaded = False
			' Set test plan index
			m_TestPlanIndex = value
			' Internal data initialization
			ReDim m_Keys(2, 49)
			' m_Keys was just redimensioned to 3 winding sides (0 to 2) by 50 tap slots (0 to 49),
			' all zero; FillKeysArray writes the keys of this plan test into it.
			m_MyData.FillKeysArray(PlanTest, m_Keys, m_LastSelectedWindingSide, m_LastSelectedTap)
			' Clone gives m_DummyData its own copy of the defaults record, so edits to it leave
			' the defaults untouched; CType is needed because Clone returns Object.
			m_DummyData = CType(defaults.def_PTWINDINGAUTO.Clone(), structures.struct_PT_WINDINGAUTO)
			ResetDummyData()
			' Fill UI with values from current DB
			FillControlValues()
			' Runs after FillControlValues, so protocol-based refreshing acts on controls that
			' already hold the new values.
			RefreshControlsByProtocol()
			m_IsLoaded = True
		End Set
	End Property

#End Region

#Region " Private Functions "

	''' <summary>
	''' Returns True if any tap slot of the side holds a key above zero. For example, if only
	''' m_Keys(1, 7) = 12 then side 1 is defined and sides 0 and 2 are not. A Nothing table or a
	''' side outside rows 0 to 2 gives False.
	''' </summary>
	Private Function CheckWindingSideIsDefined(ByVal WindingSide As structures.PT_WINDING_SIDE) As Boolean

		Dim iTap As Integer

		' Check winding side is defined
		If m_Keys Is Nothing Then Return False
		If WindingSide < CType(m_Keys.GetLowerBound(0), structures.PT_WINDING_SIDE) Then Return False
		If WindingSide > CType(m_Keys.GetUpperBound(0), structures.PT_WINDING_SIDE) Then Return False
		For iTap = m_Keys.GetLowerBound(1) To m_Keys.GetUpperBound(1)
			If m_Keys(WindingSide, iTap) > 0 Then Return True
		Next
		Return False

	End Function

	''' <summary>
	''' TapIdx is 1-based, so 1 checks column 0 and 50 checks column 49, while 0 or 51 give False.
	''' It is passed ByVal, so the decrement does not reach the caller.
	''' </summary>
	Private Function CheckTapNrIsDefined(ByVal WindingSide As structures.PT_WINDING_SIDE, ByVal TapIdx As Integer) As Boolean

		' Check winding side is defined
		If m_Keys Is Nothing Then Return False
		If WindingSide < CType(m_Keys.GetLowerBound(0), structures.PT_WINDING_SIDE) Then Return False
		If WindingSide > CType(m_Keys.GetUpperBound(0), structures.PT_WINDING_SIDE) Then Return False
		TapIdx -= 1
		If TapIdx < m_Keys.GetLowerBound(1) Then Return False
		If TapIdx > m_Keys.GetUpperBound(1) Then Return False

		Return m_Keys(WindingSide, TapIdx) > 0
	End Function

	Private Sub ConfigureTemperatureFields()

		gcNomProc.Add("ucPTWindingAuto:ConfigureTemperatureFields")
		' GestError decides the outcome: 1 retries the failing statement, 2 continues with the
		' next one, and any other value ends at gest_fine.
		On Error GoTo gest

		If m_DummyData.TempType = structures.TEMP_TYPE.CELSIUS_ Then
			txtTempAmbientTemp.PT_TxtMinValue = -40
			txtTempAmbientTemp.PT_TxtMaxValue = 100
			txtTempAmbientTemp.PT_TxtUnitsText = "°C"
			txtTempReferenceTemp.PT_TxtMinValue = -40
			txtTempReferenceTemp.PT_TxtMaxValue = 100
			txtTempReferenceTemp.PT_TxtUnitsText = "°C"
		Else
			' In Fahrenheit mode both fields keep the same -40 to 100 °C range, converted with
			' CelsiusToFahrenheit, so the accepted range does not depend on the unit shown.
			txtTempAmbientTemp.PT_TxtMinValue = CelsiusToFahrenheit(-40, 3)
			txtTempAmbientTemp.PT_TxtMaxValue = CelsiusToFahrenheit(100, 3)
			txtTempAmbientTemp.PT_TxtUnitsText = "°F"
			txtTempReferenceTemp.PT_TxtMinValue = CelsiusToFahrenheit(-40, 3)
			txtTempReferenceTemp.PT_TxtMaxValue = CelsiusToFahrenheit(100, 3)
			txtTempReferenceTemp.PT_TxtUnitsText = "°F"
		End If

		GoTo gest_fine

gest:     nGestError = GestError(False)
		If nGestError = 1 Then Resume
		If nGestError = 2 Then Resume Next
gest_fine:
		' Removes the last entry, which is the name this Sub added on entry.
		gcNomProc.Remove(gcNomProc.Count)

	End Sub

	Private Sub SetUserControlLayout()

		gcNomProc.Add("ucPTWindingAuto:SetUserControlLayout")
		On Error GoTo gest

		pnlGraphMeasures_0.Enabled = True

		cmbGraphYAxis.Enabled = True
		chkGraphA.Enabled = True
		chkGraphB.Enabled = True
		chkGraphC.Enabled = True

		GoTo gest_fine

gest:     nGestError = GestError(False)
		If nGestError = 1 Then Resume
		If nGestError = 2 Then Resume Next
gest_fine:
		gcNomProc.Remove(gcNomProc.Count)

	End Sub

	Private Sub FillControlValues()
		gcNomProc.Add("ucPTWindingAuto:FillControlValues")
		On Error GoTo gest

		' Fill general purpose controls
		UpdateUI(m_DummyData)

		' While the device state is RUNTEST, the tap check is skipped and only UpdateUI runs.
		If g_fMain.TCPProtocol.Device.State = ProtocolEnums.DeviceState.RUNTEST Then
			GoTo gest_fine
		Else
			' Winding side
			CheckTap()
		End If

		GoTo gest_fine

gest:     nGestError = GestError(False)
		If nGestError = 1 Then Resume
		If nGestError = 2 Then Resume Next
gest_fine:
		gcNomProc.Remove(gcNomProc.Count)

	End Sub

	''' <summary>
	''' Rebuilds the measures grid from scratch on every call. A Nothing array gives an empty table
	''' with all columns, so the grid is cleared.
	''' </summary>
	Private Sub LoadGridPTWindingMeasures(ByVal Measures As structures.struct_PTWinding_Measures())

		gcNomProc.Add("ucPTWindingAuto:LoadGridPTWindingMeasures")
		On Error GoTo gest

		Dim row As DataRow = Nothing
		Dim dt As New DataTable("PTWINDING_MEASURES")
		Dim iImgIdx As Integer
		Dim idx As Integer
		Dim dc As DataColumnCollection

		With dt
			.Rows.Clear()
			dc = .Columns
			dc.Clear()
			' The Object columns hold Bitmap images and the String columns hold already formatted
			' text.
			dc.Add("colMeasExecuted", System.Type.GetType("System.Object"))
			dc.Add("colMeasPhase", System.Type.GetType("System.String"))
			dc.Add("colMeasTestDir", System.Type.GetType("System.Object"))
			dc.Add("colMeasItest", System.Type.GetType("System.String"))
			dc.Add("colMeasIDC", System.Type.GetType("System.String"))
			dc.Add("colMeasVDC", System.Type.GetType("System.String"))
			dc.Add("colMeasTime", System.Type.GetType("System.String"))
			dc.Add("colMeasRmeas", System.Type.GetType("System.String"))
			dc.Add("colMeasRcomp", System.Type.GetType("System.String"))
			dc.Add("colMeasRnom", System.Type.GetType("System.String"))
			dc.Add("colMeasErrorR", System.Type.GetType("System.String"))
			dc.Add("colMeasDev100", System.Type.GetType("System.String"))
			dc.Add("colMeasRipple", System.Type.GetType("System.String"))
			dc.Add("colMeasSlope", System.Type.GetType("System.String"))
			dc.Add("colMeasEvaluated", System.Type.GetType("System.Object"))
			dc = Nothing
		End With

		' Validate measure table
		If Measures IsNot Nothing Then
			For iMeas As Integer = Measures.GetLowerBound(0) To Measures.GetUpperBound(0)
				row = dt.NewRow

				' Image column for execution status
				With Measures(iMeas)
					' The execution code is used as an image index only when it falls inside the
					' image list. For example, 5 with 3 images shows image 0.
					If (.Evaluate.execution >= 0) And (.Evaluate.execution < imgExecuted.Images.Count) Then iImgIdx = .Evaluate.execution Else iImgIdx = 0
					row("colMeasExecuted") = New Drawing.Bitmap(imgExecuted.Images.Item(iImgIdx))

					' Phase
					Select Case .Phase
						Case structures.PT_PHASE_.PHASE_A
							row("colMeasPhase") = "A"

						Case structures.PT_PHASE_.PHASE_B
							row("colMeasPhase") = "B"

						Case structures.PT_PHASE_.PHASE_C
							row("colMeasPhase") = "C"

					End Select

					' Image column for testdir
					If (.TestDir >= 0) And (.TestDir < imgTestDir.Images.Count) Then iImgIdx = .TestDir Else iImgIdx = 0
					' load current testdir value
					row("colMeasTestDir") = New Drawing.Bitmap(imgTestDir.Images.Item(iImgIdx))

					' Test current
					row("colMeasItest") = FormatValue(.Itest, " ", 3, True)

					' Only executed or executing measures show values and an evaluation image. Any
					' other row gets empty strings and evaluation image 0.
					If (.Evaluate.execution = structures.EXECUTION_.EXECUTED_) Or (.Evaluate.execution = structures.EXECUTION_.EXECUTING_) Then
						row("colMeasIDC") = FormatValue(.IDC, " ", 3, True)
						row("colMeasVDC") = FormatValue(.VDC, " ", 3, True)
						row("colMeasTime") = FormatValue(.Time, "", 1, True)
						row("colMeasRmeas") = FormatValue(.Rmeas, " ", 4, True)
						row("colMeasRcomp") = FormatValue(.Rcomp, " ", 4, True)
						row("colMeasRnom") = FormatValue(.Rnom, " ", 4, True)
						row("colMeasErrorR") = FormatValue(.ErrorR, "", 4, False)
						row("colMeasDev100") = FormatValue(.Dev100, "", 3, False)
						row("colMeasRipple") = FormatValue(.Ripple, "", 3, False)
						row("colMeasSlope") = FormatValue(.Slope, "", 3, False)

						If (.Evaluate.evaluated >= 0) And (.Evaluate.evaluated < imgEvaluated.Images.Count) Then iImgIdx = .Evaluate.evaluated Else iImgIdx = 0
						row("colMeasEvaluated") = New Drawing.Bitmap(imgEvaluated.Images.Item(iImgIdx))
					Else
						row("colMeasIDC") = ""
						row("colMeasVDC") = ""
						row("colMeasTime") = ""
						row("colMeasRmeas") = ""
						row("colMeasRcomp") = ""
						row("colMeasRnom") = ""
						row("colMeasErrorR") = ""
						row("colMeasDev100") = ""
						row("colMeasRipple") = ""
						row("colMeasSlope") = ""
						row("colMeasEvaluated") = New Drawing.Bitmap(imgEvaluated.Images.Item(0))
					End If

				End With

				dt.Rows.Add(row)

			Next
		End If

		With griMeasures
			' Locks resizing and sorting on the grid's current columns before the new table is
			' bound.
			For idx = 0 To .Columns.Count - 1
				.Columns(idx).Resizable = DataGridViewTriState.False
				.Columns(idx).SortMode = DataGridViewColumnSortMode.NotSortable
			Next

			.DataSource = dt
		End With

		' OLTC graphs are rebuilt only when the device level is not RUNNING. Each direction, Down
		' then Up, is initialized before it is loaded.
		If g_fMain.TCPProtocol.Device.Level = ProtocolEnums.DeviceLevel.RUNNING Then
			GoTo gest_fine
		Else
			' OLTC table 
			' ###++++++++++++++++++++++ OLTC management
			InitializeOLTCGraph(OLTCGraphTypes.Down)

			LoadOLCTGraph(OLTCGraphTypes.Down)


			InitializeOLTCGraph(OLTCGraphTypes.Up)
			LoadOLCTGraph(OLTCGraphTypes.Up)
		End If

		GoTo gest_fine

gest:     nGestError = GestError(False)
		If nGestError = 1 Then Resume
		If nGestError = 2 Then Resume Next
gest_fine:
		gcNomProc.Remove(gcNomProc.Count)

	End Sub

#End Region

End Class
