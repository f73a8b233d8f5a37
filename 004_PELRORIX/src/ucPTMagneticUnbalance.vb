' Edits and runs one magnetic-unbalance test of a PT test plan through a working copy,
' m_DummyData, of the stored test for the selected winding side. Setting PlanTestIndex, changing
' the winding side or using Add/Remove tap loads that copy from m_MyData or from defaults, then
' pushes it into the controls and the measures grid. SaveControlValues reads the controls back
' into the copy and, outside the running level, stores it in m_MyData before the owner form
' persists the database. Starting a test hands the TCP protocol a separate database holding the
' copy; DeviceValuesCallback merges the device's records into m_MyData by winding side and chooses
' which test to show. m_IsLoaded stays False while code sets controls, so the winding-side handler
' ignores those changes.
Option Compare Text

Imports STSPrint.structures
Imports ProtocolEnums

Public Class ucPTMagneticUnbalance
   ''' <summary>
   ''' Guard flag: False while controls are being filled programmatically, so
   ''' cmbWindingSide_SelectedIndexChanged returns without reloading. UpdateUI sets it True at its
   ''' own end.
   ''' </summary>
   Private m_IsLoaded As Boolean
   ''' <summary>
   ''' Whole database structure: test plan, PT headers and every stored magnetic-unbalance test. It
   ''' is read and changed here and handed to the owner form to persist.
   ''' </summary>
   Private m_MyData As STSPrint.MDDatabase.structDatabase
   Private m_PT_MagneticUnbalance() As STSPrint.structures.struct_PT_MAGNETICUNBALANCE
   ''' <summary>
   ''' Working copy of the test for the selected winding side. The controls edit it, and it only
   ''' reaches m_MyData through SaveTest in SaveControlValues. It is always replaced with Clone
   ''' results, so edits do not touch the stored record directly.
   ''' </summary>
   Private m_DummyData As STSPrint.structures.struct_PT_MAGNETICUNBALANCE
   ''' <summary>
   ''' Index into m_MyData.PT_TestPlan, read through PlanTest. It starts at 0 until PlanTestIndex is
   ''' set.
   ''' </summary>
   Private m_TestPlanIndex As Integer
   ''' <summary>
   ''' Winding side the user picked. UpdateUI also uses it directly as the combo's SelectedIndex, so
   ''' its enum values double as combo positions.
   ''' </summary>
   Private m_LastSelectedWindingSide As STSPrint.structures.PT_WINDING_SIDE
   Private m_FormResult As FrmResult

   ''' <summary>
   ''' Must be assigned before Init or PlanTestIndex, because both read the database through
   ''' m_MyData.
   ''' </summary>
   Friend Property PT_MyData() As STSPrint.MDDatabase.structDatabase
      Get
         Return m_MyData
      End Get
      Set(ByVal value As STSPrint.MDDatabase.structDatabase)
         m_MyData = value
      End Set
   End Property

	''' <summary>
	''' Translates control captions while m_IsLoaded is False, so any combo selection change caused
	''' by the translation is ignored.
	''' </summary>
	Private Sub ucPTMagneticUnbalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Pushes a procedure name onto gcNomProc; EXIT_SUB pops it again, so the list traces the
		' current call chain.
		Utilities.gcNomProc.Add("ucPTMagneticUnbalance:ucPTMagneticUnbalance_Load")
		On Error GoTo ERR_FORM_LOAD
		'------------------------------------------------------------------------

		m_IsLoaded = False
		g_fMain.Translations.TranslateControls(Name, Me)
		m_IsLoaded = True
		GoTo EXIT_SUB
		'------------------------------------------------------------------------
ERR_FORM_LOAD:
		' GestError decides recovery: 1 re-runs the failing statement, 2 continues after it, and 0
		' falls through to EXIT_SUB.
		nGestError = Utilities.GestError(False)
		Select Case nGestError
			Case 1
				Resume
			Case 2
				Resume Next
			Case 0
		End Select
EXIT_SUB:
		' Removes the entry at position Count. That is the one pushed on entry only when every
		' nested procedure popped its own entry.
		gcNomProc.Remove(Utilities.gcNomProc.Count)
	End Sub

	''' <summary>
	''' Shows m_DummyData in the controls. Tap buttons are only recomputed outside the running
	''' level; during a run, RefreshControlsByProtocol sets them instead.
	''' </summary>
	Private Sub FillControlValues()
		Utilities.gcNomProc.Add("ucPTMagneticUnbalance:FillControlValues")
		On Error GoTo ERR_MODULE
		'------------------------------------------------------------------------

      UpdateUI(m_DummyData)

      If Not IsRunningLevel Then
         CheckTap()
      End If

      GoTo EXIT_SUB
      '------------------------------------------------------------------------
ERR_MODULE:
      nGestError = Utilities.GestError(False)
      Select Case nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
