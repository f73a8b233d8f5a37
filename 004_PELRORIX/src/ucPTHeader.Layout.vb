' Lays out the header control and fills its taps grid from the PT data held in m_MyData and
' m_PT_Header. LoadTaps copies an array of tap structures into a new DataTable and binds it to a
' grid. ChangeUserControlMessages rewrites the captions whose wording depends on the software's
' naming setting. SetUserControlLayout locks the tabs, then shows, hides or enables controls from
' the phase count, winding type, vector groups and the read-only flag. Each routine adds its name
' to gcNomProc on entry and removes the entry at index Count at ExitProcedure, and errors go to
' GestError, whose result picks retry, skip or exit. Option Compare Text makes string comparisons
' in this file case-insensitive.
Option Compare Text

Imports Ext_Controls
Imports STSPrint

Partial Public Class ucPTHeader
    Inherits System.Windows.Forms.UserControl

#Region " Load Header Information"


    ''' <summary>
    ''' Builds a five-column table with one row per tap, binds it to MyGrid and sets captions,
    ''' bindings and edit rights by column index, so the grid must already hold at least five
    ''' columns in the order Number, Name, Voltage, RWindPresent, RWind. The values are copied into
    ''' the table, so grid edits change the bound table and not MyTaps.
    ''' </summary>
    Private Sub LoadTaps(ByRef MyGrid As DataGridView, ByVal MyTaps() As structures.struct_PTTAP)

        ' The name pushed here is popped at ExitProcedure, so every way out of the routine,
        ' including the Nothing and error paths, must pass through that label to keep the list
        ' balanced.
        gcNomProc.Add("ucPTHeader:LoadTaps")

        On Error GoTo ErrorHandler

        Dim bCurrentLocked As Boolean
        Dim nTapIndex As Integer

        ' m_IsLoaded is saved and forced to False while the grid is rebuilt. It is restored at
        ' ExitProcedure, so its value after the call equals its value before.
        bCurrentLocked = m_IsLoaded
        m_IsLoaded = False

        ' With no array the grid is not touched and keeps whatever data and captions it already
        ' had.
        If MyTaps Is Nothing Then
            GoTo ExitProcedure
        End If

        Dim myRow As DataRow = Nothing
        Dim myTable As DataTable
        Dim myDGVRow As DataGridViewRow
        Dim MyColections As DataColumnCollection
        Dim MyCell As DataGridViewCell

        ' A fresh table is made on every call, so binding it replaces all earlier rows instead of
        ' appending to them.
        myTable = New DataTable("CT_TAPs")
        MyColections = myTable.Columns
        MyColections.Clear()
        MyColections.Add("colNumber", Type.GetType("System.Int32"))
        MyColections.Add("colName", Type.GetType("System.String"))
        MyColections.Add("colVoltage", Type.GetType("System.String"))
        MyColections.Add("colRWindPresent", Type.GetType("System.String"))
        MyColections.Add("colRWind", Type.GetType("System.String"))
        MyColections = Nothing
        ' The loop follows the array's own bounds, so a non-zero lower bound works. An empty array
        ' gives a table with no rows that is still bound, which clears the grid.
        For nTapIndex = MyTaps.GetLowerBound(0) To MyTaps.GetUpperBound(0)

            myRow = myTable.NewRow

            With MyTaps(nTapIndex)
                myRow("colNumber") = .Number
                myRow("colName") = .Name
                ' Voltage and RWind are stored as formatted text in String columns, so the grid
                ' shows and edits display strings rather than numbers. Voltage gets the "V" unit
                ' and RWind gets no unit.
                myRow("colVoltage") = FormatValue(.Voltage, "V", 3, True)
                ' The column is typed String, so this value is converted to text when the row is
                ' filled.
                myRow("colRWindPresent") = .RWindPresent
                myRow("colRWind") = FormatValue(.RWind, "", 3, True)

            End With

            myTable.Rows.Add(myRow)

        Next

        With MyGrid

            ' Set Columns Caption - We Must put the Caption here !
            ' because when clicked, we call the Language/Messages change Sub

            'Setting Columns Caption
            .Columns(0).HeaderText = "#"
            ' Captions come from the Messages lookup by key and are set on every load, so they
            ' follow the current language each time the grid is refilled.
            .Columns(1).HeaderText = Messages("547")
            .Columns(2).HeaderText = Messages("548")
            .Columns(3).HeaderText = Messages("549")
            .Columns(4).HeaderText = Messages("550")


            ' Set Columns Property
            .Columns(0).DataPropertyName = "colNumber"
            ' These names must match the DataTable columns created above. A mismatch leaves that
            ' grid column unbound and empty.
            .Columns(1).DataPropertyName = "colName"
            .Columns(2).DataPropertyName = "colVoltage"
            .Columns(3).DataPropertyName = "colRWindPresent"
            .Columns(4).DataPropertyName = "colRWind"

            ' Set Columns Properties

            For ColCounter As Integer = 0 To .Columns.Count - 1
                ' Every grid column is given a fixed width and has header-click sorting turned
                ' off, so rows keep the order of the MyTaps array.
                .Columns(ColCounter).Resizable = DataGridViewTriState.False
                .Columns(ColCounter).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Assign Data
            .DataSource = myTable

            ' Rows exist only after DataSource is set, so this must follow the binding. The number
            ' cell is read-only, and name and voltage are editable. Cells 3 and 4 keep whatever
            ' ReadOnly setting the grid column already had.
            For Each myDGVRow In .Rows
                MyCell = myDGVRow.Cells(0)
                MyCell.ReadOnly = True

                MyCell = myDGVRow.Cells(1)
                MyCell.ReadOnly = False

                MyCell = myDGVRow.Cells(2)
                MyCell.ReadOnly = False
            Next


        End With

