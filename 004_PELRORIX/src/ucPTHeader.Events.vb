' Handles the user-interaction events of the PT header user control. It copies combo, checkbox,
' text-box and grid edits into m_PT_Header or the PT_MyData tap arrays, then refreshes the
' dependent combos and layout. Most handlers return early while m_IsLoaded is False; the Load
' handler keeps it False during translation and initial layout, so those programmatic changes are
' not written back. The vector-group combos cascade through Combos, with a primary choice
' reloading the secondary, tertiary and number lists. The tolerance checkboxes and the "all"
' checkbox keep each other in step by detaching each other's handlers during programmatic updates.
Imports System.Drawing.Design.UITypeEditor
Imports System.Data
Imports VB = Microsoft.VisualBasic
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports STSPrint.Combos
Partial Public Class ucPTHeader
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Signature of the validated notification that EventValidated_UserControl raises with the
    ''' control's own sender and arguments.
    ''' </summary>
    Public Delegate Sub EventUserControlValidatedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Shared handler for the three vector-group combos: it stores the chosen group in
    ''' m_PT_Header.PtConfiguration.VectorGroup and reloads only the lists whose contents depend on
    ''' that group.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbVectorGroup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroupPrimary.SelectedIndexChanged, cmbGroupSecondary.SelectedIndexChanged, cmbGroupTertiary.SelectedIndexChanged

        ' Pushes the procedure name onto gcNomProc; the ExitProc label removes the last entry, so
        ' every exit from this method passes through ExitProc to keep the list balanced.
        gcNomProc.Add("ucPTHeader:EventSelectedIndexChanged_cmbVectorGroup")

        On Error GoTo ManageErr


        ' Ignores selection changes raised while the control is still loading or filling its
        ' combos.
        If Not m_IsLoaded Then GoTo ExitProc

        If sender Is cmbGroupPrimary Then

            ' The primary group comes from the combo index alone; secondary and tertiary lists are
            ' then rebuilt for it.
            m_PT_Header.PtConfiguration.VectorGroup.Primary = Combos.GetOutputGroupPrimary(cmbGroupPrimary.SelectedIndex)
            ' The secondary list depends on both the primary group and PTType, while the tertiary
            ' list depends on the primary group only.
            Combos.LoadComboGroupSecondary(cmbGroupSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.PTType)
            Combos.LoadComboGroupTertiary(cmbGroupTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary)
            ' The number lists are reloaded with the secondary and tertiary values already stored,
            ' which may be from before the primary changed.
            Combos.LoadComboGroupNumber(cmbGroupNumberSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Secondary)
            Combos.LoadComboGroupNumber(cmbGroupNumberTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Tertiary)

        ElseIf sender Is cmbGroupSecondary Then

            ' Secondary and tertiary groups are mapped from their index relative to the current
            ' primary, since each list is built for that primary.
            m_PT_Header.PtConfiguration.VectorGroup.Secondary = Combos.GetOutputGroupSecondary(cmbGroupSecondary.SelectedIndex, m_PT_Header.PtConfiguration.VectorGroup.Primary)
            Combos.LoadComboGroupNumber(cmbGroupNumberSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Secondary)
        ElseIf sender Is cmbGroupTertiary Then
            m_PT_Header.PtConfiguration.VectorGroup.Tertiary = Combos.GetOutputGroupTertiary(cmbGroupTertiary.SelectedIndex, m_PT_Header.PtConfiguration.VectorGroup.Primary)
            Combos.LoadComboGroupNumber(cmbGroupNumberTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Tertiary)
        End If

        ' Refreshes the layout after any group change so the visible fields follow the new
        ' configuration.
        SetUserControlLayout()

        GoTo ExitProc