EXIT_SUB:
      gcNomProc.Remove(Utilities.gcNomProc.Count)

   End Sub

   Property Owner() As FrmResult
      Get
         Owner = m_FormResult
      End Get
      Set(ByVal Value As FrmResult)
         m_FormResult = Value
      End Set
   End Property

   ''' <summary>
   ''' Sets the owner and prepares the first working copy. PT_MyData must already be set, and
   ''' PlanTest reads plan entry m_TestPlanIndex (0 until PlanTestIndex is set), so that entry must
   ''' exist.
   ''' </summary>
   Sub Init(ByVal FormParent As Object)
      ' FormParent is converted to FrmResult on assignment; an object of any other type raises an
      ' InvalidCastException here.
      Owner = FormParent
      ' A new plan row has no stored test yet; the device callback walks the array.
      If m_MyData.PT_MagneticUnbalance Is Nothing Then m_MyData.PT_MagneticUnbalance = New STSPrint.structures.struct_PT_MAGNETICUNBALANCE() {}
      ResetDummyData()
   End Sub

   ''' <summary>
   ''' Reloads m_DummyData for m_LastSelectedWindingSide from the stored tests. If none is stored,
   ''' it starts from defaults and keeps frequency, voltage and range only when the old copy was on
   ''' the same side. Example: on HV with TestV 100 and no stored test, Remove tap keeps TestV 100.
   ''' Switching the combo from HV to LV gives pure defaults, because the old copy's side (HV)
   ''' differs from the new selection (LV).
   ''' </summary>
   Private Sub ResetDummyData()
      Dim DummyWindingSide As Object
      Dim actualData As STSPrint.structures.struct_PT_MAGNETICUNBALANCE
      Dim findTest As Boolean

      ' Snapshot of the current copy taken before it is overwritten, so its test values can be
      ' carried over below.
      actualData = CType(m_DummyData.Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)

      ' Side the old copy belongs to, compared with the new selection further down.
      DummyWindingSide = m_DummyData.WindingSide
      ' findTest is read below as whether a stored test exists for this plan entry and side.
      Dim dataTest As STSPrint.structures.struct_PT_MAGNETICUNBALANCE = _
        CType(m_MyData.GetTestByWindingSide(PlanTest, m_LastSelectedWindingSide, findTest), STSPrint.structures.struct_PT_MAGNETICUNBALANCE)

      m_DummyData = CType(dataTest.Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)

      If Not findTest Then
         ' No stored test, so start again from the default record.
         m_DummyData = CType(defaults.def_PTMAGNETICUNBALANCE.Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)

         If DummyWindingSide = m_LastSelectedWindingSide Then
            'The previous saved data are retrieved
            m_DummyData.TestFrequency = actualData.TestFrequency
            m_DummyData.TestV = actualData.TestV
            m_DummyData.TestRange = actualData.TestRange

            ' Each measure is rebuilt holding only the carried-over voltage and frequency, so the
            ' grid shows the kept values with no results.
            For i As Object = 0 To m_DummyData.Measures.GetUpperBound(0)
               m_DummyData.Measures(CInt(i)) = New struct_PT_MAGNETICUNBALANCE_measures With {.testvoltage = m_DummyData.TestV, .testfrequency = m_DummyData.TestFrequency}
            Next
         End If

         ' PT configuration comes from the first PT header, so PT_Header must hold at least one
         ' entry; this procedure has no error handler.
         m_DummyData.ptConfiguration = m_MyData.PT_Header(0).PtConfiguration
      End If
   End Sub

   ''' <summary>
   ''' Controls go to m_DummyData, then into m_MyData (outside the running level), then the owner
   ''' persists the whole database.
   ''' </summary>
   Public Sub Save()
      SaveControlValues()
      Owner.Save(m_MyData)
   End Sub

   ''' <summary>
   ''' Same control-to-database path as Save, but the owner is asked for its narrower save of the
   ''' current change.
   ''' </summary>
   Public Sub SaveOnlyCurrentChange()
      SaveControlValues()
      Owner.SaveOnlyCurrentChange(m_MyData)
   End Sub

   Private Sub cmbWindingSide_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWindingSide.SelectedIndexChanged
      If Not m_IsLoaded Then Exit Sub
      ' The new side must be set before ResetDummyData, which reads m_LastSelectedWindingSide to
      ' choose the stored test.
      m_LastSelectedWindingSide = Combos.GetOutputWindingSide(CType(sender, DPFormLibraryNS.FlatComboBox).SelectedIndex)
      ResetDummyData()
      FillControlValues()
   End Sub

   ''' <summary>
   ''' Writes every control from Item with m_IsLoaded False, so the combo assignment below does not
   ''' reload data. Assigning Checked on the check boxes and radios raises their CheckedChanged
   ''' handlers, which copy the value back into m_DummyData and call UpdateUI again. Every caller
   ''' here passes m_DummyData.
   ''' </summary>
   Public Sub UpdateUI(ByRef Item As STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
      m_IsLoaded = False

      ' Elements 0, 1 and 2 label the R, S and T terminals in the user's chosen phase notation.
      Dim StrPhaseArr() As String = Combos.GetComboPhaseNotationDesc(IniMngr.g_EnvironmentPref.SW_PhaseNotation)
      lblHV_R.Text = StrPhaseArr(0)
      lblHV_S.Text = StrPhaseArr(1)
      lblHV_T.Text = StrPhaseArr(2)

      ' The winding-side entries depend on the PT configuration, so the list is rebuilt before a
      ' selection is made.
      Combos.LoadComboWindingSide(cmbWindingSide, Item.ptConfiguration)

      cmbWindingSide.SelectedIndex = m_LastSelectedWindingSide
      ' Writes m_DummyData rather than Item. PrepareForm reads Item.WindingSide, so the two agree
      ' only because callers pass m_DummyData.
      m_DummyData.WindingSide = m_LastSelectedWindingSide

      'turn ratio in m_DummyData, is the same for all the winding sides
      chkSetUnbalance.Checked = Item.SetUnbalance
      txtUnbalance.Visible = Item.SetUnbalance
      Utilities.SetTextBoxValue(txtUnbalance, Item.NomUnbalance, String.Empty, False)

      chkSTCS.Checked = Item.STCSPresent

      ' The range list is reloaded for this module before the stored TestRange is selected in it.
      Combos.LoadComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_MAGNETICUNBALANCE, m_MyData)
      Combos.SetComboOutputsHIGHIAC(cmbTestRange, structures.MODULE_ID.PT_MAGNETICUNBALANCE, Item.TestRange, m_MyData)

      Utilities.SetTextBoxValue(txtTestVoltage, Item.TestV, "V", True)
      Utilities.SetTextBoxValue(txtTestFrequency, Item.TestFrequency, "Hz", True)

      ' Test 1, 2 and 3 map to FIRST_, SECOND_ and THIRD_. Measure 1 and 2 reuse the
      ' first two members of the same enum.
      radioTest1.Checked = IIf(Item.TestType = PTMAGNETICUNBALANCE_TYPE.FIRST_, True, False)
      radioTest2.Checked = IIf(Item.TestType = PTMAGNETICUNBALANCE_TYPE.SECOND_, True, False)
      radioTest3.Checked = IIf(Item.TestType = PTMAGNETICUNBALANCE_TYPE.THIRD_, True, False)

      ' Measure 1 and 2 use FIRST_ and SECOND_, as the existing comment above describes.
      radioMeasure1.Checked = IIf(Item.MeasureType = PTMAGNETICUNBALANCE_TYPE.FIRST_, True, False)
      radioMeasure2.Checked = IIf(Item.MeasureType = PTMAGNETICUNBALANCE_TYPE.SECOND_, True, False)

      ' Diagram placement needs WindingSide, vector group, TestType and MeasureType to be current.
      PrepareForm(Item)

      LoadGridPTMagneticUnbalance(Item.Measures)

      m_IsLoaded = True
   End Sub

   ''' <summary>
   ''' Decides whether the neutral terminal is drawn, from the tested winding and its vector group.
   ''' Then it places the generator and meter images over the R, S or T terminal picture by test
   ''' type and measure type. Example: HV with a YN primary, Test 2, Measure 1 puts UnbalanceGen2
   ''' over S and UnbalanceMeas3 over R. Without N, Test 3 with Measure 2 puts UnbalanceGen2 over R
   ''' and UnbalanceMeas1 over S.
   ''' </summary>
   Private Sub PrepareForm(ByRef Item As STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
      ' Stays False when the winding side or vector group matches no case below, which selects the
      ' no-neutral layouts.
      Dim useN As Boolean = False
      Select Case Item.WindingSide
         Case structures.PT_WINDING_SIDE.HV_
            'For a delta primary there is no N
            Select Case Item.ptConfiguration.VectorGroup.Primary
               Case STSPrint.Combos.GROUP_PRIMARY_.D_, STSPrint.Combos.GROUP_PRIMARY_.Y_
                  lblHV_N.Visible = False
                  pctHV_N.Visible = False
                  useN = False
               Case STSPrint.Combos.GROUP_PRIMARY_.YN_
                  lblHV_N.Visible = True
                  pctHV_N.Visible = True
                  useN = True
            End Select
         Case structures.PT_WINDING_SIDE.LV_
            'secondary is start, so for delta and ungrounded star it's not present the N connection
            'For a delta secondary there is no N. Can be a single phase transformer with grounded star secondary,
            'this is the only case where N is present.
            Select Case Item.ptConfiguration.VectorGroup.Secondary
               Case STSPrint.Combos.GROUP_SECONDARY_.d_, STSPrint.Combos.GROUP_SECONDARY_.y_, STSPrint.Combos.GROUP_SECONDARY_.z_
                  lblHV_N.Visible = False
                  pctHV_N.Visible = False
                  useN = False
               Case STSPrint.Combos.GROUP_SECONDARY_.yn_, STSPrint.Combos.GROUP_SECONDARY_.zn_
                  lblHV_N.Visible = True
                  pctHV_N.Visible = True
                  useN = True
            End Select
      End Select

      ' Both images stay hidden while they are repositioned and are shown again at the end.
      picGen.Visible = False
      picMeas.Visible = False
      If useN Then
         Select Case Item.TestType
            Case PTMAGNETICUNBALANCE_TYPE.FIRST_
               'Test 1
               picGen.Left = pctHV_R.Left
               picGen.Image = My.Resources.UnbalanceGen3
               Select Case Item.MeasureType
                  Case PTMAGNETICUNBALANCE_TYPE.FIRST_
                     'measure 1
                     picMeas.Left = pctHV_S.Left
                     picMeas.Image = My.Resources.UnbalanceMeas2
                  Case PTMAGNETICUNBALANCE_TYPE.SECOND_
                     'measure 2
                     picMeas.Left = pctHV_T.Left
                     picMeas.Image = My.Resources.UnbalanceMeas1
               End Select
            Case PTMAGNETICUNBALANCE_TYPE.SECOND_
               'Test 2
               picGen.Left = pctHV_S.Left
               picGen.Image = My.Resources.UnbalanceGen2
               Select Case Item.MeasureType
                  Case PTMAGNETICUNBALANCE_TYPE.FIRST_
                     'measure 1
                     picMeas.Left = pctHV_R.Left
                     picMeas.Image = My.Resources.UnbalanceMeas3
                  Case PTMAGNETICUNBALANCE_TYPE.SECOND_
                     'measure 2
                     picMeas.Left = pctHV_T.Left
                     picMeas.Image = My.Resources.UnbalanceMeas1
               End Select
            Case PTMAGNETICUNBALANCE_TYPE.THIRD_
               'Test 3
               picGen.Left = pctHV_T.Left
               picGen.Image = My.Resources.UnbalanceGen1
               Select Case Item.MeasureType
                  Case PTMAGNETICUNBALANCE_TYPE.FIRST_
                     'measure 1
                     picMeas.Left = pctHV_R.Left
                     picMeas.Image = My.Resources.UnbalanceMeas3
                  Case PTMAGNETICUNBALANCE_TYPE.SECOND_
                     'measure 2
                     picMeas.Left = pctHV_S.Left
                     picMeas.Image = My.Resources.UnbalanceMeas2
               End Select
            Case Else

         End Select
      Else
         'N is not present
         Select Case Item.TestType
            Case PTMAGNETICUNBALANCE_TYPE.FIRST_
               'Test 1
               picGen.Left = pctHV_R.Left
               picGen.Image = My.Resources.UnbalanceGen1
               Select Case Item.MeasureType
                  Case PTMAGNETICUNBALANCE_TYPE.FIRST_
                     'measure 1
                     picMeas.Left = pctHV_S.Left
                     picMeas.Image = My.Resources.UnbalanceMeas1
                  Case PTMAGNETICUNBALANCE_TYPE.SECOND_
                     'measure 2
                     picMeas.Left = pctHV_R.Left
                     picMeas.Image = My.Resources.UnbalanceMeas2
               End Select
            Case PTMAGNETICUNBALANCE_TYPE.SECOND_
               'Test 2
               picGen.Left = pctHV_S.Left
               picGen.Image = My.Resources.UnbalanceGen1
               Select Case Item.MeasureType
                  Case PTMAGNETICUNBALANCE_TYPE.FIRST_
                     'measure 1
                     picMeas.Left = pctHV_R.Left
                     picMeas.Image = My.Resources.UnbalanceMeas1
                  Case PTMAGNETICUNBALANCE_TYPE.SECOND_
                     'measure 2
                     picMeas.Left = pctHV_R.Left
                     picMeas.Image = My.Resources.UnbalanceMeas2
               End Select
            Case PTMAGNETICUNBALANCE_TYPE.THIRD_
               'Test 3
               picGen.Left = pctHV_R.Left
               picGen.Image = My.Resources.UnbalanceGen2
               Select Case Item.MeasureType
                  Case PTMAGNETICUNBALANCE_TYPE.FIRST_
                     'measure 1
                     picMeas.Left = pctHV_R.Left
                     picMeas.Image = My.Resources.UnbalanceMeas1
                  Case PTMAGNETICUNBALANCE_TYPE.SECOND_
                     'measure 2
                     picMeas.Left = pctHV_S.Left
                     picMeas.Image = My.Resources.UnbalanceMeas1
               End Select
            Case Else

         End Select
      End If

      ' Each picture box is sized to its image so it covers just its terminal area.
      picGen.Width = picGen.Image.Width
      picMeas.Width = picMeas.Image.Width

      picGen.Visible = True
      picMeas.Visible = True

   End Sub

   ''' <summary>
   ''' Builds a new DataTable with one row per measure and binds it to griMeasures. Status values
   ''' outside an image list's range fall back to image 0. Example: an execution of 7 with four
   ''' images shows image 0. Run columns are blank unless that run is EXECUTED_ or EXECUTING_.
   ''' </summary>
   Private Sub LoadGridPTMagneticUnbalance(ByVal Measures() As STSPrint.structures.struct_PT_MAGNETICUNBALANCE_measures)
      Utilities.gcNomProc.Add("ucPTMagneticUnbalance:LoadGridPTMagneticUnbalance")
      On Error GoTo ERR_MODULE
      '------------------------------------------------------------------------
      Dim idx As Integer
      Dim prevImageIndex As Integer
      Dim row As DataRow = Nothing
      Dim dt As New DataTable("PTMAGNETICUNBALANCE_MEASURES")

      dt.Rows.Clear()
      With dt.Columns
         .Clear()
         .Add("colNumber", Type.GetType("System.String"))
         .Add("colExecution1", Type.GetType("System.Object"))
         .Add("colExecution2", Type.GetType("System.Object"))
         .Add("colTestVoltage", Type.GetType("System.String"))
         .Add("colTestFrequency", Type.GetType("System.String"))
         .Add("colMeasureVTest1", Type.GetType("System.String"))
         .Add("colMeasureVTest2", Type.GetType("System.String"))
         .Add("colMeasV1", Type.GetType("System.String"))
         .Add("colMeasV2", Type.GetType("System.String"))
         .Add("colMeasV1Unbalance", Type.GetType("System.String"))
         .Add("colMeasV2Unbalance", Type.GetType("System.String"))
         .Add("colUnbalance", Type.GetType("System.String"))
         .Add("colUnbalance100", Type.GetType("System.String"))
         .Add("colEvaluated", Type.GetType("System.Object"))
      End With

      ' A Nothing array yields a table with columns and no rows, so the grid is emptied.
      If Measures Is Nothing = False Then
         For i As Integer = Measures.GetLowerBound(0) To Measures.GetUpperBound(0)
            row = dt.NewRow
            With Measures(i)
               ' Row labels are one-based: index 0 is shown as row 1.
               row.Item("colNumber") = "#" & Utilities.FormatValue(i + 1, " ", 0, True)
               ' Guards the image list index; And evaluates both sides, which is harmless for
               ' these integer tests.
               If .execution1.execution >= 0 And .execution1.execution < imgExecuted.Images.Count Then
                  prevImageIndex = .execution1.execution
               Else
                  prevImageIndex = 0
               End If
               ' Each cell gets its own Bitmap built from the image-list image.
               row.Item("colExecution1") = New Bitmap(imgExecuted.Images.Item(prevImageIndex))

               If .execution2.execution >= 0 And .execution2.execution < imgExecuted.Images.Count Then
                  prevImageIndex = .execution2.execution
               Else
                  prevImageIndex = 0
               End If
               row.Item("colExecution2") = New Bitmap(imgExecuted.Images.Item(prevImageIndex))

               row.Item("colTestVoltage") = Utilities.FormatValue(.testvoltage, " ", 1, True)
               row.Item("colTestFrequency") = Utilities.FormatValue(.testfrequency, " ", 1, True)

               If .execution1.execution = EXECUTION_.EXECUTED_ Or .execution1.execution = EXECUTION_.EXECUTING_ Then
                  row.Item("colMeasureVTest1") = Utilities.FormatValue(.measvtest1, " ", 3, True)
                  row.Item("colMeasV1") = Utilities.FormatValue(.measv1, " ", 3, True)
                  row.Item("colMeasV1Unbalance") = Utilities.FormatValue(.measv1unbalance, " ", 3, True)
               Else
                  row.Item("colMeasureVTest1") = ""
                  row.Item("colMeasV1") = ""
                  row.Item("colMeasV1Unbalance") = ""
               End If

               If .execution2.execution = EXECUTION_.EXECUTED_ Or .execution2.execution = EXECUTION_.EXECUTING_ Then
                  row.Item("colMeasureVTest2") = Utilities.FormatValue(.measvtest2, " ", 3, True)
                  row.Item("colMeasV2") = Utilities.FormatValue(.measv2, " ", 3, True)
                  row.Item("colMeasV2Unbalance") = Utilities.FormatValue(.measv2unbalance, " ", 3, True)
               Else
                  row.Item("colMeasureVTest2") = ""
                  row.Item("colMeasV2") = ""
                  row.Item("colMeasV2Unbalance") = ""
               End If

               ' Unbalance and the evaluation icon appear only when at least one run has shown
               ' values. Otherwise image 0 of imgEvaluated is used.
               If row.Item("colMeasV1Unbalance") = "" And row.Item("colMeasV2Unbalance") = "" Then
                  row.Item("colUnbalance") = ""
                  row.Item("colUnbalance100") = ""
                  row.Item("colEvaluated") = New Bitmap(imgEvaluated.Images.Item(0))
               Else
                  row.Item("colUnbalance") = Utilities.FormatValue(.unbalance, " ", 3, True)
                  row.Item("colUnbalance100") = Utilities.FormatValue(.unbalance100, " ", 3, True)
                  If .evaluation.evaluated >= 0 And .evaluation.evaluated < imgEvaluated.Images.Count Then
                     prevImageIndex = .evaluation.evaluated
                  Else
                     prevImageIndex = 0
                  End If
                  row.Item("colEvaluated") = New Bitmap(imgEvaluated.Images.Item(prevImageIndex))
               End If
            End With

            dt.Rows.Add(row)
         Next i
      End If

      ' Locks size and sorting on the columns the grid already has, before the new table is bound.
      With griMeasures
         For idx = 0 To .Columns.Count - 1
            .Columns(idx).Resizable = DataGridViewTriState.False
            .Columns(idx).SortMode = DataGridViewColumnSortMode.NotSortable
         Next
         .DataSource = dt
      End With
      GoTo EXIT_SUB
      '------------------------------------------------------------------------