' Reached on the normal, Nothing and error paths alike, so the saved m_IsLoaded value is always
' put back here.
ExitProcedure:

        m_IsLoaded = bCurrentLocked

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

ErrorHandler:

        ' GestError's result decides the recovery: 1 retries the failing line, 2 resumes at the
        ' line after it, and any other value leaves through ExitProcedure.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
        End Select

        GoTo ExitProcedure
    End Sub

    ''' <summary>
    ''' Relabels the dissipation-factor controls. GetTDDesc turns SW_PFNaming into a base text and
    ''' each label appends its own suffix. For example, if GetTDDesc returned "X", lblBushingsTd1n
    ''' would read "X1n" and lblOilTdn would read "Xn".
    ''' </summary>
    Private Sub ChangeUserControlMessages()

        gcNomProc.Add("ucPTHeader:ChangeUserControlMessages")

        On Error GoTo ErrorHandler

        ' The translated group box title carries the marker "§§§", which is replaced by the same
        ' base text the labels below use, so title and labels stay consistent.
        gboTanDelta.Text = g_fMain.Translations.GetString("ucPTHeader.gboTanDelta.Text", "").Replace("§§§", GetTDDesc(m_MyData.SwInfo.SW_PFNaming))

        lblTDTdn.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "n"

        lblBushingsTd1n.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "1n"

        lblBushingsTd2n.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "2n"

        lblOilTdn.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming) & "n"

        chkTolDF.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNaming)

ExitProcedure:

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

ErrorHandler:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
        End Select

        GoTo ExitProcedure
    End Sub

#End Region

#Region " USer Control Layout "

    ''' <summary>
    ''' Applies the current configuration to the controls. It first applies the read-only lock to
    ''' the three tabs and the tolerance fields, then branches on the phase count. The six coupling
    ''' rows depend on PTType, and the twelve bushing rows are handled in three groups of four: rows
    ''' 0-3, 4-7 and 8-11. Those groups follow the primary, secondary and tertiary vector groups in
    ''' three phase and the selected phase in one phase.
    ''' </summary>
    Private Sub SetUserControlLayout()

        gcNomProc.Add("ucPTHeader:SetUserControlLayout")

        On Error GoTo ErrorHandler

        Dim bVisible As Boolean
        Dim nRow As Integer

        ' Header Lock 
        EnableControls(tbpgDescription, (Not m_MyData.FileHeader.ReadOnly_))
        EnableControls(tbpgNominals, (Not m_MyData.FileHeader.ReadOnly_))
        EnableControls(tbpgTolerances, (Not m_MyData.FileHeader.ReadOnly_))

        If Not m_MyData.FileHeader.ReadOnly_ Then
            ' Each tolerance box is editable only when its matching check flag in
            ' m_PT_Header.Tolerances is set. A read-only file disables all four whatever the flags
            ' say.
            txtTolRatio.Enabled = m_PT_Header.Tolerances.ChkRatio
            txtTolResistance.Enabled = m_PT_Header.Tolerances.ChkResistance
            txtTolCapacitance.Enabled = m_PT_Header.Tolerances.ChkCapacitance
            txtTolDF.Enabled = m_PT_Header.Tolerances.ChkDF
        Else
            txtTolRatio.Enabled = False
            txtTolResistance.Enabled = False
            txtTolCapacitance.Enabled = False
            txtTolDF.Enabled = False
        End If


        ' These arrays are parallel: index n in each one refers to the same visual row, and the
        ' loops below index them together. A new row must be added at the same position in every
        ' array of its set, six for couplings and twelve for bushings.
        Dim aLabels() As Label = {lblCnHvLv, lblCnLvT, lblCnHvT, lblCnHvGnd, lblCnLvGnd, lblCnTGnd}
        Dim aCxTextbox() As Ext_Textbox = {txtCnHvLv, txtCnLvT, txtCnHvT, txtCnHvGnd, txtCnLvGnd, txtCnTGnd}
        Dim aTDnTextbox() As Ext_Textbox = {txtTDnHvLv, txtTDnLvT, txtTDnHvT, txtTDnHvGnd, txtTDnLvGnd, txtTDnTGnd}
        Dim aSerials() As System.Windows.Forms.Label = {lblBush_0, lblBush_1, lblBush_2, lblBush_3, lblBush_4, lblBush_5, lblBush_6, lblBush_7, lblBush_8, lblBush_9, lblBush_10, lblBush_11}
        Dim aTextBox() As TextBox = {txtBushSN_0, txtBushSN_1, txtBushSN_2, txtBushSN_3, txtBushSN_4, txtBushSN_5, txtBushSN_6, txtBushSN_7, txtBushSN_8, txtBushSN_9, txtBushSN_10, txtBushSN_11}
        Dim aC1nTextBox() As Ext_Textbox = {txtBushC1n_0, txtBushC1n_1, txtBushC1n_2, txtBushC1n_3, txtBushC1n_4, txtBushC1n_5, txtBushC1n_6, txtBushC1n_7, txtBushC1n_8, txtBushC1n_9, txtBushC1n_10, txtBushC1n_11}
        Dim aTd1nTextBox() As Ext_Textbox = {txtBushTd1n_0, txtBushTd1n_1, txtBushTd1n_2, txtBushTd1n_3, txtBushTd1n_4, txtBushTd1n_5, txtBushTd1n_6, txtBushTd1n_7, txtBushTd1n_8, txtBushTd1n_9, txtBushTd1n_10, txtBushTd1n_11}
        Dim aC2nTextBox() As Ext_Textbox = {txtBushC2n_0, txtBushC2n_1, txtBushC2n_2, txtBushC2n_3, txtBushC2n_4, txtBushC2n_5, txtBushC2n_6, txtBushC2n_7, txtBushC2n_8, txtBushC2n_9, txtBushC2n_10, txtBushC2n_11}
        Dim aTd2nTextBox() As Ext_Textbox = {txtBushTd2n_0, txtBushTd2n_1, txtBushTd2n_2, txtBushTd2n_3, txtBushTd2n_4, txtBushTd2n_5, txtBushTd2n_6, txtBushTd2n_7, txtBushTd2n_8, txtBushTd2n_9, txtBushTd2n_10, txtBushTd2n_11}

        ' Only THREE_ and ONE_ are handled, so any other phase value leaves every visibility
        ' setting as it was.
        Select Case m_PT_Header.PtConfiguration.PTPhase

            Case structures.PT_PHASES.THREE_ ' 3 - Visible All
                cmbPTOnePhase.Visible = False
                cmbPTWindings.Visible = True

                PnlPTConfiguration.Visible = True

                ' bVisible here controls only the tertiary voltage and group controls. A Boolean
                ' starts False, so a type outside the four listed hides them.
                Select Case m_PT_Header.PtConfiguration.PTType
                    Case structures.PT_TYPES.TWOWINDING_, structures.PT_TYPES.AUTOTRASFO2WIND_
                        bVisible = False

                    Case structures.PT_TYPES.THREEWINDING_, structures.PT_TYPES.AUTOTRASFO3WIND_
                        bVisible = True
                End Select

                ' The group combos are editable only for the two- and three-winding types, not the auto types. When the
                ' file is read-only they are left as the tab lock set them.
                If Not m_MyData.FileHeader.ReadOnly_ Then
                    ' The result is True only for TWOWINDING_ and THREEWINDING_. For
                    ' AUTOTRASFO2WIND_ or AUTOTRASFO3WIND_ all three group combos are disabled.
                    cmbGroupPrimary.Enabled = (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_) Or (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.THREEWINDING_)
                    cmbGroupSecondary.Enabled = (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_) Or (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.THREEWINDING_)
                    cmbGroupNumberSecondary.Enabled = (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_) Or (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.THREEWINDING_)
                End If

                lblTertiaryVoltage.Visible = bVisible
                txtTertiaryVoltage.Visible = bVisible
                cmbGroupTertiary.Visible = bVisible
                cmbGroupNumberTertiary.Visible = bVisible

                ' Primary & Secodary Voltage
                For nRow = 0 To 5

                    ' ---------------------------------------------------------------
                    ' Case of a PT - Primary and Secondary Voltages - ( Rows 0,3,4 )
                    ' Case of a PT 3 Windings - ALL
                    ' ---------------------------------------------------------------
                    Select Case m_PT_Header.PtConfiguration.PTType
                        Case structures.PT_TYPES.TWOWINDING_
                            ' Visible Cn/TDn rows per type are: two windings rows 0, 3, 4; auto row 3;
                            ' three windings all six; auto with tertiary rows 2, 3, 5.
                            bVisible = (nRow = 0) Or (nRow = 3) Or (nRow = 4)
                        Case structures.PT_TYPES.AUTOTRASFO2WIND_
                            bVisible = (nRow = 3)
                        Case structures.PT_TYPES.THREEWINDING_
                            bVisible = True
                        Case structures.PT_TYPES.AUTOTRASFO3WIND_
                            bVisible = (nRow = 2) Or (nRow = 3) Or (nRow = 5)
                    End Select

                    ' Label, capacitance box and TDn box of a coupling row are always shown or
                    ' hidden together.
                    aLabels(nRow).Visible = bVisible
                    aCxTextbox(nRow).Visible = bVisible
                    aTDnTextbox(nRow).Visible = bVisible

                Next nRow

                ' Sub-Lok / Serial Grounds
                For nRow = 0 To 3
                    ' ----------------------------------------------------------------------------
                    ' Primary Bshg = Invisible --> Row = 3
                    ' ----------------------------------------------------------------------------
                    Select Case m_PT_Header.PtConfiguration.VectorGroup.Primary
                        ' For example, primary Y shows bushing rows 0, 1 and 2 and hides row 3,
                        ' while YN shows all four.
                        Case Combos.GROUP_PRIMARY_.D_, Combos.GROUP_PRIMARY_.Y_
                            bVisible = (nRow <> 3)
                        Case Combos.GROUP_PRIMARY_.YN_
                            bVisible = True
                    End Select

                    ' The six controls of one bushing row (label, serial, C1n, Td1n, C2n, Td2n)
                    ' always share the same visibility.
                    aSerials(nRow).Visible = bVisible
                    aTextBox(nRow).Visible = bVisible
                    aC1nTextBox(nRow).Visible = bVisible
                    aTd1nTextBox(nRow).Visible = bVisible
                    aC2nTextBox(nRow).Visible = bVisible
                    aTd2nTextBox(nRow).Visible = bVisible

                Next nRow

                For nRow = 4 To 7
                    Select Case m_PT_Header.PtConfiguration.VectorGroup.Secondary
                        Case Combos.GROUP_SECONDARY_.d_, Combos.GROUP_SECONDARY_.y_, Combos.GROUP_SECONDARY_.z_
                            ' Secondary d, y or z hides row 7 and keeps rows 4-6. yn or zn shows
                            ' all four, unless the auto-type override below hides row 7.
                            bVisible = (nRow <> 7)
                        Case Combos.GROUP_SECONDARY_.yn_, Combos.GROUP_SECONDARY_.zn_
                            bVisible = True
                    End Select

                    ' This runs after the group Select so it overrides it. Both auto types hide row
                    ' 7 whatever secondary group is chosen.
                    If (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.AUTOTRASFO2WIND_ Or m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.AUTOTRASFO3WIND_) _
                    And nRow = 7 Then
                        bVisible = False
                    End If

                    aSerials(nRow).Visible = bVisible
                    aTextBox(nRow).Visible = bVisible
                    aC1nTextBox(nRow).Visible = bVisible
                    aTd1nTextBox(nRow).Visible = bVisible
                    aC2nTextBox(nRow).Visible = bVisible
                    aTd2nTextBox(nRow).Visible = bVisible

                Next nRow

                For nRow = 8 To 11
                    ' Two-winding types hide all four tertiary rows whatever the tertiary group
                    ' is. For example, THREEWINDING_ with tertiary d shows rows 8, 9 and 10 and
                    ' hides row 11.
                    If m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_ Or m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.AUTOTRASFO2WIND_ Then
                        bVisible = False
                    Else
                        Select Case m_PT_Header.PtConfiguration.VectorGroup.Tertiary
                            Case Combos.GROUP_TERTIARY_.d_, Combos.GROUP_TERTIARY_.y_, Combos.GROUP_TERTIARY_.z_
                                bVisible = (nRow <> 11)
                            Case Combos.GROUP_TERTIARY_.yn_, Combos.GROUP_TERTIARY_.zn_
                                bVisible = True
                        End Select
                    End If

                    aSerials(nRow).Visible = bVisible
                    aTextBox(nRow).Visible = bVisible
                    aC1nTextBox(nRow).Visible = bVisible
                    aTd1nTextBox(nRow).Visible = bVisible
                    aC2nTextBox(nRow).Visible = bVisible
                    aTd2nTextBox(nRow).Visible = bVisible
                Next nRow

            ' Single phase swaps the configuration panel for the one-phase selector. The winding
            ' type, tertiary voltage and coupling-row rules are the same as in three phase.
            Case structures.PT_PHASES.ONE_ ' 0 - SHow all single phase stuffs.
                cmbPTOnePhase.Visible = True
                cmbPTWindings.Visible = True

                PnlPTConfiguration.Visible = False

                Select Case m_PT_Header.PtConfiguration.PTType
                    Case structures.PT_TYPES.TWOWINDING_, structures.PT_TYPES.AUTOTRASFO2WIND_
                        bVisible = False

                    Case structures.PT_TYPES.THREEWINDING_, structures.PT_TYPES.AUTOTRASFO3WIND_
                        bVisible = True
                End Select

                ' The same enable rule as in three phase: only the non-auto types make the group
                ' combos editable.
                If Not m_MyData.FileHeader.ReadOnly_ Then
                    cmbGroupPrimary.Enabled = (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_) Or (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.THREEWINDING_)
                    cmbGroupSecondary.Enabled = (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_) Or (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.THREEWINDING_)
                    cmbGroupNumberSecondary.Enabled = (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_) Or (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.THREEWINDING_)
                End If

                lblTertiaryVoltage.Visible = bVisible
                txtTertiaryVoltage.Visible = bVisible
                cmbGroupTertiary.Visible = bVisible
                cmbGroupNumberTertiary.Visible = bVisible

                ' Primary & Secodary Voltage
                For nRow = 0 To 5

                    ' ---------------------------------------------------------------
                    ' Case of a PT - Primary and Secondary Voltages - ( Rows 0,3,4 )
                    ' Case of a PT 3 Windings - ALL
                    ' ---------------------------------------------------------------
                    Select Case m_PT_Header.PtConfiguration.PTType
                        ' This is the same coupling-row table as the three-phase branch, so a
                        ' change to either must be made in both.
                        Case structures.PT_TYPES.TWOWINDING_
                            bVisible = (nRow = 0) Or (nRow = 3) Or (nRow = 4)
                        Case structures.PT_TYPES.AUTOTRASFO2WIND_
                            bVisible = (nRow = 3)
                        Case structures.PT_TYPES.THREEWINDING_
                            bVisible = True
                        Case structures.PT_TYPES.AUTOTRASFO3WIND_
                            bVisible = (nRow = 2) Or (nRow = 3) Or (nRow = 5)
                    End Select

                    aLabels(nRow).Visible = bVisible
                    aCxTextbox(nRow).Visible = bVisible
                    aTDnTextbox(nRow).Visible = bVisible

                Next nRow

                ' Sub-Lok / Serial Grounds
                For nRow = 0 To 3
                    ' ---------------------------------------------------------------------
                    ' Only the bushing of the selected phase and the neutral (Row = 3)
                    ' ---------------------------------------------------------------------
                    Select Case m_PT_Header.PtConfiguration.PTOnePhase
                        ' For example, PHASE_B shows primary rows 1 and 3 and hides rows 0 and 2.
                        Case structures.PT_PHASE_.PHASE_A
                            bVisible = (nRow = 0) Or (nRow = 3)
                        Case structures.PT_PHASE_.PHASE_B
                            bVisible = (nRow = 1) Or (nRow = 3)
                        Case structures.PT_PHASE_.PHASE_C
                            bVisible = (nRow = 2) Or (nRow = 3)
                    End Select

                    aSerials(nRow).Visible = bVisible
                    aTextBox(nRow).Visible = bVisible
                    aC1nTextBox(nRow).Visible = bVisible
                    aTd1nTextBox(nRow).Visible = bVisible
                    aC2nTextBox(nRow).Visible = bVisible
                    aTd2nTextBox(nRow).Visible = bVisible

                Next nRow

                For nRow = 4 To 7
                    Select Case m_PT_Header.PtConfiguration.PTOnePhase
                        Case structures.PT_PHASE_.PHASE_A
                            ' Each group shows its phase row plus its fourth row. For example,
                            ' PHASE_C shows rows 6 and 7, and the auto types then lose row 7
                            ' through the override below.
                            bVisible = (nRow = 4) Or (nRow = 7)
                        Case structures.PT_PHASE_.PHASE_B
                            bVisible = (nRow = 5) Or (nRow = 7)
                        Case structures.PT_PHASE_.PHASE_C
                            bVisible = (nRow = 6) Or (nRow = 7)
                    End Select

                    ' This is the same override as in three phase: auto types never show row 7.
                    If (m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.AUTOTRASFO2WIND_ Or m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.AUTOTRASFO3WIND_) _
                    And nRow = 7 Then
                        bVisible = False
                    End If

                    aSerials(nRow).Visible = bVisible
                    aTextBox(nRow).Visible = bVisible
                    aC1nTextBox(nRow).Visible = bVisible
                    aTd1nTextBox(nRow).Visible = bVisible
                    aC2nTextBox(nRow).Visible = bVisible
                    aTd2nTextBox(nRow).Visible = bVisible

                Next nRow

                For nRow = 8 To 11
                    ' For example, PHASE_A with THREEWINDING_ shows tertiary rows 8 and 11.
                    ' Two-winding types hide all four regardless of phase.
                    If m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.TWOWINDING_ Or m_PT_Header.PtConfiguration.PTType = structures.PT_TYPES.AUTOTRASFO2WIND_ Then
                        bVisible = False
                    Else
                        Select Case m_PT_Header.PtConfiguration.PTOnePhase
                            Case structures.PT_PHASE_.PHASE_A
                                bVisible = (nRow = 8) Or (nRow = 11)
                            Case structures.PT_PHASE_.PHASE_B
                                bVisible = (nRow = 9) Or (nRow = 11)
                            Case structures.PT_PHASE_.PHASE_C
                                bVisible = (nRow = 10) Or (nRow = 11)
                        End Select
                    End If

                    aSerials(nRow).Visible = bVisible
                    aTextBox(nRow).Visible = bVisible
                    aC1nTextBox(nRow).Visible = bVisible
                    aTd1nTextBox(nRow).Visible = bVisible
                    aC2nTextBox(nRow).Visible = bVisible
                    aTd2nTextBox(nRow).Visible = bVisible

                Next nRow

        End Select

' All three bushing groups and the coupling rows have been set when control reaches here from
' either phase branch.
ExitProcedure:

        gcNomProc.Remove(gcNomProc.Count)
        Exit Sub

ErrorHandler:

        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
        End Select

        GoTo ExitProcedure

    End Sub

#End Region

End Class
