' Provides the editing surface for one current-transformer header held in m_CT_Header: combo boxes
' for standard, type and class, tolerance check boxes, a grid of taps and options for conventional
' or non-conventional devices. Every handler writes the user's change straight into m_CT_Header,
' and the tap edits (insert, append, delete, double-click) rebuild the grid through LoadTaps. The
' m_IsLoaded flag is shared state: it is False while the control loads or the grid is rebound, and
' the change handlers exit early then. The grid row is tracked as the 1-based m_SelectedTap, and
' the tap array is indexed from 0, so the code converts with ±1 throughout. Most procedures push
' their name on gcNomProc on entry and pop it at EXIT_Function, and GestError decides after an
' error whether to resume, skip the line or leave.
Option Compare Text

Partial Public Class ucCTHeader
    Inherits UserControl

#Region "PRIVATE - Functions"
    ''' <summary>
    ''' Rebuilds the taps grid from MyTaps by binding a new DataTable with one row per tap, then
    ''' reselects row m_SelectedTap - 1. A Nothing array leaves the grid as it is. The primary
    ''' current is formatted with 1 passed to FormatValue and the two knee values with 3.
    ''' </summary>
    Private Sub LoadTaps(ByVal MyTaps() As STSPrint.structures.struct_CTTAP)
        ' ---------------------------------------------------------------
        ' Procedure   : LoadTaps
        '
        ' Description : Load the Taps list
        '
        ' Parameters  : MyTaps As STSPrint.structures.struct_CTTAP()
        ' ---------------------------------------------------------------
        gcNomProc.Add("ucCTHeader:LoadTaps")

        ' Errors go to ERR_Control. There GestError returns Resume (retry the failing line),
        ' ResumeNext (skip it) or Undefined, which falls through to EXIT_Function so the cleanup
        ' below still runs.
        On Error GoTo ERR_Control

        Dim MyIndex As Integer
        Dim blnLoadedTmp As Boolean

        ' m_IsLoaded is saved and cleared so that RowEnter events raised by rebinding and
        ' reselecting rows do not overwrite m_SelectedTap. It is restored at EXIT_Function on
        ' every path, including after an error.
        blnLoadedTmp = m_IsLoaded
        m_IsLoaded = False

        If Not MyTaps Is Nothing Then
            Dim dtrTapsRow As DataRow = Nothing
            Dim dtbTaps As New DataTable("CT_TAPs")

            With dtbTaps.Columns
                .Clear()
                .Add("colNumber", System.Type.GetType("System.Int32"))
                .Add("colName", System.Type.GetType("System.String"))
                .Add("colPrimaryCurrent", System.Type.GetType("System.String"))
                .Add("colCurrentKnee", System.Type.GetType("System.String"))
                .Add("colVoltageKnee", System.Type.GetType("System.String"))
            End With

            For MyIndex = MyTaps.GetLowerBound(0) To MyTaps.GetUpperBound(0)
                dtrTapsRow = dtbTaps.NewRow()
                With MyTaps(MyIndex)
                    dtrTapsRow.Item("colNumber") = .Number
                    dtrTapsRow.Item("colName") = .Name
                    dtrTapsRow.Item("colPrimaryCurrent") = FormatValue(.PrimaryCurrent, " ", 1, True)
                    dtrTapsRow.Item("colCurrentKnee") = FormatValue(.CurrentKnee, " ", 3, True)
                    dtrTapsRow.Item("colVoltageKnee") = FormatValue(.VoltageKnee, " ", 3, True)
                End With
                dtbTaps.Rows.Add(dtrTapsRow)
            Next MyIndex

            With griCTTaps
                ' These settings reach only the columns the grid has before the new table is bound
                ' below.
                For MyIndex = 0 To .Columns.Count - 1
                    .Columns(MyIndex).Resizable = DataGridViewTriState.False
                    .Columns(MyIndex).SortMode = DataGridViewColumnSortMode.NotSortable
                Next MyIndex

                .DataSource = dtbTaps

                ' m_SelectedTap is 1-based. For example, a value of 2 selects grid row 1, and
                ' every other row is deselected.
                For MyIndex = 0 To .RowCount - 1
                    If MyIndex = m_SelectedTap - 1 Then
                        .Rows(MyIndex).Selected = True
                    Else
                        .Rows(MyIndex).Selected = False
                    End If
                Next MyIndex
            End With
        End If

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        m_IsLoaded = blnLoadedTmp
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "PRIVATE - Events"
    Private Sub EventLoad_ucCTHeader(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        gcNomProc.Add("ucCTHeader:EventLoad_ucCTHeader")

        On Error GoTo ERR_Control

        ' The flag stays False while translation and layout change control values, so the change
        ' handlers ignore those programmatic updates. Handlers start reacting only once it is set
        ' True at the end.
        m_IsLoaded = False

        MDGlobal.g_fMain.Translations.TranslateControls(Name, Me)

        Call SetUserControlLayout()
        Call ChangeUserControlMessages()

        m_IsLoaded = True

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub EventValidated_UserControl(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Validated
        ' Passes the validation on to the container with the original sender and arguments.
        RaiseEvent EventUserControlValidated(sender, e)
    End Sub

    Private Sub EventVisibleChanged_ucCTHeader(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles Me.VisibleChanged

        ' Each time the control is shown again, it reopens on the description tab.
        If Me.Visible Then
            tbcCTHeader.SelectedTab = tbpDescription
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three combos, and it tells them apart by sender. The class list
    ''' depends on both the CT type and the standard, so a change to either reloads cmbClass for the
    ''' current pair.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbCTClass(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles cmbStandard.SelectedIndexChanged, cmbClass.SelectedIndexChanged, cmbType.SelectedIndexChanged
        gcNomProc.Add("ucCTHeader:EventSelectedIndexChanged_cmbCTClass")

        On Error GoTo ERR_Control

        If Not m_IsLoaded Then GoTo EXIT_Function

        If sender Is cmbStandard Then
            m_CT_Header.Standard = Combos.GetOutputStandard(cmbStandard.SelectedIndex)

            If m_CT_Header.CTType = STSPrint.structures.CT_TYPE.MEASURING_ Then
                Call Combos.LoadComboMeasuringClasses(cmbClass, m_CT_Header.Standard)
            Else
                Call Combos.LoadComboProtectionClasses(cmbClass, m_CT_Header.Standard)
            End If

        ElseIf sender Is cmbType Then
            ' The type is stored before the class list is reloaded, so the reload uses the new
            ' type. The factor label takes message 545 for measuring CTs and message 546 for the
            ' other type.
            m_CT_Header.CTType = Combos.GetOutputCTType(cmbType.SelectedIndex)
            If m_CT_Header.CTType = STSPrint.structures.CT_TYPE.MEASURING_ Then
                Call Combos.LoadComboMeasuringClasses(cmbClass, m_CT_Header.Standard)
                lblFactor.Text = MDMessages.Messages(545)
            Else
                Call Combos.LoadComboProtectionClasses(cmbClass, m_CT_Header.Standard)
                lblFactor.Text = MDMessages.Messages(546)
            End If

        ElseIf sender Is cmbClass Then
            If m_CT_Header.CTType = STSPrint.structures.CT_TYPE.MEASURING_ Then
                ' The selected index is turned into a class value using the current type and
                ' standard, so the same index can mean different classes after either one changes.
                m_CT_Header.Class_ = Combos.GetOutputMeasuringClasses(cmbClass.SelectedIndex, m_CT_Header.Standard)
            Else
                m_CT_Header.Class_ = Combos.GetOutputProtectionClasses(cmbClass.SelectedIndex, m_CT_Header.Standard)
            End If
        End If

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "PRIVATE - Events Tolerances"
    ''' <summary>
    ''' Sets every tolerance flag in m_CT_Header and every tolerance check box to the state of the
    ''' master box. It also enables the tolerance text boxes that exist: ratio, polarity, burden cos
    ''' phi, clamp, capacitance and DF.
    ''' </summary>
    Private Sub chkAllTolerances_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkAllTolerances.CheckedChanged
        gcNomProc.Add("ucCTHeader:chkAllTolerances_CheckedChanged")

        On Error GoTo ERR_Control

        If Not m_IsLoaded Then GoTo EXIT_Function

        With CType(sender, CheckBox)
            ' Disable check status management
            RemoveHandler chkRatio.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            ' The per-item handler is detached first. Otherwise each box set below would run it,
            ' recompute the master state mid-update and set chkAllTolerances back while it is
            ' still being applied.
            RemoveHandler chkPolarity.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkBurdenVA.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkBurdenCosFi.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkClamp.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkKneeV.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkKneeI.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkResistance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkCapacitance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            RemoveHandler chkDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances

            m_CT_Header.Tolerances.ChkAll = .Checked

            m_CT_Header.Tolerances.ChkRatio = .Checked
            chkRatio.Checked = .Checked
            txtTolRatio.Enabled = .Checked

            m_CT_Header.Tolerances.ChkPolarity = .Checked
            chkPolarity.Checked = .Checked
            txtTolPolarity.Enabled = .Checked

            m_CT_Header.Tolerances.ChkBurdenVA = .Checked
            chkBurdenVA.Checked = .Checked

            m_CT_Header.Tolerances.ChkBurdenCosFi = .Checked
            chkBurdenCosFi.Checked = .Checked
            txtTolBurdenCosFi.Enabled = .Checked

            m_CT_Header.Tolerances.ChkClamp = .Checked
            chkClamp.Checked = .Checked
            txtTolClamp.Enabled = .Checked

            m_CT_Header.Tolerances.ChkKneeV = .Checked
            chkKneeV.Checked = .Checked
            m_CT_Header.Tolerances.ChkKneeI = .Checked
            chkKneeI.Checked = .Checked

            m_CT_Header.Tolerances.ChkResistance = .Checked
            chkResistance.Checked = .Checked

            m_CT_Header.Tolerances.ChkCapacitance = .Checked
            chkCapacitance.Checked = .Checked
            txtTolCapacitance.Enabled = .Checked

            m_CT_Header.Tolerances.ChkDF = .Checked
            chkDF.Checked = .Checked
            txtTolDF.Enabled = .Checked

            ' Enable Check status management
            AddHandler chkRatio.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkPolarity.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkBurdenVA.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkBurdenCosFi.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkClamp.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkKneeV.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkKneeI.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkResistance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkCapacitance.CheckedChanged, AddressOf EventCheckedChanged_Tolerances
            AddHandler chkDF.CheckedChanged, AddressOf EventCheckedChanged_Tolerances

            Call SetUserControlLayout()
        End With

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Stores one box's state in its tolerance flag and enables the matching text box where there
    ''' is one. It then sets the master box to the AND of all ten boxes.
    ''' </summary>
    Private Sub EventCheckedChanged_Tolerances(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chkBurdenCosFi.CheckedChanged, chkBurdenVA.CheckedChanged, chkPolarity.CheckedChanged, chkRatio.CheckedChanged, _
            chkCapacitance.CheckedChanged, chkResistance.CheckedChanged, chkKneeI.CheckedChanged, chkKneeV.CheckedChanged, _
            chkClamp.CheckedChanged, chkDF.CheckedChanged
        ' Manage chkAllTolerances
        gcNomProc.Add("ucCTHeader:EventCheckedChanged_Tolerances")

        On Error GoTo ERR_Control

        If Not m_IsLoaded Then GoTo EXIT_Function

        Dim blnValue As Boolean

        With CType(sender, CheckBox)
            If .Equals(chkRatio) Then
                m_CT_Header.Tolerances.ChkRatio = .Checked
                txtTolRatio.Enabled = .Checked
            ElseIf .Equals(chkPolarity) Then
                m_CT_Header.Tolerances.ChkPolarity = .Checked
                txtTolPolarity.Enabled = .Checked
            ElseIf .Equals(chkBurdenVA) Then
                m_CT_Header.Tolerances.ChkBurdenVA = .Checked
            ElseIf .Equals(chkBurdenCosFi) Then
                m_CT_Header.Tolerances.ChkBurdenCosFi = .Checked
                txtTolBurdenCosFi.Enabled = .Checked
            ElseIf .Equals(chkClamp) Then
                m_CT_Header.Tolerances.ChkClamp = .Checked
                txtTolClamp.Enabled = .Checked

            ElseIf .Equals(chkKneeV) Then
                m_CT_Header.Tolerances.ChkKneeV = .Checked
            ElseIf .Equals(chkKneeI) Then
                m_CT_Header.Tolerances.ChkKneeI = .Checked
            ElseIf .Equals(chkResistance) Then
                m_CT_Header.Tolerances.ChkResistance = .Checked
            ElseIf .Equals(chkCapacitance) Then
                m_CT_Header.Tolerances.ChkCapacitance = .Checked
                txtTolCapacitance.Enabled = .Checked
            ElseIf .Equals(chkDF) Then
                m_CT_Header.Tolerances.ChkDF = .Checked
                txtTolDF.Enabled = .Checked
            End If

            ' For example, if all ten boxes are checked and the user clears chkDF, blnValue
            ' becomes False, so the master box is cleared while the other nine stay checked.
            blnValue = (chkRatio.Checked And chkPolarity.Checked And chkBurdenVA.Checked And chkBurdenCosFi.Checked And chkClamp.Checked And _
                       chkKneeV.Checked And chkKneeI.Checked And _
                       chkResistance.Checked And chkCapacitance.Checked And chkDF.Checked)

        End With

        If blnValue <> chkAllTolerances.Checked Then
            ' The master handler is detached while its box is updated, because that handler would
            ' otherwise copy the new state onto all ten boxes.
            RemoveHandler chkAllTolerances.CheckedChanged, AddressOf chkAllTolerances_CheckedChanged

            chkAllTolerances.Checked = blnValue
            m_CT_Header.Tolerances.ChkAll = chkAllTolerances.Checked

            ' Enable chkAllTolerances checked status management
            AddHandler chkAllTolerances.CheckedChanged, AddressOf chkAllTolerances_CheckedChanged
        End If

        Call SetUserControlLayout()

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "PRIVATE - Events Taps"

    ''' <summary>
    ''' Opens the tap editor on a clone of the selected tap. The edit is written back to the array
    ''' and the grid is reloaded only when the dialog returns OK, so Cancel leaves the tap
    ''' unchanged.
    ''' </summary>
    Private Sub EventMouseDoubleClick_griCTTaps(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles griCTTaps.MouseDoubleClick

        gcNomProc.Add("ucCTHeader:EventMouseDoubleClick_griCTTaps")

        On Error GoTo ERR_Control

        If Not m_IsLoaded Then GoTo EXIT_Function

        If Not m_CT_Header.Taps Is Nothing Then
            ' m_SelectedTap is converted to an array index, and the editor opens only when that
            ' index is inside the array bounds.
            If m_SelectedTap - 1 >= m_CT_Header.Taps.GetLowerBound(0) And _
               m_SelectedTap - 1 <= m_CT_Header.Taps.GetUpperBound(0) Then

                Using FrmCTTapEdit As New FrmCTTapEdit()

                With FrmCTTapEdit
                    .PT_CTTap = m_CT_Header.Taps(m_SelectedTap - 1).Clone     ' INPUT / OUTPUT
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        m_CT_Header.Taps(m_SelectedTap - 1) = .PT_CTTap.Clone

                        Call LoadTaps(m_CT_Header.Taps)
                    End If
                End With
                End Using
            End If
        End If

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Records the entered grid row as the 1-based m_SelectedTap, for example row 0 gives 1. This
    ''' is skipped while LoadTaps rebinds the grid, and for rows outside the tap array.
    ''' </summary>
    Private Sub EventRowEnter_griCTTaps(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles griCTTaps.RowEnter

        gcNomProc.Add("ucCTHeader:EventRowEnter_griCTTaps")

        On Error GoTo ERR_Control

        If Not m_IsLoaded Then GoTo EXIT_Function

        Dim intRow As Integer
        If Not m_CT_Header.Taps Is Nothing Then
            intRow = e.RowIndex

            If intRow >= m_CT_Header.Taps.GetLowerBound(0) And _
               intRow <= m_CT_Header.Taps.GetUpperBound(0) Then
                m_SelectedTap = intRow + 1
            End If
        End If

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Inserts a new tap at the selected position and shifts the selected tap and those after it
    ''' down by one. The new tap copies the selected tap's primary current and gets fixed knee
    ''' values.
    ''' </summary>
    Private Sub TapsInsert()
        gcNomProc.Add("ucCTHeader:TapsInsert")

        On Error GoTo ERR_Control

        Dim myIndex As Integer

        ' When taps exist but the selection is outside the array, nothing is inserted.
        If Not m_CT_Header.Taps Is Nothing AndAlso _
           (m_SelectedTap - 1 < m_CT_Header.Taps.GetLowerBound(0) Or _
           m_SelectedTap - 1 > m_CT_Header.Taps.GetUpperBound(0)) Then GoTo EXIT_Function

        ' An upper bound of 49 means 50 taps are already present, so the warning is shown and no
        ' tap is added.
        If Not m_CT_Header.Taps Is Nothing AndAlso m_CT_Header.Taps.GetUpperBound(0) = 49 Then
            MessageBox.Show(g_fMain.Translations.GetString("messageBox(31)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo EXIT_Function
        End If

        Dim dblPrimaryCurrent As Double = 10

        ' With no taps yet, a one-element array is created and the new tap becomes tap 1 at index
        ' 0. It then receives the default primary current of 10 set above.
        If m_CT_Header.Taps Is Nothing Then
            ReDim m_CT_Header.Taps(0)

            m_SelectedTap = 1
        Else
            ReDim Preserve m_CT_Header.Taps(m_CT_Header.Taps.GetUpperBound(0) + 1)
            ' The primary current is read before the shift, so it comes from the tap that was
            ' selected.
            dblPrimaryCurrent = m_CT_Header.Taps(m_SelectedTap - 1).PrimaryCurrent

            ' Works from the end backwards so no tap is overwritten before it is copied. For
            ' example, with 3 taps and m_SelectedTap = 2, the array grows to index 3. Index 2 is
            ' copied to 3 as number 4, then index 1 is copied to 2 as number 3. Index 1 is then
            ' free for the new tap "T2". The shifted taps keep their names.
            For myIndex = m_CT_Header.Taps.GetUpperBound(0) To m_SelectedTap Step -1
                m_CT_Header.Taps(myIndex - 1).Number = myIndex + 1
                m_CT_Header.Taps(myIndex) = m_CT_Header.Taps(myIndex - 1).Clone     ' INPUT / OUTPUT
            Next myIndex
        End If

        With m_CT_Header.Taps(m_SelectedTap - 1)
            .Number = m_SelectedTap
            .Name = "T" & m_SelectedTap
            .PrimaryCurrent = dblPrimaryCurrent
            .CurrentKnee = 0.05
            .VoltageKnee = 200
        End With

        Call LoadTaps(m_CT_Header.Taps)

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Adds a tap after the last one. Its primary current is half of the last tap's, for example
    ''' 100 gives 50, and its name and number are the new 1-based count.
    ''' </summary>
    Private Sub TapsAppend()
        gcNomProc.Add("ucCTHeader:TapsAppend")

        On Error GoTo ERR_Control

        Dim dblPrimaryCurrent As Double

        If Not m_CT_Header.Taps Is Nothing AndAlso m_CT_Header.Taps.GetUpperBound(0) = 49 Then
            MessageBox.Show(g_fMain.Translations.GetString("messageBox(31)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo EXIT_Function
        End If

        ' When the array is Nothing, a single element is created and m_SelectedTap is set to 1.
        ' This branch assigns no field values to that element.
        If m_CT_Header.Taps Is Nothing Then
            ReDim m_CT_Header.Taps(0)

            m_SelectedTap = 1
        Else
            ' The halved current is read before ReDim Preserve, while the last index still refers
            ' to the existing final tap.
            dblPrimaryCurrent = m_CT_Header.Taps(m_CT_Header.Taps.GetUpperBound(0)).PrimaryCurrent / 2
            ReDim Preserve m_CT_Header.Taps(m_CT_Header.Taps.GetUpperBound(0) + 1)

            With m_CT_Header.Taps(m_CT_Header.Taps.GetUpperBound(0))
                .Number = m_CT_Header.Taps.GetUpperBound(0) + 1
                .Name = "T" & (m_CT_Header.Taps.GetUpperBound(0) + 1)
                .PrimaryCurrent = dblPrimaryCurrent
                .CurrentKnee = 0.05
                .VoltageKnee = 200
            End With
        End If

        Call LoadTaps(m_CT_Header.Taps)

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Removes the selected tap after the user confirms. Later taps move up one place and are
    ''' renumbered, and the selection is clamped to the new length.
    ''' </summary>
    Private Sub TapsDelete()
        Dim MyIndex As Integer

        gcNomProc.Add("ucCTHeader:TapsDelete")

        On Error GoTo ERR_Control

        If m_SelectedTap - 1 < m_CT_Header.Taps.GetLowerBound(0) Or m_SelectedTap - 1 > m_CT_Header.Taps.GetUpperBound(0) Then GoTo EXIT_Function

        ' The last remaining tap cannot be deleted. This is checked on both the array bound and
        ' the grid row count.
        If m_CT_Header.Taps.GetUpperBound(0) = 0 Or griCTTaps.RowCount = 1 Then

            MessageBox.Show(g_fMain.Translations.GetString("messageBox(27)", ""), "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo EXIT_Function
        End If

        If MessageBox.Show(g_fMain.Translations.GetString("messageBox(26)", ""), "PADS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then GoTo EXIT_Function

        ' For example, with taps 1-3 and m_SelectedTap = 2, index 2 is copied to index 1 and
        ' numbered 2, then the array is cut to indices 0-1.
        For MyIndex = m_SelectedTap - 1 To m_CT_Header.Taps.GetUpperBound(0) - 1
            m_CT_Header.Taps(MyIndex) = m_CT_Header.Taps(MyIndex + 1).Clone() ' INPUT / OUTPUT

            m_CT_Header.Taps(MyIndex).Number = MyIndex + 1
        Next MyIndex

        ReDim Preserve m_CT_Header.Taps(m_CT_Header.Taps.GetUpperBound(0) - 1)
        ' When the last tap is deleted, the selection moves to the new last tap. For example,
        ' deleting tap 3 of 3 leaves m_SelectedTap at 2.
        If m_SelectedTap > m_CT_Header.Taps.Length Then
            m_SelectedTap = m_CT_Header.Taps.Length
        End If

        Call LoadTaps(m_CT_Header.Taps)

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

#Region "PRIVATE - Events Description"
    ''' <summary>
    ''' Passes each tap menu item on to its insert, append or delete routine, chosen by sender.
    ''' </summary>
    Private Sub EventClick_mnuTaps(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles mnuTapsInsert.Click, mnuTapsAppend.Click, mnuTapsDelete.Click
        If sender Is mnuTapsInsert Then
            Call TapsInsert()
        ElseIf sender Is mnuTapsAppend Then
            Call TapsAppend()
        ElseIf sender Is mnuTapsDelete Then
            Call TapsDelete()
        End If
    End Sub

    Private Sub tbpDescription_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tbpDescription.ClientSizeChanged
        ' Repaints the whole control whenever the description page is resized.
        Me.Refresh()
    End Sub
#End Region

#Region "PRIVATE - Events IEC"
    Private Sub optConventional_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optConventional.CheckedChanged
        ' Conventional CT
        gcNomProc.Add("ucCTHeader:optConventional_CheckedChanged")

        On Error GoTo ERR_Control

        ' Unchecking an option also raises CheckedChanged, so only the option that has just become
        ' checked applies its layout.
        If Not optConventional.Checked Then GoTo EXIT_Function

        gboNominals.Visible = True
        grpIECNominals.Visible = False
        ' Moves and resizes the CT type group to fill the space used by the conventional layout,
        ' and shows the taps group in place of the available-devices group.
        gboCTType.Location = New Point(9, 109)
        gboCTType.Height = 191
        gboCTTaps.Visible = True
        grpAvailableDevices.Visible = False

        chkBurdenVA.Enabled = True
        chkBurdenCosFi.Enabled = True
        chkClamp.Enabled = True
        chkKneeV.Enabled = True
        chkKneeI.Enabled = True

        ' The container is notified after the layout and check box states have been updated.
        RaiseEvent EventUserChangedTransformType(Me, Nothing)

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub optNotConventional_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNotConventional.CheckedChanged
        ' Not Conventional CT
        gcNomProc.Add("ucCTHeader:optNotConventional_CheckedChanged")

        On Error GoTo ERR_Control

        If Not optNotConventional.Checked Then GoTo EXIT_Function

        gboNominals.Visible = False
        grpIECNominals.Visible = True
        ' Moves the CT type group lower and makes it shorter for the non-conventional layout,
        ' which shows the IEC nominals and available devices instead of taps.
        gboCTType.Location = New Point(9, 211)
        gboCTType.Height = 89
        gboCTTaps.Visible = False
        grpAvailableDevices.Visible = True

        ' The burden, clamp and knee tolerance boxes are disabled here but keep their checked
        ' state and their flags in m_CT_Header.
        chkBurdenVA.Enabled = False
        chkBurdenCosFi.Enabled = False
        chkClamp.Enabled = False
        chkKneeV.Enabled = False
        chkKneeI.Enabled = False

        RaiseEvent EventUserChangedTransformType(Me, Nothing)

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Lists the network adapters in cmbNetworks by having eth_get_adapt write NetworkAdapters.csv
    ''' in the IEC9 folder and then reading that file.
    ''' </summary>
    Private Sub btnScanNetworks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnScanNetworks.Click

        gcNomProc.Add("ucCTHeader:btnScanNetworks_Click")

        On Error GoTo ERR_Control


        ' The folder is created if it is missing, so the adapter call has somewhere to write the
        ' file.
        If Not System.IO.Directory.Exists(Constants.IEC9_FOLDER) Then
            System.IO.Directory.CreateDirectory(Constants.IEC9_FOLDER)
        End If

        Dim strAdapters As String = System.IO.Path.Combine(Constants.IEC9_FOLDER, "NetworkAdapters.csv")
        ' Any file left by an earlier scan is deleted first, so it cannot be read as the result of
        ' this one.
        System.IO.File.Delete(strAdapters)

        Cursor = Cursors.WaitCursor
        Dim Ret As Integer = FrmMain.eth_get_adapt(strAdapters)
        Cursor = Cursors.Arrow
        ' A negative return or a return of 4 is reported as a failed search, and the combo keeps
        ' its previous items.
        If Ret < 0 Or Ret = 4 Then
            MessageBox.Show("Error adapters search", "PADS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo EXIT_Function
        End If

        Me.cmbNetworks.Items.Clear()
        Using sr As System.IO.StreamReader = New System.IO.StreamReader(strAdapters)
            Dim sAdapterLine As String
            sAdapterLine = sr.ReadLine()
            ' Comparing with Nothing treats it as an empty string, so the loop ends at end of file
            ' and also at the first blank line.
            While sAdapterLine <> Nothing
                Dim MyRow As String = sAdapterLine
                ' Each line is split on ';' and its second field is shown in the combo.
                Dim MyFields() As String = MyRow.Split(";"c)
                Me.cmbNetworks.Items.Add(MyFields(1))
                sAdapterLine = sr.ReadLine()
            End While
        End Using

        If Me.cmbNetworks.Items.Count > 0 Then
            Me.cmbNetworks.SelectedIndex = 0
        End If

        GoTo EXIT_Function
ERR_Control:
        nGestError = GestError(False)
        Select Case nGestError
            Case ErrAction.Resume
                Resume
            Case ErrAction.ResumeNext
                Resume Next
            Case ErrAction.Undefined
        End Select
EXIT_Function:
        ' The arrow cursor is set here again, so it is restored even when an error skips the
        ' normal reset after the adapter call.
        Me.Cursor = Cursors.Arrow
        gcNomProc.Remove(gcNomProc.Count)
    End Sub


#End Region

End Class