ERR_MODULE:
      nGestError = Utilities.GestError(False)
      Select Case nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
EXIT_SUB:
      gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub

   ''' <summary>
   ''' Copies control values into Item. Test and measure types are written as 0, 1, 2 in radio
   ''' order; when no radio in a group is checked, the earlier value is kept.
   ''' </summary>
   Private Sub SaveValues(ByRef Item As STSPrint.structures.struct_PT_MAGNETICUNBALANCE)

      If IsNothing(m_MyData.PT_Header) Then
         Item.WindingSide = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)
      Else
         Item.WindingSide = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)
      End If

      Item.SetUnbalance = chkSetUnbalance.Checked

      Item.NomUnbalance = txtUnbalance.PT_TxtValue
      Item.STCSPresent = chkSTCS.Checked

      ' The range is read back through the combo index, mirroring how UpdateUI selected it.
      Item.TestRange = Combos.GetOutputHIGHIAC(cmbTestRange.SelectedIndex, structures.MODULE_ID.PT_MAGNETICUNBALANCE, m_MyData)
      Item.TestV = txtTestVoltage.PT_TxtValue
      Item.TestFrequency = txtTestFrequency.PT_TxtValue

      If radioTest1.Checked Then Item.TestType = 0
      If radioTest2.Checked Then Item.TestType = 1
      If radioTest3.Checked Then Item.TestType = 2

      If radioMeasure1.Checked Then Item.MeasureType = 0
      If radioMeasure2.Checked Then Item.MeasureType = 1

   End Sub

   ''' <summary>
   ''' At the running level only the working copy is updated; m_MyData is written only outside it,
   ''' under the plan's test type.
   ''' </summary>
   Private Sub SaveControlValues()
      Utilities.gcNomProc.Add("ucPTMagneticUnbalance:SaveControlValues")
      On Error GoTo ERR_MODULE
      '------------------------------------------------------------------------

      SaveValues(m_DummyData)
      If Not IsRunningLevel Then m_MyData.SaveTest(PlanTest.testtype, m_DummyData)
      GoTo EXIT_SUB
      '------------------------------------------------------------------------
