' Connects the PT no-load current test screen to the instrument and to the user's edits. Option
' Compare Text makes string comparisons in this file ignore case. Device results are merged into
' m_MyData, which holds every record. m_DummyData holds the single record shown, picked by
' m_LastSelectedWindingSide and m_LastSelectedTap, and edits return to m_MyData through SaveValues
' before the selection changes. m_IsLoaded is cleared while device data is applied, and the key
' and STCS handlers return early until it is set again, so controls refilled by FillControlValues
' do not write back.
Option Compare Text

Imports STSPrint

Partial Public Class ucPTNoLoadI
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Merges one batch of records from the instrument into m_MyData, then picks the record to
    ''' display. Each incoming record is matched to a local one by WindingSide and Tap, but only
    ''' among local records whose OrdinalKey belongs to PlanTest. A match is replaced by a clone of
    ''' the incoming record, and an incoming record with no match is appended as a new test.
    ''' </summary>
    Private Sub DeviceValuesCallback(ByVal Database As MDDatabase.structDatabase, _
                                     ByVal responceGetMeasure As ProtocolEnums.ResponseValueGetMeasure, _
                                     ByVal KeepValueEnable As Boolean)

        Try

            Dim i As Integer
            Dim j As Integer
            Dim bExit As Boolean

            ' Cleared first so handlers guarded by m_IsLoaded ignore control events raised while
            ' the display is refilled; it is set back on every path, including the early exit and
            ' after a caught exception.
            m_IsLoaded = False

            'Che tag ho?
            For i = 0 To Database.PT_NoLoadI.GetUpperBound(0)
                'Verifico se la chiave che ho nella mia struttura c'e' anche nell'arrivata.
                'Letta una misura, carico nella mia struttura delle misure la chiave che ho letto.
                'Percio', solo se le chiavi non coincidono, significa che non ho mai fatto alcuna misura.
                'Verifico che la chiave measure letta prima sia uguale a quella dello strumento

                bExit = False

                For j = 0 To m_MyData.PT_NoLoadI.GetUpperBound(0)


                    ' Records of other plan tests are never candidates, so a record with the same
                    ' side and tap elsewhere is not overwritten.
                    If PlanTest.ContainsOrdinalKey(m_MyData.PT_NoLoadI(j).OrdinalKey) Then
                        With m_MyData.PT_NoLoadI(j)
                            If Database.PT_NoLoadI(i).WindingSide = .WindingSide AndAlso Database.PT_NoLoadI(i).Tap = .Tap Then
                                ' The key is copied onto the incoming record before cloning, so
                                ' the stored record keeps the local key. Example: local key 7 and
                                ' device key 2, both for HV tap 3, give a stored record with key 7
                                ' and the device's measures.
                                Database.PT_NoLoadI(i).OrdinalKey = m_MyData.PT_NoLoadI(j).OrdinalKey
                                m_MyData.PT_NoLoadI(j) = CType(Database.PT_NoLoadI(i).Clone, structures.struct_PT_NOLOADI)
                                bExit = True
                                Exit For
                            End If
                        End With
                    End If

                Next j

                If bExit = False Then

                    ' AddTestByKey grows PT_NoLoadI and the plan test's key list; the lines below
                    ' rely on the new record and its key being the last element of each.
                    m_MyData.AddTestByKey(m_MyData.PT_TestPlan(PlanTestIndex), _
                                          Database.PT_NoLoadI(i), _
                                          m_Keys, _
                                          Database.PT_NoLoadI(i).WindingSide, _
                                          m_LastSelectedWindingSide, _
                                          Database.PT_NoLoadI(i).Tap, _
                                          m_LastSelectedTap, _
                                          False)

                    ' The clone carries the device's key, so OrdinalKey is set again afterwards;
                    ' WindingSide and Tap stay those the device reported. The key is the last one
                    ' in the plan test's OrdinalKey array.
                    m_MyData.PT_NoLoadI(UBound(m_MyData.PT_NoLoadI)) = CType(Database.PT_NoLoadI(i).Clone(), structures.struct_PT_NOLOADI)
                    m_MyData.PT_NoLoadI(UBound(m_MyData.PT_NoLoadI)).OrdinalKey = m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey(UBound(m_MyData.PT_TestPlan(PlanTestIndex).OrdinalKey))
                    m_MyData.PT_NoLoadI(UBound(m_MyData.PT_NoLoadI)).WindingSide = Database.PT_NoLoadI(i).WindingSide
                    m_MyData.PT_NoLoadI(UBound(m_MyData.PT_NoLoadI)).Tap = Database.PT_NoLoadI(i).Tap

                End If

            Next i

            'aggiorna array di supporto con gli elementi appena ricevuti dallo strumento
            m_MyData.FillKeysArray(PlanTest, m_Keys, m_LastSelectedWindingSide, m_LastSelectedTap)

            'Highlight dei risultati appena ricevuti: seleziono l'elmento dell'unita in prova
            'mi serve per andare sempre sullo stesso tap nella classe di losses corrispondente
            'potrebbe essere riutilizzata in seguito
            For i = 0 To Database.PT_NoLoadI.GetUpperBound(0)
                With Database.PT_NoLoadI(i)
                    If .Measures Is Nothing = False Then
                        For e = .Measures.GetLowerBound(0) To .Measures.GetUpperBound(0)
                            ' Only the first record with a measure in EXECUTING_ state is
                            ' displayed, because the method returns once it is handled.
                            If .Measures(e).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTING_ Then
                                ' The selection moves to the first record with a measure executing,
                                ' so the screen follows the instrument.
                                m_LastSelectedTap = .Tap
                                m_LastSelectedWindingSide = .WindingSide
                                m_DummyData = CType(Database.PT_NoLoadI(i).Clone(), structures.struct_PT_NOLOADI)
                                FillControlValues()

                                Dim p As Object
                                ' p ends as the index of the first executing measure, or
                                ' Measures.Length if none is found.
                                For p = 0 To (m_DummyData.Measures.Length - 1)
                                    If m_DummyData.Measures(p).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTING_ Then Exit For
                                Next

                                ' The range check keeps the grid from being sent to a row it
                                ' lacks; for example, p = 4 with 3 rows leaves the scroll position
                                ' and current cell unchanged.
                                If p >= 0 AndAlso p < griMeasures.RowCount Then
                                    griMeasures.FirstDisplayedScrollingRowIndex = p
                                    griMeasures.CurrentCell = griMeasures(0, p)
                                End If

                                ' Exit Sub skips the HighLight save below and the reset after
                                ' End Try, so both are done here.
                                If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
                                    Owner.Save(m_MyData)
                                End If
                                m_IsLoaded = True
                                Exit Sub
                            End If
                        Next
                    End If
                End With
            Next

            'Fill con l'header inserito nella scheda.
            bExit = False
            ' No measure is executing, so the record for the previously selected side and tap is
            ' looked up in the merged data. It is shown only when GetTestByKey reports it through
            ' bExit, which is reset to False just above.
            For i = 0 To Database.PT_NoLoadI.GetUpperBound(0)
                m_DummyData = CType(m_MyData.GetTestByKey(PlanTest, m_LastSelectedWindingSide, m_LastSelectedTap, bExit), structures.struct_PT_NOLOADI).Clone
                If bExit Then FillControlValues()
            Next

            If responceGetMeasure = ProtocolEnums.ResponseValueGetMeasure.HighLight Then
                Owner.Save(m_MyData)
            End If
        Catch ex As Exception
            ' Errors are reported through ManageInternalError, and execution still falls through
            ' to set m_IsLoaded.
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try

        m_IsLoaded = True

    End Sub

    Private Sub BtnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStart.Click

        ' On a TDX_ instrument this test starts only on the TD_12KV_ output range. An EKAM_
        ' instrument is refused on any range, and both refusals show message 535.
        If g_fMain.instrumentModel = CommonEnums.STSMODEL.TDX_ AndAlso m_DummyData.OutputRange <> CommonEnums.RANGE_OUTPUTS.TD_12KV_ Then
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If g_fMain.instrumentModel = CommonEnums.STSMODEL.EKAM_ = True Then
            MessageBox.Show(Messages(535), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        StartTest()
    End Sub

    Private Sub BtnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStop.Click

        StopTest()

    End Sub

    ''' <summary>
    ''' Runs when either the output range combo or the frequency box has been validated. The voltage
    ''' limit is recomputed only for the frequency box, but the save logic below runs for both
    ''' senders.
    ''' </summary>
    Private Sub txtTestFrequency_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOutputRange.Validated, txtTestFrequency.Validated
        If sender Is txtTestFrequency Then
            Dim maxOutput As Double = 0
            Dim newFrequency As Double = txtTestFrequency.PT_TxtValue
            ' The voltage limit depends on both range and frequency. A range not listed leaves
            ' maxOutput at 0, so the limit becomes 0 and any positive TestVoltage is cut to 0.
            Select Case m_DummyData.OutputRange
                Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                    maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_500V_, newFrequency, structures.MODULE_ID.PT_NO_LOAD_CURRENT, False)
                Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                    maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_1kV_, newFrequency, structures.MODULE_ID.PT_NO_LOAD_CURRENT, False)
                Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                    maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.AC_2kV_, newFrequency, structures.MODULE_ID.PT_NO_LOAD_CURRENT, False)
                Case CommonEnums.RANGE_OUTPUTS.TD_12KV_
                    maxOutput = ranges.GetMaxOutput(CommonEnums.RANGE_OUTPUTS.TD_12KV_, newFrequency, structures.MODULE_ID.PT_NO_LOAD_CURRENT, False)
                Case Else

            End Select

            Me.txtTestVoltage.PT_TxtMaxValue = maxOutput
            If (m_DummyData.TestVoltage > maxOutput) Then
                m_DummyData.TestVoltage = maxOutput
                ' FillControlValues refills every box from m_DummyData, whose TestFrequency is not
                ' yet updated, so the typed frequency is put back into its box afterwards.
                FillControlValues()
                txtTestFrequency.PT_TxtValue = newFrequency
            End If
        End If

        '25/11/2011 Problema freq to 60  WRONG VALUE STORED:
        'Il problema riguarda la possibilita di eseguire una misura solo su alcune loads. Quando selezioni la load (il tap) e setti il valore della
        'variabile (in questo caso la frequenza) non aggiorna i valori delle measures(solo la prima misura).
        'Anche se l'utente selezione un tap e va via, e poi ritorna non trova piu il valore impostato perche e' stato sovrascritto con la prima
        'misura disponibile. Quindi molto probabilmente l'utente setta solo la prima misura (irrelevant per la loro prova)
        'e poi fa andare lo strumento solo su certi tap (loads).
        '(senza misure non puo' evaluare quindi puo essere all'oscuro del problema)

        If txtTestFrequency.PT_TxtValue <> m_DummyData.TestFrequency Then

            ' The user is asked only once, at the first EXECUTED_ measure. No restores the
            ' controls from m_DummyData and leaves without saving. Yes, or having no executed
            ' measure, goes on to save.
            For i As Integer = 0 To m_DummyData.Measures.GetUpperBound(0)
                If m_DummyData.Measures(i).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                    If MessageBox.Show(g_fMain.Translations.GetString("messageBox(32)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        UpdateUI(m_DummyData)
                        Exit Sub
                    End If
                    Exit For
                End If
            Next
            SaveValues(m_DummyData)
            ' After the save, the measures are rebuilt and the grid reloaded so every row reflects
            ' the new frequency.
            UpdateMeasures()
            LoadGridPTNoLoadIMeasures(m_DummyData.Measures, m_DummyData.ptConfiguration.VectorGroup.Primary)
            'ricarica il valore delle letture perche sono tutte del valore sbagliato
        Else
            ' An unchanged frequency needs no confirmation, and the values are saved as they
            ' stand.
            SaveValues(m_DummyData)
        End If

    End Sub

    ''' <summary>
    ''' Evaluate and Clear are shown only when no test is running, a grid row is current, and the
    ''' measure at that row is EXECUTED_; in every other case both are hidden.
    ''' </summary>
    Private Sub CheckEvaluateButton()

        Try
            If IsRunningLevel = False Then

                If griMeasures.Rows.Count > 0 AndAlso griMeasures.CurrentCell IsNot Nothing AndAlso griMeasures.CurrentCell.RowIndex >= 0 Then
                    ' The grid row index is used directly as the index into Measures, so the grid
                    ' rows must stay in the same order as m_DummyData.Measures.
                    If m_DummyData.Measures(griMeasures.CurrentCell.RowIndex).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ Then
                        btnEvaluate.Visible = True
                        btnClear.Visible = True
                    Else : btnEvaluate.Visible = False
                        btnClear.Visible = False
                    End If
                Else : btnEvaluate.Visible = False
                    btnClear.Visible = False
                End If

            Else : btnEvaluate.Visible = False
                btnClear.Visible = False
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub griMeasures_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles griMeasures.SelectionChanged
        CheckEvaluateButton()
    End Sub

    ''' <summary>
    ''' Shows wiring pictures for this test. The base image depends on whether the output range is
    ''' TD_12KV_, and with STCS checked two more images are chosen by winding side.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' gcNomProc works as a stack of procedure names. The entry pushed here is removed at
        ' ExitFunc, which every path reaches, including the error handler's fall-through.
        Utilities.gcNomProc.Add("ucPTNoLoadI:btnHelp_Click")
        On Error GoTo label

        Dim filename As String = "PT - No load "
        if m_DummyData.OutputRange = STSPrint.CommonEnums.RANGE_OUTPUTS.TD_12KV_ then
            filename &= "TD"
        else
            filename &= "2kV"
        end if
        filename &= ".jpg"
        ' The bare file name is resolved through g_fMain's default member before the existence
        ' check.
        filename = g_fMain(filename)

        ' A missing base image means no dialog is shown at all, even if the STCS images exist.
        If IO.File.Exists(filename) = False Then GoTo ExitFunc

        Dim filenameStcs As String = String.Empty
        Dim filenameStcsPlus As String = String.Empty
        If chkSTCS.Checked Then
            filenameStcs = "PT - No Load STCS "
            filenameStcsPlus = "PT - No Load STCSP "

            ' A winding side other than HV_, LV_ or T_ leaves both STCS names without a side
            ' suffix.
            if m_DummyData.WindingSide = STSPrint.structures.PT_WINDING_SIDE.HV_ then
                filenameStcs &= "HV.jpg"
                filenameStcsPlus &= "HV.jpg"
            end if
            if m_DummyData.WindingSide = STSPrint.structures.PT_WINDING_SIDE.LV_ then
                filenameStcs &= "LV.jpg"
                filenameStcsPlus &= "LV.jpg"
            end if
            if m_DummyData.WindingSide = STSPrint.structures.PT_WINDING_SIDE.T_ then
                filenameStcs &= "T.jpg"
                filenameStcsPlus &= "T.jpg"
            end if

            filenameStcs = g_fMain(filenameStcs)
            filenameStcsPlus = g_fMain(filenameStcsPlus)
        End If

        Dim Frm As New FrmHelpImage
        Frm.Filename = filename
        Frm.FilenameStcs = filenameStcs
        Frm.FilenameStcsPlus = filenameStcsPlus
        Frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        Frm.Dispose()

        GoTo ExitFunc

label:
        ' GestError's result picks the recovery: 1 retries the failing statement, 2 continues
        ' after it, and 0 leaves through ExitFunc.
        Utilities.nGestError = GestError(False)

        Select Case Utilities.nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0

        End Select

ExitFunc:
        Utilities.gcNomProc.Remove(gcNomProc.Count)

    End Sub

    Private Sub gboTestValues_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboTestValues.Enter

    End Sub

    ''' <summary>
    ''' Switches the displayed record when the user picks another winding side or tap, after storing
    ''' the current record's edits into m_MyData.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbDataKey(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaps.SelectedIndexChanged, cmbWindingSide.SelectedIndexChanged

        Utilities.gcNomProc.Add("ucPTNoLoadI:EventSelectedIndexChanged_cmbDataKey")
        On Error GoTo label

        'e' importante
        'memorizzare in Memory le modifiche fatte sulla maschera prima
        'di visualizzare nuovi dati

        If m_IsLoaded = False Then GoTo ExitFunc
        SaveValues(m_DummyData)

        If sender Is cmbWindingSide Then
            ' A new winding side always restarts at tap 1, and the tap is written into m_DummyData
            ' before it is reset.
            m_LastSelectedWindingSide = Combos.GetOutputWindingSide(CType(sender, ComboBox).SelectedIndex)
            m_LastSelectedTap = 1
            m_DummyData.Tap = m_LastSelectedTap

        ElseIf sender Is cmbTaps Then
            ' Taps are 1-based, so combo index 0 is tap 1.
            m_LastSelectedTap = cmbTaps.SelectedIndex + 1
        End If


        ResetDummyData()
        FillControlValues()

        GoTo ExitFunc

label:
        Utilities.nGestError = GestError(False)

        Select Case Utilities.nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0

        End Select

ExitFunc:
        Utilities.gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Fills cmbGroup with the vector groups for the given side and selects the stored group. The
    ''' secondary list depends on the primary group and PT type, and the tertiary list on the
    ''' primary group. Any other side leaves the combo untouched.
    ''' </summary>
    Private Sub LoadComboGroup(ByVal windingSide As structures.PT_WINDING_SIDE)

        Try
            Select Case windingSide

                Case structures.PT_WINDING_SIDE.HV_
                    Combos.LoadComboGroupPrimary(cmbGroup)
                    Combos.SetComboGroupPrimary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary)


                Case structures.PT_WINDING_SIDE.LV_
                    Combos.LoadComboGroupSecondary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.PTType)
                    Combos.SetComboGroupSecondary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Secondary)

                Case structures.PT_WINDING_SIDE.T_
                    Combos.LoadComboGroupTertiary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary)
                    Combos.SetComboGroupTertiary(cmbGroup, m_DummyData.ptConfiguration.VectorGroup.Primary, m_DummyData.ptConfiguration.VectorGroup.Tertiary)
            End Select
        Catch ex As Exception
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    Private Sub txtTestFrequency_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Stores the STCS flag in m_DummyData and shows or hides the tap changer panel to match;
    ''' ignored while device data is being applied.
    ''' </summary>
    Private Sub EventCheckedChanged_chkTapSTCS(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSTCS.CheckedChanged
        If (Not m_IsLoaded) Then Return
        m_DummyData.TapChanger.STCS = chkSTCS.Checked
        PnlTapChanger.Visible = CType(sender, CheckBox).Checked
    End Sub

    ''' <summary>
    ''' Reads every STCS tap combo into m_DummyData's tap changer, converting each 0-based index
    ''' into a 1-based tap, so no selection (-1) gives 0. It then saves the values and updates which
    ''' options are visible.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbSTCSAutoTap(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cmbSTCSAutoTap.SelectedIndexChanged, cmbSTCSAutoPhase.SelectedIndexChanged
        If (Not m_IsLoaded) Then Return
        m_DummyData.TapChanger.AutoTap = Combos.GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)
        m_DummyData.TapChanger.ActualTap = cmbSTCSActualTap.SelectedIndex + 1
        m_DummyData.TapChanger.StartTap = cmbSTCSStartTap.SelectedIndex + 1
        m_DummyData.TapChanger.StopTap = cmbSTCSStopTap.SelectedIndex + 1

        ' Tap lists are rebuilt only for OLTC_ or DETC_ with STCS on. A saved tap is
        ' selected again only if it lies in 1..Count, otherwise the combo keeps its default.
        If m_DummyData.TapChanger.STCS = True And (m_DummyData.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.OLTC_ Or m_DummyData.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.DETC_) Then
            ' Taps are read before the lists are rebuilt, so they survive the reload. Example: a
            ' StartTap of 3 with 5 reloaded items reselects index 2, while with only 2 items tap 3
            ' is out of range and is not restored.
            Combos.LoadComboSTCSTaps(Me.cmbSTCSActualTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)
            If m_DummyData.TapChanger.ActualTap > 0 And m_DummyData.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count Then
                cmbSTCSActualTap.SelectedIndex = m_DummyData.TapChanger.ActualTap - 1
            End If
            Combos.LoadComboSTCSTaps(Me.cmbSTCSStartTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)
            If m_DummyData.TapChanger.StartTap > 0 And m_DummyData.TapChanger.StartTap <= cmbSTCSStartTap.Items.Count Then
                cmbSTCSStartTap.SelectedIndex = m_DummyData.TapChanger.StartTap - 1
            End If
            Combos.LoadComboSTCSTaps(Me.cmbSTCSStopTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)
            If m_DummyData.TapChanger.StopTap > 0 And m_DummyData.TapChanger.StopTap <= cmbSTCSStopTap.Items.Count Then
                cmbSTCSStopTap.SelectedIndex = m_DummyData.TapChanger.StopTap - 1
            End If
        End If

        SaveValues(m_DummyData)
        ' Runs after SaveValues, so visibility follows the tap changer values just stored.
        SetSTCSOptionsVisibility(m_DummyData)
    End Sub

    ''' <summary>
    ''' AutoTap NONE_ hides every tap option. The phase combo is hidden for AutoPhase NONE_; otherwise
    ''' it is refilled and set to Item's phase.
    ''' </summary>
    Private Sub SetSTCSOptionsVisibility(ByRef Item As structures.struct_PT_NOLOADI)

        If Item.TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.NONE_ Then
            lblSTCSActualTap.Visible = False
            cmbSTCSActualTap.Visible = False
            lblSTCSPulse.Visible = False
            txtSTCSPulse.Visible = False
            lblSTCSStartTap.Visible = False
            cmbSTCSStartTap.Visible = False
            lblSTCSStopTap.Visible = False
            cmbSTCSStopTap.Visible = False
        Else
            lblSTCSActualTap.Visible = True
            cmbSTCSActualTap.Visible = True
            lblSTCSPulse.Visible = True
            txtSTCSPulse.Visible = True
            lblSTCSStartTap.Visible = True
            cmbSTCSStartTap.Visible = True
            lblSTCSStopTap.Visible = True
            cmbSTCSStopTap.Visible = True
        End If

        If Item.TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.NONE_ Then
            cmbSTCSPhase.Visible = False
        Else
            cmbSTCSPhase.Visible = True
            ' The phase list is reloaded each time before Item's phase is selected in it.
            Combos.LoadComboSTCSPhases(Me.cmbSTCSPhase)
            Combos.SetComboSTCSPhases(Me.cmbSTCSPhase, Item.TapChanger.Phase)
        End If
    End Sub

    ''' <summary>
    ''' Copies the displayed record's tap changer settings to every record in m_MyData with the same
    ''' winding side. Only WindingSide is compared, so all taps and all plan tests on that side
    ''' receive the same settings.
    ''' </summary>
    Private Sub SyncSTCS()

        Try
            Dim i As Integer
            For i = 0 To m_MyData.PT_NoLoadI.GetUpperBound(0)
                If m_MyData.PT_NoLoadI(i).WindingSide = m_LastSelectedWindingSide Then
                    m_MyData.PT_NoLoadI(i).TapChanger = CType(m_DummyData.TapChanger.Clone, structures.PT_TAP_CHANGER)
                End If
            Next
        Catch ex As Exception
            ' Errors are reported through ManageInternalError, so records already updated keep the
            ' new settings.
            MDGlobal.g_fMain.ManageInternalError(ex)
        End Try
    End Sub
End Class