' GestError decides recovery: 1 re-runs the statement that failed (Resume), 2 continues with the
' statement after it (Resume Next), and 0 falls through to ExitProc.
ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)

    End Sub

    ''' <summary>
    ''' Keeps m_IsLoaded False while translating and laying out the control, so the change events
    ''' those steps trigger are ignored, then sets it True so later user edits take effect.
    ''' </summary>
    Private Sub EventLoad_ucPTHeader(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gcNomProc.Add("ucPTHeader:EventLoad_ucPTHeader")

        On Error GoTo ManageErr

        m_IsLoaded = False

        ' Translations are looked up by this control's Name and applied to its child controls.
        g_fMain.Translations.TranslateControls(Me.Name, Me)

        SetUserControlLayout()

        ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo ExitProc

ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Forwards the control's Validated event unchanged to EventUserControlValidated listeners.
    ''' </summary>
    Private Sub EventValidated_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        RaiseEvent EventUserControlValidated(sender, e)
    End Sub

    ''' <summary>
    ''' Shared handler for the phase, windings and one-phase combos. It first rebuilds all group
    ''' lists from the configuration as it stands, then stores the new selection and applies any
    ''' forced vector group.
    ''' </summary>
    Private Sub EventCmbPhases_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPTPhases.SelectedIndexChanged, cmbPTWindings.SelectedIndexChanged, cmbPTOnePhase.SelectedIndexChanged

        gcNomProc.Add("ucPTHeader:EventCmbPhases_SelectedIndexChanged")

        On Error GoTo ManageErr

        If Not m_IsLoaded Then
            GoTo ExitProc
        End If

        Combos.LoadComboGroupPrimary(cmbGroupPrimary)
        Combos.LoadComboGroupSecondary(cmbGroupSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.PTType)
        Combos.LoadComboGroupTertiary(cmbGroupTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary)
        Combos.LoadComboGroupNumber(cmbGroupNumberSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Secondary)
        Combos.LoadComboGroupNumber(cmbGroupNumberTertiary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Tertiary)

        ' All three senders are FlatComboBox instances, so one cast gives the selected index for
        ' whichever raised the event.
        Dim selIndex As Integer = DirectCast(sender, DPFormLibraryNS.FlatComboBox).SelectedIndex

        If sender Is cmbPTPhases Then
            ' Maps the combo index to the PT_PHASES value that the single-phase check below tests.
            m_PT_Header.PtConfiguration.PTPhase = Combos.GetOutputTrasfoNumPhases(selIndex)

            ' With a single phase, the vector group goes back to D_, d_ and 0, so no group from the
            ' previous phase count remains.
            If m_PT_Header.PtConfiguration.PTPhase = PT_PHASES.ONE_ Then
                m_PT_Header.PtConfiguration.VectorGroup.Primary = GROUP_PRIMARY_.D_
                m_PT_Header.PtConfiguration.VectorGroup.Secondary = GROUP_SECONDARY_.d_
                m_PT_Header.PtConfiguration.VectorGroup.NumberSecondary = GROUP_NUMBER_._0_
                m_PT_Header.PtConfiguration.VectorGroup.Tertiary = GROUP_TERTIARY_.d_
                m_PT_Header.PtConfiguration.VectorGroup.NumberTertiary = GROUP_NUMBER_._0_
            End If

        ElseIf sender Is cmbPTWindings Then

            ' The transformer type is derived from the index together with the stored PTPhase, so
            ' the phase must already be in the configuration.
            m_PT_Header.PtConfiguration.PTType = Combos.GetOutputTrasfoType(selIndex, m_PT_Header.PtConfiguration.PTPhase)

            ' Autotransformers are YN-a: primary YN_ and secondary fixed to
            ' a_. The tertiary values are left unchanged.
            If m_PT_Header.PtConfiguration.PTType = PT_TYPES.AUTOTRASFO2WIND_ Or m_PT_Header.PtConfiguration.PTType = PT_TYPES.AUTOTRASFO3WIND_ Then
                m_PT_Header.PtConfiguration.VectorGroup.Primary = GROUP_PRIMARY_.YN_
                m_PT_Header.PtConfiguration.VectorGroup.Secondary = GROUP_SECONDARY_.a_
                m_PT_Header.PtConfiguration.VectorGroup.NumberSecondary = GROUP_NUMBER_._0_
            End If

            ' Rebuilds the secondary list for the new type and possibly forced YN_ primary, then
            ' reselects the stored secondary value in it.
            Combos.LoadComboGroupSecondary(cmbGroupSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.PTType)

            Combos.SetComboGroupSecondary(cmbGroupSecondary, m_PT_Header.PtConfiguration.VectorGroup.Primary, m_PT_Header.PtConfiguration.VectorGroup.Secondary)
        ElseIf sender Is cmbPTOnePhase Then
            ' The one-phase choice only updates the configuration; no group list depends on it
            ' here.
            m_PT_Header.PtConfiguration.PTOnePhase = Combos.GetOutputPTPhases(selIndex)
        End If

        SetUserControlLayout()



        GoTo ExitProc

ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

ExitProc:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Mirrors the "all tolerances" checkbox into every individual tolerance flag, checkbox and
    ''' value box, so checking it enables all four inputs and unchecking it disables them.
    ''' </summary>
    Private Sub chkTolAllTolerances_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTolAllTolerances.CheckedChanged

        gcNomProc.Add("ucPTHeader:chkTolAllTolerances_CheckedChanged")

        On Error GoTo ManageErr

        If Not m_IsLoaded Then Exit Sub

        Dim chkAll As CheckBox
        chkAll = CType(sender, CheckBox)

        ' Detaches the individual handler so setting the four boxes below does not re-enter
        ' EventCheckedChanged_Tolerances, which would repeat the flag writes and layout refresh
        ' for each box.
        RemoveHandler chkTolRatio.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkTolCapacitance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkTolResistance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        RemoveHandler chkTolDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances

        m_PT_Header.Tolerances.ChkAll = chkAll.Checked
        m_PT_Header.Tolerances.ChkRatio = chkAll.Checked
        chkTolRatio.Checked = chkAll.Checked
        Me.txtTolRatio.Enabled = chkAll.Checked

        m_PT_Header.Tolerances.ChkResistance = chkAll.Checked
        chkTolResistance.Checked = chkAll.Checked
        Me.txtTolResistance.Enabled = chkAll.Checked

        m_PT_Header.Tolerances.ChkCapacitance = chkAll.Checked
        chkTolCapacitance.Checked = chkAll.Checked
        Me.txtTolCapacitance.Enabled = chkAll.Checked

        m_PT_Header.Tolerances.ChkDF = chkAll.Checked
        chkTolDF.Checked = chkAll.Checked
        Me.txtTolDF.Enabled = chkAll.Checked

        ' Reattaches the handlers once all four boxes match, so later user clicks on single boxes
        ' are handled again.
        AddHandler chkTolRatio.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkTolCapacitance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkTolResistance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
        AddHandler chkTolDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances

        SetUserControlLayout()

        Exit Sub

ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
    End Sub

    ''' <summary>
    ''' Shared handler for the four tolerance checkboxes: stores the box's flag, enables or disables
    ''' its value box, then brings the "all" checkbox in line.
    ''' </summary>
    Private Sub EventCheckedChanged_Tolerances(ByVal sender As System.Object, ByVal e As EventArgs) Handles chkTolRatio.CheckedChanged, chkTolCapacitance.CheckedChanged, chkTolResistance.CheckedChanged, chkTolDF.CheckedChanged

        gcNomProc.Add("ucPTHeader:EventCheckedChanged_Tolerances")

        On Error GoTo ManageErr

        If Not m_IsLoaded Then Exit Sub

        Dim chkTol As CheckBox
        chkTol = CType(sender, CheckBox)
        If chkTol Is chkTolRatio Then
            m_PT_Header.Tolerances.ChkRatio = chkTol.Checked
            Me.txtTolRatio.Enabled = chkTol.Checked
        ElseIf chkTol Is chkTolCapacitance Then
            m_PT_Header.Tolerances.ChkCapacitance = chkTol.Checked
            Me.txtTolCapacitance.Enabled = chkTol.Checked
        ElseIf chkTol Is chkTolResistance Then
            m_PT_Header.Tolerances.ChkResistance = chkTol.Checked
            Me.txtTolResistance.Enabled = chkTol.Checked
        ElseIf chkTol Is chkTolDF Then
            m_PT_Header.Tolerances.ChkDF = chkTol.Checked
            Me.txtTolDF.Enabled = chkTol.Checked
        End If

        ' Worked example: with ratio, capacitance and resistance checked and DF unchecked,
        ' allChecked is False, so a checked "all" box is unchecked.
        Dim allChecked As Boolean = Me.chkTolRatio.Checked And Me.chkTolCapacitance.Checked And Me.chkTolResistance.Checked And Me.chkTolDF.Checked

        If allChecked <> Me.chkTolAllTolerances.Checked Then
            ' The "all" handler is detached while it is set, since running it would push its new
            ' state back onto all four boxes; in the example above it would uncheck ratio,
            ' capacitance and resistance.
            RemoveHandler Me.chkTolAllTolerances.CheckedChanged, AddressOf chkTolAllTolerances_CheckedChanged
            Me.chkTolAllTolerances.Checked = allChecked
            m_PT_Header.Tolerances.ChkAll = chkTolAllTolerances.Checked
            AddHandler Me.chkTolAllTolerances.CheckedChanged, AddressOf chkTolAllTolerances_CheckedChanged
        End If

        SetUserControlLayout()

        Exit Sub

ManageErr:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select

    End Sub


    ''' <summary>
    ''' Enables the DETC panel to match the checkbox. The first time DETC is switched on with no tap
    ''' array, it appends a tap through the append menu handler, which also fills the grid.
    ''' </summary>
    Private Sub EventCheckedChanged_chkDETCPresent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDETCPresent.CheckedChanged
        Try

            If Not m_IsLoaded Then Exit Sub
            Dim chkPresent As CheckBox = DirectCast(sender, CheckBox)

            Me.pnlDETC.Enabled = chkPresent.Checked
            If chkPresent.Checked And IsNothing(PT_MyData.PT_Header(0).DETCtaps) Then
                ' Editor taps default
                EventClick_mnuTapsDETC(Me.mnuTapsAppendDETC, Nothing)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' OLTC counterpart of the DETC presence handler: enables its panel and seeds a tap when
    ''' OLTCtaps is Nothing.
    ''' </summary>
    Private Sub EventCheckedChanged_chkOLTCPresent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOLTCPresent.CheckedChanged
        Try

            If Not m_IsLoaded Then Exit Sub
            Dim chkPresent As CheckBox = DirectCast(sender, CheckBox)

            Me.pnlOLTC.Enabled = chkPresent.Checked
            If chkPresent.Checked And IsNothing(PT_MyData.PT_Header(0).OLTCtaps) Then
                ' Editor taps default
                EventClick_mnuTapsOLTC(Me.mnuTapsAppendOLTC, Nothing)
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends or deletes a DETC tap in the first header's array, then always rebuilds the grid
    ''' from that array. This keeps grid row indexes equal to array indexes, which the cell-change
    ''' handler relies on.
    ''' </summary>
    Private Sub EventClick_mnuTapsDETC(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTapsAppendDETC.Click, mnuTapsDeleteDETC.Click

        If sender Is mnuTapsAppendDETC Then
            DETCTapsAppend(0, PT_MyData.PT_Header(0).DETCtaps)
        ElseIf sender Is mnuTapsDeleteDETC Then
            ' With no current row nothing is deleted, but the grid is still reloaded.
            If Not IsNothing(Me.griDETCTaps.CurrentRow) Then
                TapsDelete(Me.griDETCTaps.CurrentRow.Index, PT_MyData.PT_Header(0).DETCtaps)
            End If
        End If
        LoadTaps(griDETCTaps, PT_MyData.PT_Header(0).DETCtaps)


    End Sub

    ''' <summary>
    ''' OLTC counterpart of the DETC tap menu handler, working on OLTCtaps and griOLTCTaps.
    ''' </summary>
    Private Sub EventClick_mnuTapsOLTC(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTapsAppendOLTC.Click, mnuTapsDeleteOLTC.Click

        If sender Is mnuTapsAppendOLTC Then
            OLTCTapsAppend(0, PT_MyData.PT_Header(0).OLTCtaps)
        ElseIf sender Is mnuTapsDeleteOLTC Then
            If Not IsNothing(Me.griOLTCTaps.CurrentRow) Then
                TapsDelete(Me.griOLTCTaps.CurrentRow.Index, PT_MyData.PT_Header(0).OLTCtaps)
            End If
        End If
        LoadTaps(griOLTCTaps, PT_MyData.PT_Header(0).OLTCtaps)
    End Sub

    ''' <summary>
    ''' Writes DETC grid cell edits back into the tap array, using the row index directly as the
    ''' array index. Column 2 holds the voltage and column 1 the name; other columns are ignored.
    ''' </summary>
    Private Sub EventRowValidated_griDETCTaps(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griDETCTaps.CellValueChanged
        Try

            Dim table As DataTable = DirectCast(Me.griDETCTaps.DataSource, DataTable)
            If e.ColumnIndex = 2 Then
                ' Both '.' and ',' become the current culture's decimal separator, so either can
                ' be typed. With ',' as the separator, "1.5" becomes "1,5" and converts to 1.5.
                Dim Valuel As Object = table.Rows(e.RowIndex)(e.ColumnIndex).ToString.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

                If VB.IsNumeric(Valuel) Then
                    PT_MyData.PT_Header(0).DETCtaps(e.RowIndex).Voltage = Convert.ToDouble(Valuel)
                Else
                    ' On non-numeric input the stored voltage is left unchanged. The LoadTaps call
                    ' below redraws the grid from the array only once the cell has left edit mode
                    ' (rebinding during the commit breaks the grid), so the cell keeps the typed
                    ' text until the grid is next reloaded.
                    MessageBox.Show(g_fMain.Translations.GetString("messageBox(10)", ""))
                End If
            ElseIf e.ColumnIndex = 1 Then
                ' Names are stored as the cell's text with no validation.
                PT_MyData.PT_Header(0).DETCtaps(e.RowIndex).Name = table.Rows(e.RowIndex)(e.ColumnIndex).ToString
            End If
            If Not griDETCTaps.IsCurrentCellInEditMode Then LoadTaps(Me.griDETCTaps, PT_MyData.PT_Header(0).DETCtaps)

        Catch ex As Exception

        End Try
       
    End Sub

    ''' <summary>
    ''' OLTC counterpart of the DETC cell handler, with the same column meanings and separator
    ''' handling.
    ''' </summary>
    Private Sub EventRowValidated_griOLTCTaps(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griOLTCTaps.CellValueChanged
        Try

            Dim table As DataTable = DirectCast(Me.griOLTCTaps.DataSource, DataTable)

            If e.ColumnIndex = 2 Then

                Dim Valuel As Object = table.Rows(e.RowIndex)(e.ColumnIndex).ToString.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator).Replace(",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

                If VB.IsNumeric(Valuel) Then
                    PT_MyData.PT_Header(0).OLTCtaps(e.RowIndex).Voltage = Convert.ToDouble(Valuel)
                Else
                    ' Non-numeric voltage leaves the stored OLTC value unchanged, as on the DETC
                    ' grid.
                    MessageBox.Show(g_fMain.Translations.GetString("messageBox(10)", ""))
                End If
            ElseIf e.ColumnIndex = 1 Then
                PT_MyData.PT_Header(0).OLTCtaps(e.RowIndex).Name = table.Rows(e.RowIndex)(e.ColumnIndex).ToString
            End If
            If Not griOLTCTaps.IsCurrentCellInEditMode Then LoadTaps(Me.griOLTCTaps, PT_MyData.PT_Header(0).OLTCtaps)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns False and shows a warning when both tap changers are present on the same winding
    ''' side, or when a present changer has no tap rows. Before loading completes, or if an
    ''' exception occurs, it returns True.
    ''' </summary>
    Private Function VerifyConsistance() As Boolean
        Try
            If Not m_IsLoaded Then
                Return True
            End If
            Dim isInconsistent As Boolean = False


            If Me.chkOLTCPresent.Checked And Me.chkDETCPresent.Checked Then
                ' Example: DETC on HV and OLTC on HV with both present is inconsistent; DETC on HV
                ' with OLTC on LV passes this test.
                If (rdOptDETCHV.Checked And rdOptOLTCHV.Checked) Or (rdOptDETCLV.Checked And rdOptOLTCLV.Checked) Then
                    isInconsistent = True
                End If
                If Me.chkDETCPresent.Checked Then
                    If Me.griDETCTaps.Rows.Count = 0 Then
                        isInconsistent = True
                    End If
                End If
                If Me.chkOLTCPresent.Checked Then
                    If Me.griOLTCTaps.Rows.Count = 0 Then
                        isInconsistent = True
                    End If
                End If

            End If
            If Me.chkOLTCPresent.Checked Then
                If Me.griOLTCTaps.Rows.Count = 0 Then
                    isInconsistent = True
                End If
            End If
            If Me.chkDETCPresent.Checked Then
                If Me.griDETCTaps.Rows.Count = 0 Then
                    isInconsistent = True
                End If
            End If
            If isInconsistent Then
                MessageBox.Show(g_fMain.Translations.GetString("messageBox(11)", ""), g_fMain.Translations.GetString("messageBoxWarningCaption", ""), MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Any of the four text boxes validating copies all four PT_TxtValue values, so the
    ''' configuration matches every box whichever one raised the event.
    ''' </summary>
    Private Sub txtPrimaryVoltage_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNominalPower.Validated, txtPrimaryVoltage.Validated, txtSecondaryVoltage.Validated, txtTertiaryVoltage.Validated
        Try
            m_PT_Header.PtConfiguration.PrimaryVoltage = Me.txtPrimaryVoltage.PT_TxtValue
            m_PT_Header.PtConfiguration.SecondaryVoltage = Me.txtSecondaryVoltage.PT_TxtValue
            m_PT_Header.PtConfiguration.TertiaryVoltage = Me.txtTertiaryVoltage.PT_TxtValue
            m_PT_Header.PtConfiguration.NominalPower = Me.txtNominalPower.PT_TxtValue

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both OLTC side radios. The side is written even while loading, but the consistency
    ''' check runs only for the HV radio's event, so a switch that raises CheckedChanged on both
    ''' radios checks once.
    ''' </summary>
    Private Sub rdOptOLTCHV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdOptOLTCHV.CheckedChanged, rdOptOLTCLV.CheckedChanged
        Try
            ' The side depends only on the HV radio: any state where it is unchecked stores LV_.
            If rdOptOLTCHV.Checked Then
                Me.m_PT_Header.OLTCside = PT_WINDING_SIDE.HV_
            Else
                Me.m_PT_Header.OLTCside = PT_WINDING_SIDE.LV_
            End If
            If Not m_IsLoaded Then
                Exit Sub
            End If
            If sender Is rdOptOLTCHV Then
                VerifyConsistance()
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' DETC counterpart of the OLTC side handler: stores DETCside from the HV radio and checks
    ''' consistency only on the HV radio's event.
    ''' </summary>
    Private Sub rdOptDETCHV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdOptDETCHV.CheckedChanged, rdOptDETCLV.CheckedChanged
        Try
            If rdOptDETCHV.Checked Then
                Me.m_PT_Header.DETCside = PT_WINDING_SIDE.HV_
            Else
                Me.m_PT_Header.DETCside = PT_WINDING_SIDE.LV_
            End If
            If Not m_IsLoaded Then
                Exit Sub
            End If
            If sender Is rdOptDETCHV Then
                VerifyConsistance()
            End If

        Catch ex As Exception
            g_fMain.ManageInternalError(ex)
        End Try
    End Sub


End Class