ERR_MODULE:
      nGestError = Utilities.GestError(False)
      Select Case nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
EXIT_SUB:
      gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub

   ''' <summary>
   ''' Exactly one of Add and Remove is enabled: Remove when a stored test exists for the selected
   ''' side in this plan, Add otherwise.
   ''' </summary>
   Public Sub CheckTap()
      If GetTestIndex() <> -1 Then
         btnAddTap.Enabled = False
         btnRemoveTap.Enabled = True
      Else
         btnAddTap.Enabled = True
         btnRemoveTap.Enabled = False
      End If
   End Sub

   ''' <summary>
   ''' Linear search for a stored test on the selected side. When no element matches, the For
   ''' counter ends one past the upper bound, which the check below turns into -1. Example: an empty
   ''' array (bounds 0 and -1) leaves testIndex at 0, which is above -1, giving -1. The result is
   ''' also -1 when the working copy's OrdinalKey is not in the plan.
   ''' </summary>
   Private Function GetTestIndex() As Integer

      Dim testIndex As Integer
		Try
			For testIndex = m_MyData.PT_MagneticUnbalance.GetLowerBound(0) To m_MyData.PT_MagneticUnbalance.GetUpperBound(0)
				If m_MyData.PT_MagneticUnbalance(testIndex).WindingSide = m_LastSelectedWindingSide Then
					Exit For
				End If
			Next
			If testIndex > m_MyData.PT_MagneticUnbalance.GetUpperBound(0) Or Not PlanTest.ContainsOrdinalKey(m_DummyData.OrdinalKey) Then
				testIndex = -1
			End If
			Return testIndex

		Catch ex As Exception
			' A Nothing array raises here; after reporting, the caller gets -1.
			g_fMain.ManageInternalError(ex)
			Return -1
		End Try

   End Function

   ''' <summary>
   ''' Start, Stop, Evaluate and Clear are shown only with a valid base license. Later calls such as
   ''' CheckEvaluateClear can change Evaluate and Clear visibility again.
   ''' </summary>
   Private Sub CheckLicense()
      Utilities.gcNomProc.Add("ucPTMagneticUnbalance:CheckLicense")
      On Error GoTo ERR_MODULE
      '------------------------------------------------------------------------

      btnStart.Visible = g_fMain.isBaseLicenseValid
      btnStop.Visible = g_fMain.isBaseLicenseValid
      btnEvaluate.Visible = g_fMain.isBaseLicenseValid
      btnClear.Visible = g_fMain.isBaseLicenseValid

      GoTo EXIT_SUB
      '------------------------------------------------------------------------
