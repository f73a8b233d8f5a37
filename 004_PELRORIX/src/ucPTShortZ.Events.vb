' Edits a short-circuit impedance test setup held in the working copy m_DummyData: the test
' frequencies, the list of measures for each phase tab, their evaluations, and the chart options.
' Each handler changes m_DummyData and then refreshes the view through LoadGridPTTestFrequencies,
' LoadMeasures or UpdateUI. UpdateUI clears m_IsLoaded while it fills the controls, so the graph
' checkbox and Y-axis handlers ignore the change events that this filling raises. Init must run
' first, because it sets Owner, which Save and SaveOnlyCurrentChange call after SaveControlValues
' has copied the control values into m_MyData.
Option Compare Text

#Region "IMPORTS"

Imports System.Math
Imports DPFormLibraryNS
Imports System.Globalization
Imports STSPrint

#End Region

Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl


#Region "EventHandlers"

    ''' <summary>
    ''' Handles CellValueChanged, not row validation, and acts only on column 1. The new text is
    ''' written into m_DummyData.TestFrequencies at the same row index, so grid rows and array
    ''' entries must stay in the same order.
    ''' </summary>
    Private Sub EventRowValidated_griTests(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griTestFrequencies.CellValueChanged

        Try
            Const ColumnFrequency As Int32 = 1
            If e.ColumnIndex = ColumnFrequency Then
                Dim table As DataTable = griTestFrequencies.DataSource
                ' Both "." and "," are replaced with the current culture's decimal separator, so
                ' either typed form parses. For example, "50.5" becomes "50,5" under a comma
                ' culture.
                Dim i_NewValue = table.Rows(e.RowIndex)(e.ColumnIndex).ToString.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                If IsNumeric(i_NewValue) Then
                    Dim newFrequency As Double
                    ' Clamps to the range 15 to 500: 10 becomes 15, 750 becomes 500, and 50.5 is
                    ' kept as it is.
                    newFrequency = Math.Max(15, (CDbl(i_NewValue)))
                    newFrequency = Math.Min(500, newFrequency)

                    m_DummyData.TestFrequencies(e.RowIndex).Frequency = newFrequency
                Else
                    ' On non-numeric input the array is left unchanged. The grid is still reloaded
                    ' below from the stored array.
                    MessageBox.Show(g_fMain.Translations.GetString("messageBox(10)"))
                End If

                ' The grid is refilled from the stored frequencies rather than left with the typed
                ' text.
                LoadGridPTTestFrequencies(m_DummyData.TestFrequencies)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Appends one new measure for every test frequency, all of the measure type that belongs to
    ''' the selected phase tab.
    ''' </summary>
    Private Sub ctxMeasuresAdd_Click(sender As Object, e As EventArgs) Handles ctxMeasuresAdd.Click

        Try
            If m_DummyData.Measures Is Nothing Then
                ' A zero-length array gives Length 0, so the growing ReDim Preserve below starts
                ' at index 0.
                ReDim m_DummyData.Measures(-1)
            End If

            ' If no listed tab is selected, Meastype keeps the enum's zero value. The line-to-line
            ' tabs map to the THREEPHASE_ types: AB to A, BC to B and CA to C.
            Dim Meastype As CommonEnums.PTSHORTZ_MEASTYPE
            If (tcMeasures.SelectedTab Is tbpgPerphaseA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseAB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseBC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseCA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
            End If

            ' Numbering continues from the value that GetLastMeasureNumber returns for this type.
            ' If it returns 2 and there are 3 frequencies, the new measures are numbered 3, 4 and
            ' 5.
            Dim LastIndex As Object = GetLastMeasureNumber(m_DummyData.Measures, Meastype)

            For i = 0 To m_DummyData.TestFrequencies.GetUpperBound(0)
                ' Length equals the new upper bound, so each pass grows the array by one slot and
                ' fills that last slot.
                ReDim Preserve m_DummyData.Measures(m_DummyData.Measures.Length)
                LastIndex += 1
                m_DummyData.Measures(UBound(m_DummyData.Measures)).number = LastIndex
                m_DummyData.Measures(UBound(m_DummyData.Measures)).meastype = Meastype
                m_DummyData.Measures(UBound(m_DummyData.Measures)).frequency = m_DummyData.TestFrequencies(i).Frequency
                ' Voltage and current are taken from the text boxes at the moment of adding. If
                ' CDbl fails partway through, the entries added so far stay in the array and
                ' LoadMeasures is skipped.
                m_DummyData.Measures(UBound(m_DummyData.Measures)).voltage = CDbl(txtTestVoltage.PT_TxtValue)
                m_DummyData.Measures(UBound(m_DummyData.Measures)).current = CDbl(txtMaxCurrent.PT_TxtValue)
            Next


            LoadMeasures()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Removes the measure behind the selected grid row by copying every other measure into a new
    ''' array, renumbering them as they are copied.
    ''' </summary>
    Private Sub ctxMeasuresRemove_Click(sender As Object, e As EventArgs) Handles ctxMeasuresRemove.Click

        Try
            If m_DummyData.Measures Is Nothing Or griMeasures.CurrentRow Is Nothing Then Return
            Dim Meastype As CommonEnums.PTSHORTZ_MEASTYPE
            If (tcMeasures.SelectedTab Is tbpgPerphaseA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseAB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseBC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseCA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
            End If
            ' Converts the row position inside the current tab's grid into an index in the full
            ' Measures array, which holds all types.
            Dim MeasureIndex As Int32 = GetMeasureIndex(Meastype, griMeasures.CurrentRow.Index)
            Dim TmpMeasures(-1) As structures.struct_shortzmeasures

            ' If MeasureIndex matches no entry, nothing is dropped, but every measure is still
            ' renumbered.
            For i = 0 To m_DummyData.Measures.GetUpperBound(0)
                If i <> MeasureIndex Then
                    ' The number is looked up before the array grows, so only the already kept
                    ' measures of that type count. The numbering therefore follows the new array,
                    ' not the old numbers.
                    Dim lastmeasnum As Integer = GetLastMeasureNumber(TmpMeasures, m_DummyData.Measures(i).meastype) + 1
                    ReDim Preserve TmpMeasures(TmpMeasures.Length)
                    TmpMeasures(UBound(TmpMeasures)) = m_DummyData.Measures(i)
                    TmpMeasures(UBound(TmpMeasures)).number = lastmeasnum
                End If
            Next
            ' The rebuilt array replaces the old one as a whole.
            m_DummyData.Measures = TmpMeasures
            LoadMeasures()

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Clears the results of the selected measure but keeps its number, type, frequency, voltage
    ''' and current, so the measure stays in place and can be run again.
    ''' </summary>
    Private Sub ctxMeasuresClear_Click(sender As Object, e As EventArgs) Handles ctxMeasuresClear.Click

        Try
            Dim Meastype As CommonEnums.PTSHORTZ_MEASTYPE
            If (tcMeasures.SelectedTab Is tbpgPerphaseA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseAB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseBC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseCA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
            End If

            Dim i As Int32 = GetMeasureIndex(Meastype, griMeasures.CurrentRow.Index)
            ' Guards against GetMeasureIndex returning -1 or an index past the end of the array.
            If i >= 0 AndAlso i <= UBound(m_DummyData.Measures) Then
                Dim num As Integer = m_DummyData.Measures(i).number
                Dim testfreq As Double = m_DummyData.Measures(i).frequency
                Dim voltage As Double = m_DummyData.Measures(i).voltage
                Dim current As Double = m_DummyData.Measures(i).current
                ' A fresh structure resets every other field, including the evaluation, to its
                ' default.
                m_DummyData.Measures(i) = New structures.struct_shortzmeasures
                m_DummyData.Measures(i).number = num
                m_DummyData.Measures(i).meastype = Meastype
                m_DummyData.Measures(i).frequency = testfreq
                m_DummyData.Measures(i).voltage = voltage
                m_DummyData.Measures(i).current = current
                LoadMeasures()
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the evaluation dialog for the selected measure and stores the result only when the
    ''' user confirms.
    ''' </summary>
    Private Sub ctxMeasuresEvaluate_Click(sender As Object, e As EventArgs) Handles ctxMeasuresEvaluate.Click

        Try
            Dim Meastype As CommonEnums.PTSHORTZ_MEASTYPE
            If (tcMeasures.SelectedTab Is tbpgPerphaseA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseAB) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseBC) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
            ElseIf (tcMeasures.SelectedTab Is tbpgPerphaseCA) Then
                Meastype = CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
            End If

            Dim i As Int32 = GetMeasureIndex(Meastype, griMeasures.CurrentRow.Index)
            If i >= 0 AndAlso i <= UBound(m_DummyData.Measures) Then
                ' Only measures whose evaluation execution is EXECUTED_ can be evaluated. Any
                ' other measure returns without showing the dialog.
                If m_DummyData.Measures(i).evaluation.execution <> structures.EXECUTION_.EXECUTED_ Then Return
                ' Using disposes the dialog when the block ends.
                Using fEval As New FrmEvaluation
                fEval.Evaluation = m_DummyData.Measures(i).evaluation
                If fEval.ShowDialog() = DialogResult.OK Then
                    ' Cancelling leaves the stored evaluation untouched.
                    m_DummyData.Measures(i).evaluation = fEval.Evaluation
                    LoadMeasures()
                    ' An automatic save happens only when OrdinalKey is positive. Otherwise the
                    ' new evaluation stays in m_DummyData until a later save.
                    If m_DummyData.OrdinalKey > 0 Then
                        Save()
                    End If
                End If
                End Using
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Validated fires after the text box has passed validation, so UpdateK runs on committed text
    ''' rather than on every keystroke.
    ''' </summary>
    Private Sub txtTmeasurement_Validate(sender As Object, e As EventArgs) Handles txtTmeasurement.Validated
        UpdateK()
    End Sub

    Private Sub txtTreference_Validate(sender As Object, e As EventArgs) Handles txtTreference.Validated
        UpdateK()
    End Sub

    ''' <summary>
    ''' Changing the material also triggers UpdateK, just as the two temperature boxes do.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbMaterial(sender As Object, e As EventArgs) Handles cmbMaterial.SelectedIndexChanged
        UpdateK()
    End Sub

    ''' <summary>
    ''' One handler serves all six checkboxes and copies every flag, so the stored set matches the
    ''' screen whichever box changed.
    ''' </summary>
    Private Sub chkGraphA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGraphA.CheckedChanged, chkGraphAB.CheckedChanged, _
         chkGraphB.CheckedChanged, chkGraphBC.CheckedChanged, chkGraphC.CheckedChanged, chkGraphCA.CheckedChanged

        ' Skips events raised while UpdateUI is setting these boxes from the data.
        If Not m_IsLoaded Then Return

        m_DummyData.GraphA = chkGraphA.Checked
        m_DummyData.GraphB = chkGraphB.Checked
        m_DummyData.GraphC = chkGraphC.Checked
        m_DummyData.GraphAB = chkGraphAB.Checked
        m_DummyData.GraphBC = chkGraphBC.Checked
        m_DummyData.GraphCA = chkGraphCA.Checked
        ' UpdateUI sets the checkboxes again with m_IsLoaded False, so it does not call this
        ' handler back into a loop.
        UpdateUI(m_DummyData)

    End Sub

    Private Sub cmbGraphYAxis_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbGraphYAxis.SelectedIndexChanged

        If Not m_IsLoaded Then Return
        ' Converts the combo's position into the stored Y-axis value through Combos before the
        ' full refresh.
        m_DummyData.GraphYAxis = Combos.GetOutputPTShortZYAxis(cmbGraphYAxis.SelectedIndex)
        UpdateUI(m_DummyData)

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Backed by m_FormResult. Save and SaveOnlyCurrentChange forward m_MyData to this form.
    ''' </summary>
    Public Property Owner As FrmResult
        Get
            Return m_FormResult
        End Get
        Set(value As FrmResult)
            m_FormResult = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' FormParent is converted to FrmResult when it is assigned, and that conversion fails for any
    ''' other type. ResetDummyData then loads the working data.
    ''' </summary>
    Public Sub Init(FormParent As Object)
        Owner = FormParent
        Call ResetDummyData()
    End Sub

    ''' <summary>
    ''' Reloads the working data for the last selected type and taps, falls back to the defaults
    ''' when nothing is stored, and carries the current frequency list across.
    ''' </summary>
    Private Sub ResetDummyData()

        Dim temp_hasdata As Boolean
        Dim defaultPtData As New structures.struct_PT_SHORTZ
        '/////////////////////////////////////////////////////////////////////////////////
        'Il modello di default deve mantenere il numero di frequenze scelto dall'utente.
        If m_DummyData.TestFrequencies IsNot Nothing Then
            ' Kept in a separate clone because m_DummyData is replaced on the next statement.
            defaultPtData.TestFrequencies = m_DummyData.TestFrequencies.Clone
        End If
        '/////////////////////////////////////////////////////////////////////////////////

        m_DummyData = CType(m_MyData.GetTestPTShortZ(PlanTest, m_LastSelectedShortZType, m_HVLastSelectedTap, m_LVLastSelectedTap, m_TLastSelectedTap, temp_hasdata), structures.struct_PT_SHORTZ).Clone

        ' When temp_hasdata is still False after the lookup, a clone of the module defaults is
        ' used instead.
        If Not temp_hasdata Then
            m_DummyData = defaults.def_PTSHORTZ.Clone
        End If

        ' Overwrites the frequencies of whichever data was loaded with those captured before the
        ' reload.
        If defaultPtData.TestFrequencies IsNot Nothing Then
            m_DummyData.TestFrequencies = defaultPtData.TestFrequencies.clone
        End If

    End Sub

    ''' <summary>
    ''' GetTestIndex returning -1 enables adding and disables removing; any other value does the
    ''' reverse. Exactly one of the two buttons is ever enabled.
    ''' </summary>
    Public Sub CheckTap()

        Try
            If GetTestIndex() <> -1 Then
                btnAddTap.Enabled = False
                btnRemoveTap.Enabled = True
            Else
                btnAddTap.Enabled = True
                btnRemoveTap.Enabled = False
            End If
        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' SaveControlValues must run first so the owner receives the current UI values in m_MyData.
    ''' </summary>
    Public Sub Save()
        SaveControlValues()
        Owner.Save(m_MyData)
    End Sub

    ''' <summary>
    ''' Same order as Save, but calls the owner's SaveOnlyCurrentChange.
    ''' </summary>
    Public Sub SaveOnlyCurrentChange()
        SaveControlValues()
        Owner.SaveOnlyCurrentChange(m_MyData)
    End Sub

    ''' <summary>
    ''' Refills every control from Item and then redraws the chart. m_IsLoaded stays False for the
    ''' whole fill.
    ''' </summary>
    Private Sub UpdateUI(ByRef Item As structures.struct_PT_SHORTZ)

        Try
            m_IsLoaded = False

            ' Without a header, the type combo is filled as for a three-winding configuration.
            If m_MyData.PT_Header Is Nothing Then
                Combos.LoadComboPTShortZType(cmbRatioType, structures.PT_TYPES.THREEWINDING_)
                Combos.SetComboPTShortZType(cmbRatioType, structures.PT_TYPES.THREEWINDING_, m_LastSelectedShortZType)
            Else
                Combos.LoadComboPTShortZType(cmbRatioType, m_MyData.PT_Header(0).PtConfiguration.PTType)
                Combos.SetComboPTShortZType(cmbRatioType, m_MyData.PT_Header(0).PtConfiguration.PTType, m_LastSelectedShortZType)
            End If

            ' Each flag marks a winding that carries a de-energised or an on-load tap changer, and
            ' either kind sets it.
            Dim primary As Boolean = False
            Dim secondary As Boolean = False
            Dim tertiary As Boolean = False

            If (m_MyData.PT_Header IsNot Nothing AndAlso m_MyData.PT_Header(0).DETCpresent) Then
                If (m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.HV_) Then
                    primary = True
                ElseIf (m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.LV_) Then
                    secondary = True
                ElseIf (m_MyData.PT_Header(0).DETCside = structures.PT_WINDING_SIDE.T_) Then
                    tertiary = True
                End If
            End If

            If (m_MyData.PT_Header IsNot Nothing AndAlso m_MyData.PT_Header(0).OLTCpresent) Then
                If (m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.HV_) Then
                    primary = True
                ElseIf (m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.LV_) Then
                    secondary = True
                ElseIf (m_MyData.PT_Header(0).OLTCside = structures.PT_WINDING_SIDE.T_) Then
                    tertiary = True
                End If
            End If

            ' A tap combo is shown only when its winding has a changer and the selected pair uses
            ' that winding. Primary shows for HV_LV_, LV_HV_ and HV_T_; secondary for HV_LV_,
            ' LV_HV_ and LV_T_; tertiary for HV_T_ and LV_T_.
            If (primary) Then
                lblTapPrimary.Visible = (m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_LV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_HV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_T_)
                cmbTapPrimary.Visible = (m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_LV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_HV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_T_)
            Else
                lblTapPrimary.Visible = False
                cmbTapPrimary.Visible = False
            End If
            If (secondary) Then
                lblTapSecondary.Visible = (m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_LV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_HV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_T_)
                cmbTapSecondary.Visible = (m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_LV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_HV_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_T_)
            Else
                lblTapSecondary.Visible = False
                cmbTapSecondary.Visible = False
            End If
            If (tertiary) Then
                lblTapTertiary.Visible = (m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_T_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_T_)
                cmbTapTertiary.Visible = (m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.HV_T_ Or m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_T_)
            Else
                lblTapTertiary.Visible = False
                cmbTapTertiary.Visible = False
            End If

            ' A hidden tap combo resets its remembered tap to 1, the first position.
            If Not cmbTapPrimary.Visible Then m_HVLastSelectedTap = 1
            If Not cmbTapSecondary.Visible Then m_LVLastSelectedTap = 1
            If Not cmbTapTertiary.Visible Then m_TLastSelectedTap = 1

            Combos.LoadComboTaps(cmbTapPrimary, structures.PT_WINDING_SIDE.HV_, m_MyData.PT_Header)
            ' Stored taps are 1-based and combo indexes are 0-based. With 5 items, tap 3 selects
            ' index 2, while tap 0 or tap 6 leaves the selection as it is.
            If m_HVLastSelectedTap > 0 And m_HVLastSelectedTap < cmbTapPrimary.Items.Count + 1 Then
                cmbTapPrimary.SelectedIndex = m_HVLastSelectedTap - 1
            End If

            Combos.LoadComboTaps(cmbTapSecondary, structures.PT_WINDING_SIDE.LV_, m_MyData.PT_Header)
            If m_LVLastSelectedTap > 0 And m_LVLastSelectedTap < cmbTapSecondary.Items.Count + 1 Then
                cmbTapSecondary.SelectedIndex = m_LVLastSelectedTap - 1
            End If

            ' The tertiary tap combo is filled without the header data.
            Combos.LoadComboTaps(cmbTapTertiary)
            If m_TLastSelectedTap > 0 And m_TLastSelectedTap < cmbTapTertiary.Items.Count + 1 Then
                cmbTapTertiary.SelectedIndex = m_TLastSelectedTap - 1
            End If
            ' The tap-changer panel is visible only when STCS is set in the item.
            PnlTapChanger.Visible = Item.TapChanger.STCS
            chkSTCS.Checked = Item.TapChanger.STCS
            If m_MyData.PT_Header IsNot Nothing Then
                ' The auto-tap and auto-phase combos need the first header entry, so both are
                ' skipped when there is no header.
                Combos.LoadComboTrasfoAutoTap(m_DummyData, m_MyData.PT_Header(0), cmbSTCSAutoTap, m_LastSelectedShortZType)
                Combos.SetComboTrasfoAutoTap(cmbSTCSAutoTap, Item.TapChanger.AutoTap)
            End If
            Utilities.SetTextBoxValue(txtSTCSPulse, Item.TapChanger.Pulse, "s", True)
            If m_MyData.PT_Header IsNot Nothing Then
                Combos.LoadComboTrasfoAutoPhase(m_MyData.PT_Header(0).PtConfiguration, cmbSTCSAutoPhase)
                Combos.SetComboTrasfoAutoPhase(cmbSTCSAutoPhase, Item.TapChanger.AutoPhase)
            End If

            Call SetSTCSOptionsVisibility(Item)

            ' While the device is in RUNTEST, the actual-tap list is not rebuilt. The selection
            ' below still applies to the existing items.
            If g_fMain.TCPProtocol.Device.State <> ProtocolEnums.DeviceState.RUNTEST Then
                Combos.LoadComboSTCSTaps(cmbSTCSActualTap, Item.TapChanger.AutoTap, m_MyData.PT_Header)
            End If

            ' ActualTap is 1-based, and a value outside 1 to Count leaves the selection unchanged.
            If Item.TapChanger.ActualTap > 0 And Item.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count Then cmbSTCSActualTap.SelectedIndex = Item.TapChanger.ActualTap - 1

            ' The input checkbox is visible only for LV_HV_. It is checked for any non-zero
            ' MeasureInput.
            chkMeasureInput.Visible = (m_LastSelectedShortZType = CommonEnums.PTSHORTZ_TYPE.LV_HV_)
            If Item.MeasureInput = 0 Then
                chkMeasureInput.Checked = False
            Else
                chkMeasureInput.Checked = True
            End If

            Combos.LoadComboOutputsHIGHIAC(cmbOutput, structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE, m_MyData)
            Combos.SetComboOutputsHIGHIAC(cmbOutput, structures.MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE, Item.TestRange, m_MyData)
            Utilities.SetTextBoxValue(txtTestVoltage, Item.TestVoltage, "V", True)
            Utilities.SetTextBoxValue(txtMaxCurrent, Item.MaxCurrent, "A", True)
            Utilities.SetTextBoxValue(txtNominalFrequency, Item.NominalFrequency, "Hz", True)
            LoadGridPTTestFrequencies(Item.TestFrequencies)
            chkCompensate.Checked = Item.Compensate
            Combos.LoadComboMaterial(cmbMaterial)
            Combos.SetComboMaterial(cmbMaterial, Item.Material)
            Utilities.SetTextBoxValue(txtTmeasurement, Item.TMeasurement, "°C")
            Utilities.SetTextBoxValue(txtTreference, Item.TReference, "°C")
            Utilities.SetTextBoxValue(txtK, Item.k)

            ' Fills the measures view after the frequency and voltage fields are set.
            LoadMeasures()

            Combos.LoadComboPTShortZYAxis(cmbGraphYAxis)
            Combos.SetComboIndexPTShortZYAxis(cmbGraphYAxis, Item.GraphYAxis)
            chkGraphA.Checked = Item.GraphA
            chkGraphB.Checked = Item.GraphB
            chkGraphC.Checked = Item.GraphC
            chkGraphAB.Checked = Item.GraphAB
            chkGraphBC.Checked = Item.GraphBC
            chkGraphCA.Checked = Item.GraphCA
            ' The chart is prepared first and then drawn using the Y axis stored in m_DummyData.
            PrepareChartFRSL(chartShortZ)
            RedrawGraphFRSL(chartShortZ, m_DummyData.GraphYAxis)

            ' Set only at the end, so if an exception stops the fill, the graph handlers keep
            ' ignoring events until a later UpdateUI completes.
            m_IsLoaded = True

        Catch ex As Exception

        End Try

    End Sub

#End Region


End Class