ERR_MODULE:
      nGestError = Utilities.GestError(False)
      Select Case nGestError
         Case 1
            Resume
         Case 2
            Resume Next
         Case 0
      End Select
EXIT_SUB:
      gcNomProc.Remove(Utilities.gcNomProc.Count)
   End Sub

   Public Property PlanTestIndex() As Integer
      Set(ByVal value As Integer)
         ' The copy is reset to defaults first, so ResetDummyData cannot carry the previous plan
         ' entry's voltage, frequency or range into the new one. The index must be stored before
         ' ResetDummyData, because PlanTest reads it.
         m_IsLoaded = False
         m_TestPlanIndex = value
         m_DummyData = CType(defaults.def_PTMAGNETICUNBALANCE.Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
         ResetDummyData()
         FillControlValues()
         RefreshControlsByProtocol()
         m_IsLoaded = True
      End Set
      Get
         Return m_TestPlanIndex
      End Get
   End Property

   ''' <summary>
   ''' No bounds check: PlanTestIndex must address an existing plan entry.
   ''' </summary>
   ReadOnly Property PlanTest() As STSPrint.structures.struct_Testplan
      Get
         Return m_MyData.PT_TestPlan(PlanTestIndex)
      End Get
   End Property

   ''' <summary>
   ''' Queried from the device on every call; True only when the device level is RUNNING.
   ''' </summary>
   Public ReadOnly Property IsRunningLevel() As Boolean
      Get
         'in running level test values have not to be modify
         Return g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING
      End Get
   End Property

   ''' <summary>
   ''' Shadows hides the base Refresh. A call through a Control-typed reference runs the base method
   ''' and does not redraw the data.
   ''' </summary>
   Public Shadows Sub Refresh()
      UpdateUI(m_DummyData)
      MyBase.Refresh()
   End Sub

   Private Sub DisableAllButton()
      Try
         btnStart.Enabled = False
         btnStop.Enabled = False
         btnAddTap.Enabled = False
         btnRemoveTap.Enabled = False
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   ''' <summary>
   ''' Without remote control the body stays editable and Start and Stop are disabled. Otherwise
   ''' state and level decide. IDLE allows Start; NOT_CONNECTED only updates the tap buttons;
   ''' RUNTEST disables taps and hides Evaluate and Clear. Among the RUNTEST levels, only TYPE locks
   ''' the body controls.
   ''' </summary>
   Public Sub RefreshControlsByProtocol()
      Try
         'check license
         CheckLicense()
         If Not g_fMain.RemoteControl Then
            UcFlash1.IsFlashOn = False
            btnStart.Enabled = False
            btnStop.Enabled = False
            EnableBodyControl(True)
            CheckTap()
            Exit Sub
         End If

         Select Case g_fMain.TCPProtocol.Device.State
            Case DeviceState.IDLE
               UcFlash1.IsFlashOn = False
               btnStart.Enabled = True
               btnStop.Enabled = False
               EnableBodyControl(True)
               CheckTap()
            Case DeviceState.NOT_CONNECTED
               CheckTap()
            Case DeviceState.RUNTEST
               btnAddTap.Enabled = False
               btnRemoveTap.Enabled = False
               btnClear.Visible = False
               btnEvaluate.Visible = False
               Select Case g_fMain.TCPProtocol.Device.Level
                  Case DeviceLevel.START
                     UcFlash1.IsFlashOn = False
                     btnStart.Enabled = False
                     btnStop.Enabled = False
                  Case DeviceLevel.RUNNING
                     UcFlash1.IsFlashOn = True
                     btnStart.Enabled = False
                     ' During a run, Stop is enabled only while the device reports its run-test
                     ' button pressed.
                     If g_fMain.TCPProtocol.Device.IsRunTestPressed Then
                        btnStop.Enabled = True
                     Else
                        btnStop.Enabled = False
                     End If
                  Case DeviceLevel.RUNTEST
                     UcFlash1.IsFlashOn = False
                     btnStart.Enabled = False
                     btnStop.Enabled = False
                  Case DeviceLevel.TEST
                     UcFlash1.IsFlashOn = False
                     btnStart.Enabled = False
                     btnStop.Enabled = False
                  Case DeviceLevel.TYPE
                     UcFlash1.IsFlashOn = False
                     btnStart.Enabled = False
                     btnStop.Enabled = False
                     EnableBodyControl(False)
               End Select
         End Select
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try

   End Sub

   ''' <summary>
   ''' Ends with CheckEvaluateClear, so Evaluate and Clear follow the current grid row. Exceptions
   ''' here are swallowed without a report.
   ''' </summary>
   Private Sub EnableBodyControl(ByVal enable As Boolean)
      Try
         gboNominal.Enabled = enable
         txtTestFrequency.Enabled = enable
         txtTestVoltage.Enabled = enable
         chkSTCS.Enabled = enable
         gboResults.Enabled = enable
         cmbWindingSide.Enabled = enable
         CheckEvaluateClear()
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' The current row counts only when one of its runs is EXECUTED_. EXECUTING_ does not count.
   ''' </summary>
   Private Function ExistMeasureEvaluated() As Integer
      Try
         'Check if exist a measure filled
         If griMeasures.CurrentRow Is Nothing Then
            Return -1
         End If
         Dim rowIndex As Integer = griMeasures.CurrentRow.Index
         ' The grid row may not map to a measure, for example after the table was rebuilt shorter,
         ' so out-of-range rows count as none.
         If rowIndex > Me.m_DummyData.Measures.GetUpperBound(0) Then
            Return -1
         End If
         If Me.m_DummyData.Measures(rowIndex).execution1.execution = EXECUTION_.EXECUTED_ _
            Or Me.m_DummyData.Measures(rowIndex).execution2.execution = EXECUTION_.EXECUTED_ Then
            Return rowIndex
         End If
         Return -1
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
         Return -1
      End Try
   End Function

   ''' <summary>
   ''' Evaluate and Clear are shown together, only when the current grid row holds an executed run.
   ''' </summary>
   Private Sub CheckEvaluateClear()
      If ExistMeasureEvaluated() <> -1 Then
         btnClear.Visible = True
         btnEvaluate.Visible = True
      Else
         btnClear.Visible = False
         btnEvaluate.Visible = False
      End If
   End Sub

   Private Sub EnableProtocolControls(ByVal enable As Boolean)
      Try
         ' Looks only at the first measure, unlike CheckEvaluateClear, which uses the current grid
         ' row.
         If m_DummyData.Measures(0).execution1.execution = EXECUTION_.EXECUTED_ Or m_DummyData.Measures(0).execution2.execution = EXECUTION_.EXECUTED_ Then
            btnClear.Visible = True
            btnEvaluate.Visible = True
         Else
            btnClear.Visible = False
            btnEvaluate.Visible = False
         End If

         gboNominal.Enabled = enable
         gboTestValues.Enabled = enable
         gboMeasures.Enabled = enable
         gboResults.Enabled = enable
         grpSTCS.Enabled = enable

         If enable = False Then
            btnStart.Enabled = False
            btnStop.Enabled = False
            btnAddTap.Enabled = False
            btnRemoveTap.Enabled = False
         End If
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   'Function to provide running level
   Private Sub StartTest()
      Try
         ' Controls are saved first so the test sent to the device matches what is on screen.
         SaveControlValues()
         ' A separate database holding only this test is sent to the device; m_MyData receives
         ' results later through DeviceValuesCallback.
         Dim db As STSPrint.MDDatabase.structDatabase = m_MyData.CreateDummyTest(PlanTest.testtype, m_DummyData)
         ' Outside IDLE nothing is sent and no message is shown.
         If (g_fMain.TCPProtocol.Device.State = DeviceState.IDLE) Then
            g_fMain.TCPProtocol.StartTest(db, m_DummyData.OrdinalKey, PlanTest.testtype, AddressOf DeviceValuesCallback)
            DisableAllButton()
            EnableBodyControl(False)
         End If
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   Private Sub StopTest()
      ' A stop is sent only while the device is running; the controls are then locked until the
      ' protocol refresh re-enables them.
      If (g_fMain.TCPProtocol.Device.Level = DeviceLevel.RUNNING) Then
         g_fMain.TCPProtocol.StopTestPlan()
         DisableAllButton()
         EnableBodyControl(False)
      End If
   End Sub

   ''' <summary>
   ''' Merges device results into m_MyData and then chooses what to show. Each device record
   ''' overwrites the stored test in this plan with the same winding side, keeping the stored
   ''' OrdinalKey; unmatched records are appended. Example: the device returns HV and LV while only
   ''' HV is stored, so HV is overwritten and LV is added. Database.PT_MagneticUnbalance must not be
   ''' Nothing.
   ''' </summary>
   Private Sub DeviceValuesCallback(ByVal Database As STSPrint.MDDatabase.structDatabase, ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, ByVal KeepValueEnable As Boolean)
      m_IsLoaded = False

      Dim testIndex As Integer = 0
      Dim loadTestData As Integer = 0
      Dim findTest As Boolean
      Dim MeasIndex As Integer

      For testIndex = 0 To Database.PT_MagneticUnbalance.GetUpperBound(0)
         MeasIndex = 0
         findTest = False
         For dummyIdx As Integer = 0 To m_MyData.PT_MagneticUnbalance.GetUpperBound(0)
            If PlanTest.ContainsOrdinalKey(m_MyData.PT_MagneticUnbalance(dummyIdx).OrdinalKey) Then
               If Database.PT_MagneticUnbalance(testIndex).WindingSide = m_MyData.PT_MagneticUnbalance(dummyIdx).WindingSide Then
                  ' The stored key is written into the device record before cloning, so the
                  ' overwritten test keeps its identity in the plan.
                  Database.PT_MagneticUnbalance(testIndex).OrdinalKey = m_MyData.PT_MagneticUnbalance(dummyIdx).OrdinalKey
                  m_MyData.PT_MagneticUnbalance(dummyIdx) = CType(Database.PT_MagneticUnbalance(testIndex).Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
                  findTest = True
                  Exit For
               End If
            End If
         Next
         'the test is not in the instruments, inserting it
         If Not findTest Then
            ' The follow-up writes depend on AddTestPTMagneticUnbalance appending both the test to
            ' PT_MagneticUnbalance and its key to the plan entry's OrdinalKey array.
            m_MyData.AddTestPTMagneticUnbalance(m_MyData.PT_TestPlan(PlanTestIndex), Database.PT_MagneticUnbalance(testIndex), Database.PT_MagneticUnbalance(testIndex).WindingSide)
            m_MyData.PT_MagneticUnbalance(UBound(m_MyData.PT_MagneticUnbalance)) = CType(Database.PT_MagneticUnbalance(testIndex).Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
            ' The key is the last one in the plan entry, assumed to be the one just added.
            m_MyData.PT_MagneticUnbalance(UBound(m_MyData.PT_MagneticUnbalance)).OrdinalKey = m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey(UBound(m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey))
            ' The appended test is stored under the winding side reported in the device record.
            m_MyData.PT_MagneticUnbalance(UBound(m_MyData.PT_MagneticUnbalance)).WindingSide = Database.PT_MagneticUnbalance(testIndex).WindingSide
         End If
      Next

      ' Second pass over all stored tests, including those the device did not send.
      For testIndex = 0 To m_MyData.PT_MagneticUnbalance.GetUpperBound(0)
         With m_MyData.PT_MagneticUnbalance(testIndex)
            If Not .Measures Is Nothing Then
               For MeasIndex = .Measures.GetLowerBound(0) To .Measures.GetUpperBound(0)
                  ' The first measure marked EXECUTING_ in any test decides which winding side is
                  ' shown. This path exits after making the same HighLight save as below.
                  If .Measures(MeasIndex).execution1.execution = EXECUTION_.EXECUTING_ Or .Measures(MeasIndex).execution2.execution = EXECUTION_.EXECUTING_ Then
                     ' Set before FillControlValues so the combo shows the winding side of the
                     ' running measure.
                     m_LastSelectedWindingSide = .WindingSide
                     m_DummyData = CType(m_MyData.PT_MagneticUnbalance(testIndex).Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
                     FillControlValues()
                     If responceGetMeasure = ResponseValueGetMeasure.HighLight Then
                        Owner.Save(m_MyData)
                     End If
                     m_IsLoaded = True
                     Exit Sub
                  End If
               Next
            End If
         End With

      Next

      ' With no executing measure, the selected side is reloaded from the merged data.
      Dim foundTest As Boolean = False
      Dim dataTest As STSPrint.structures.struct_PT_MAGNETICUNBALANCE = _
      CType(m_MyData.GetTestByWindingSide(PlanTest, m_LastSelectedWindingSide, foundTest), STSPrint.structures.struct_PT_MAGNETICUNBALANCE)

      m_DummyData = CType(dataTest.Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)

      ' Controls are refilled only when a stored test exists for the selected side.
      If foundTest Then
         FillControlValues()
      End If

      ' Only a HighLight response makes the owner persist the merged database.
      If responceGetMeasure = ResponseValueGetMeasure.HighLight Then
         Owner.Save(m_MyData)
      End If
      m_IsLoaded = True

   End Sub

   ''' <summary>
   ''' Shows the given test and saves only when its first measure has an executed run. Measures must
   ''' be non-empty, or the exception is reported.
   ''' </summary>
   Public Sub UpdateData(ByVal Data As STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
      Try
         'All property of the selected test will be copied in the complete 
         m_DummyData = CType(Data.Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE)
         FillControlValues()
         If m_DummyData.Measures(0).execution1.execution = EXECUTION_.EXECUTED_ _
            Or m_DummyData.Measures(0).execution2.execution = EXECUTION_.EXECUTED_ Then
            Save()
         End If
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   Private Sub btnAddTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddTap.Click
      ' The side is read from the combo, not from m_LastSelectedWindingSide.
      Dim actualSelectedWindingSide As STSPrint.structures.PT_WINDING_SIDE = Combos.GetOutputWindingSide(cmbWindingSide.SelectedIndex)
      m_MyData.AddTestPTMagneticUnbalance(m_MyData.PT_TestPlan(PlanTestIndex), m_DummyData, actualSelectedWindingSide)
      ' CheckTap runs before Save so the buttons flip as soon as the test is added.
      CheckTap()
      Save()
   End Sub

   Private Sub btnRemoveTap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveTap.Click
      ' Only the plan entry is passed; RemoveTestPTMagneticUnbalance decides which test goes.
      m_MyData.RemoveTestPTMagneticUnbalance(m_MyData.PT_TestPlan(PlanTestIndex))
      ' With the stored test gone, the side is unchanged, so the defaults keep the current
      ' voltage, frequency and range (see ResetDummyData).
      ResetDummyData()

      FillControlValues()
      Save()
   End Sub

   ''' <summary>
   ''' Edits the evaluation of the current row's measure in a modal dialog. The result is written
   ''' back only on OK and saved only when OrdinalKey is above 0.
   ''' </summary>
   Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
      Try
         If IsNothing(griMeasures.CurrentRow) Then Exit Sub
         ' Grid rows and measures can differ in count, so rows without a matching measure are
         ' ignored.
         If griMeasures.CurrentRow.Index < 0 OrElse griMeasures.CurrentRow.Index >= m_DummyData.Measures.Length Then
            Exit Sub
         End If
         Dim frmEval As New FrmEvaluation
         frmEval.Evaluation = m_DummyData.Measures(griMeasures.CurrentRow.Index).evaluation
         If frmEval.ShowDialog = Windows.Forms.DialogResult.OK Then
            m_DummyData.Measures(griMeasures.CurrentRow.Index).evaluation = frmEval.Evaluation
            UpdateUI(m_DummyData)
            'if comes from test it is saved
            If m_DummyData.OrdinalKey > 0 Then
               Save()
            End If
         End If
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
      Try
         If Me.griMeasures.CurrentRow Is Nothing Then
            Exit Sub
         End If
         Dim message As String = g_fMain.Translations.GetString("messageBox(5)", "")
         Dim messageCaption As String = g_fMain.Translations.GetString("messageBoxWarningCaption", "")
         ' The row is checked again after the dialog, then only that row's measure is reset and
         ' the database saved.
         If MessageBox.Show(message, messageCaption, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
            If Me.griMeasures.CurrentRow.Index < 0 OrElse Me.griMeasures.CurrentRow.Index >= m_DummyData.Measures.Length Then
               Exit Sub
            End If
            defaults.ResetMagneticUnbalanceMeasure(m_DummyData, Me.griMeasures.CurrentRow.Index)
            UpdateUI(m_DummyData)
            Save()
         End If
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
      ' For instrument model values 5 and 6, a warning is shown and no test starts.
      If g_fMain.instrumentModel = 5 Or g_fMain.instrumentModel = 6 Then
         MessageBox.Show(MDMessages.Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub
      End If
      StartTest()
   End Sub

   Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
      StopTest()
   End Sub

   ''' <summary>
   ''' Runs on CheckedChanged, including changes made by UpdateUI. The redraw shows or hides
   ''' txtUnbalance to match the flag.
   ''' </summary>
   Private Sub chkSetUnbalance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetUnbalance.CheckedChanged
      Try
         m_DummyData.SetUnbalance = chkSetUnbalance.Checked
         UpdateUI(m_DummyData)
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   Private Sub chkSTCS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSTCS.CheckedChanged
      Try
         m_DummyData.STCSPresent = chkSTCS.Checked
         UpdateUI(m_DummyData)
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   ''' <summary>
   ''' Handles both measure radios; the field follows whichever is checked and is left unchanged
   ''' when neither is.
   ''' </summary>
   Private Sub radioMeasure1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioMeasure1.CheckedChanged, radioMeasure2.CheckedChanged
      Try
         If radioMeasure1.Checked Then
            m_DummyData.MeasureType = PTMAGNETICUNBALANCE_TYPE.FIRST_
         ElseIf radioMeasure2.Checked Then
            m_DummyData.MeasureType = PTMAGNETICUNBALANCE_TYPE.SECOND_
         End If
         UpdateUI(m_DummyData)
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   ''' <summary>
   ''' Handles all three test radios; the diagram is redrawn for the new generator position.
   ''' </summary>
   Private Sub radioTest1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioTest1.CheckedChanged, radioTest2.CheckedChanged, radioTest3.CheckedChanged
      Try
         If radioTest1.Checked Then
            m_DummyData.TestType = PTMAGNETICUNBALANCE_TYPE.FIRST_
         ElseIf radioTest2.Checked Then
            m_DummyData.TestType = PTMAGNETICUNBALANCE_TYPE.SECOND_
         ElseIf radioTest3.Checked Then
            m_DummyData.TestType = PTMAGNETICUNBALANCE_TYPE.THIRD_
         End If
         UpdateUI(m_DummyData)
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub


#Region "changed the voltage value when change a textbox value "
   ''' <summary>
   ''' After unbalance, voltage or frequency is validated, the new values are saved first. Outside
   ''' the running level, every measure is then reset to the new voltage and frequency. If any run
   ''' has results, the user confirms first; Cancel keeps the old measures, but the new text values
   ''' are already saved.
   ''' </summary>
   Private Sub txt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnbalance.Validated, txtTestVoltage.Validated, txtTestFrequency.Validated
      Try
         SaveControlValues()
         If Not Me.IsRunningLevel Then
            'test level
            If Me.IsPresentMeasureWithResult Then
               Dim message As String = g_fMain.Translations.GetString("messageBox(5)", "")
               Dim messageCaption As String = g_fMain.Translations.GetString("messageBoxWarningCaption", "")
               If MessageBox.Show(message, messageCaption, MessageBoxButtons.OKCancel) = DialogResult.OK Then
                  ResetVoltageForMeasure(True)
                  UpdateUI(m_DummyData)
               End If
            Else
               ResetVoltageForMeasure(True)
               UpdateUI(m_DummyData)
            End If
         End If
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
   End Sub

   ''' <summary>
   ''' True when any measure has an EXECUTED_ run; an exception is reported and gives False.
   ''' </summary>
   Private Function IsPresentMeasureWithResult() As Boolean

      Try
         For measureIndex As Integer = 0 To m_DummyData.Measures.GetUpperBound(0)
            If m_DummyData.Measures(measureIndex).execution1.execution = EXECUTION_.EXECUTED_ _
               Or m_DummyData.Measures(measureIndex).execution2.execution = EXECUTION_.EXECUTED_ Then
               Return True
            End If
         Next
      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try
      Return False
   End Function

   ''' <summary>
   ''' Replaces the measures with an array cloned from the defaults, then stamps each one with the
   ''' voltage and frequency currently in the text boxes. With toSave True, the result is written
   ''' through SaveControlValues.
   ''' </summary>
   Private Sub ResetVoltageForMeasure(ByVal toSave As Boolean)
      'Reset measure
      Dim measureIndex As Integer

      Try
         m_DummyData.Measures = DirectCast(defaults.def_PTMAGNETICUNBALANCE.Measures.Clone, STSPrint.structures.struct_PT_MAGNETICUNBALANCE_measures())
         For measureIndex = 0 To m_DummyData.Measures.GetUpperBound(0)
            m_DummyData.Measures(measureIndex).testvoltage = txtTestVoltage.PT_TxtValue
            m_DummyData.Measures(measureIndex).testfrequency = txtTestFrequency.PT_TxtValue
         Next
         If toSave Then
            SaveControlValues()
         End If

      Catch ex As Exception
         g_fMain.ManageInternalError(ex)
      End Try

   End Sub

#End Region

	Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
		Utilities.gcNomProc.Add("ucPTMagneticUnbalance:btnHelp_Click")
		On Error GoTo ERR_BTN_HELP_CLICK
		'-----------------------------------------------------------------------------------------------
		Dim frmHelp As FrmHelpImage
		Dim strFile As String = "PT - Vector Group - "

		' The Test 1 image is used only for FIRST_; every other test type uses the Test 2 image.
		If m_DummyData.TestType = PTMAGNETICUNBALANCE_TYPE.FIRST_ Then
			strFile &= "Test 1"
		Else
			strFile &= "Test 2"
		End If
		strFile &= ".jpg"

		' The bare name is replaced by the value g_fMain's default member returns for it;
		' FrmHelpImage receives that result.
		strFile = g_fMain(strFile)

      'STCS
      Dim strFileStcs As String = String.Empty
      Dim strFileStcsPlus As String = String.Empty

      ' The STCS images are requested only when STCS is ticked; otherwise empty names are passed
      ' to the help form.
      If chkSTCS.Checked Then
         strFileStcs = g_fMain("PT - Vector Group STCS.jpg")

         strFileStcsPlus = g_fMain("PT - Vector Group STCSP.jpg")
      End If

		frmHelp = New FrmHelpImage
		frmHelp.Filename = strFile
		frmHelp.FilenameStcs = strFileStcs
		frmHelp.FilenameStcsPlus = strFileStcsPlus
		frmHelp.ShowDialog()
		GoTo EXIT_SUB
		'-----------------------------------------------------------------------------------------------
ERR_BTN_HELP_CLICK:

		nGestError = Utilities.GestError(False)
		Select Case nGestError
			Case 1
				Resume
			Case 2
				Resume Next
			Case 0
		End Select
EXIT_SUB:
		gcNomProc.Remove(Utilities.gcNomProc.Count)
	End Sub

   Private Sub griMeasures_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles griMeasures.SelectionChanged
      ' Moving to another row re-evaluates Evaluate and Clear for that row.
      Me.CheckEvaluateClear()
   End Sub

End Class
