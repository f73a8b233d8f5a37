' Fills Windows Forms combo boxes with localized choices for tan-delta test types, reactor
' capacitance, measurement modes, earth and graph Y axes, inductor counts and primary groups, and
' converts between a list position and the enum value it stands for. Most groups pair a Load
' routine that rebuilds the items with a Set routine that finds an enum value's position and
' selects it, and a GetOutput routine that turns a selected position back into an enum.
' Table-backed lists keep a module-level table keyed by position 0..n-1 that the Load routine
' refills in step with the items. Load must therefore run before Set or GetOutput on the same
' table, and a later Load with another test type reshapes both the list and its keys. Simpler
' lists have no table and tie each position directly to the enum's numeric value.
Option Compare Text

Namespace STSPrint
Partial Public Module Combos

#Region "TD PT"
    ''' <summary>
    ''' Finds the position of TDTestType in htTDTestTypesPT and selects it in MyCombo; the table
    ''' must already hold keys 0..n-1 that line up with the combo items. Returns True whenever the
    ''' value is found, even if MyCombo is Nothing or too short to take the selection.
    ''' </summary>
    Public Function SetComboTDTestTypesPT(ByRef MyCombo As ComboBox, TDTestType As structures.TDTESTTYPE) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        ' idx_cb advances once per miss, so on a match it equals the key i. For example, a value
        ' stored under key 2 stops the loop with idx_cb = 2, and item 2 is selected.
        For i = 0 To htTDTestTypesPT.Keys.Count - 1
            If CInt(htTDTestTypesPT.Item(i)) = TDTestType Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    ' A found position beyond the loaded items leaves the selection as it was, but
                    ' the function still reports True.
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    Public Function GetOutputTDTestTypePT(ByVal idx As Integer) As structures.TDTESTTYPE
        ' idx is a combo position, used directly as the table key; the result depends on the order
        ' in which the table was last filled.
        Return CType(htTDTestTypesPT.Item(idx), structures.TDTESTTYPE)
    End Function
#End Region

#Region "TD CB"
    ''' <summary>
    ''' Rebuilds a two-entry list: position 0 is CB_ and position 1 is CUSTOM_. Each label comes
    ''' from GetTDTypeDesc, so the shown text and the stored enum always come from the same value.
    ''' </summary>
    Public Sub LoadComboTDTestTypesCB(ByRef MyCombo As ComboBox)
        Dim selidx As Integer
        Dim idx As Integer
        ' The selection is read before Items.Clear, which resets SelectedIndex to -1. MyCombo is
        ' used without a Nothing check here, so callers must pass a real control.
        selidx = MyCombo.SelectedIndex
        idx = -1
        ' The table and the items are cleared together, so key k and item k always describe the
        ' same choice.
        htTDTestTypesCB.Clear() : With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CB_))
            ' idx starts at -1, so the first entry gets key 0, the same as its item position.
            idx += 1 : htTDTestTypesCB.Add(idx, structures.TDTESTTYPE.CB_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CUSTOM_))
            idx += 1 : htTDTestTypesCB.Add(idx, structures.TDTESTTYPE.CUSTOM_)
        End With
        ' The old position is kept only if it still fits the new list; otherwise the first item is
        ' chosen. Setting SelectedIndex raises the control's SelectedIndexChanged event either
        ' way.
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as the PT version, but over htTDTestTypesCB as filled by LoadComboTDTestTypesCB;
    ''' for example, CUSTOM_ is found at key 1 and item 1 is selected.
    ''' </summary>
    Public Function SetComboTDTestTypesCB(ByRef MyCombo As ComboBox, TDTestType As structures.TDTESTTYPE) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To htTDTestTypesCB.Keys.Count - 1
            If CInt(htTDTestTypesCB.Item(i)) = TDTestType Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' Position 0 gives CB_ and position 1 gives CUSTOM_, as long as the last Load filled the
    ''' table.
    ''' </summary>
    Public Function GetOutputTDTestTypeCB(ByVal idx As Integer) As structures.TDTESTTYPE
        Return CType(htTDTestTypesCB.Item(idx), structures.TDTESTTYPE)
    End Function
#End Region

#Region "TD REACTOR"
    ''' <summary>
    ''' Rebuilds seven entries in a fixed order: the three single-phase reactor types at positions 0
    ''' to 2, the three phase-pair types at 3 to 5, and CUSTOM_ at 6.
    ''' </summary>
    Public Sub LoadComboTDTestTypesReactor(ByRef MyCombo As ComboBox)
        Dim selidx As Integer
        Dim idx As Integer
        selidx = MyCombo.SelectedIndex
        idx = -1
        htTDTestTypesReactor.Clear() : With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.REACTOR_A_))
            idx += 1 : htTDTestTypesReactor.Add(idx, structures.TDTESTTYPE.REACTOR_A_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.REACTOR_B_))
            idx += 1 : htTDTestTypesReactor.Add(idx, structures.TDTESTTYPE.REACTOR_B_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.REACTOR_C_))
            idx += 1 : htTDTestTypesReactor.Add(idx, structures.TDTESTTYPE.REACTOR_C_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.REACTOR_AB_))
            idx += 1 : htTDTestTypesReactor.Add(idx, structures.TDTESTTYPE.REACTOR_AB_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.REACTOR_BC_))
            idx += 1 : htTDTestTypesReactor.Add(idx, structures.TDTESTTYPE.REACTOR_BC_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.REACTOR_CA_))
            idx += 1 : htTDTestTypesReactor.Add(idx, structures.TDTESTTYPE.REACTOR_CA_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CUSTOM_))
            idx += 1 : htTDTestTypesReactor.Add(idx, structures.TDTESTTYPE.CUSTOM_)
        End With
        ' Because this list always has seven items, any earlier position from 0 to 6 survives a
        ' reload unchanged.
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Searches htTDTestTypesReactor in key order. For example, REACTOR_BC_ is stored under key 4,
    ''' so the loop stops with idx_cb = 4 and item 4 is selected.
    ''' </summary>
    Public Function SetComboTDTestTypesReactor(ByRef MyCombo As ComboBox, TDTestType As structures.TDTESTTYPE) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To htTDTestTypesReactor.Keys.Count - 1
            If CInt(htTDTestTypesReactor.Item(i)) = TDTestType Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' SelIdx is the combo position and is also used as the table key, so index 6 gives CUSTOM_.
    ''' </summary>
    Public Function GetOutputTDTestTypeReactor(ByVal SelIdx As Integer) As structures.TDTESTTYPE
        Return CType(htTDTestTypesReactor.Item(SelIdx), structures.TDTESTTYPE)
    End Function
#End Region

#Region "TD CAPACITANCE REACTOR"
    ''' <summary>
    ''' The list depends on TDTestType: any reactor type gives two entries (REACT_C_ at 0, then the
    ''' custom entry at 1), and every other type gives only the custom entry at 0.
    ''' </summary>
    Public Sub LoadComboTDCapacitanceReactor(ByRef MyCombo As ComboBox, TDTestType As structures.TDTESTTYPE)
        Dim selidx As Integer
        Dim idx As Integer
        selidx = MyCombo.SelectedIndex
        idx = -1
        htTDCapacitanceReactor.Clear() : With MyCombo.Items
            .Clear()
            Select Case TDTestType
                ' All six reactor test types share this branch, so single-phase and phase-pair
                ' reactors produce the same list.
                Case structures.TDTESTTYPE.REACTOR_A_, structures.TDTESTTYPE.REACTOR_B_, structures.TDTESTTYPE.REACTOR_C_, structures.TDTESTTYPE.REACTOR_AB_, structures.TDTESTTYPE.REACTOR_BC_, structures.TDTESTTYPE.REACTOR_CA_
                    .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.REACT_C_))
                    idx += 1 : htTDCapacitanceReactor.Add(idx, structures.TDCAPACITANCE.REACT_C_)
            End Select
            ' This entry is always added last, so its position is 1 after a reactor type and 0
            ' otherwise.
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CUSTOM_))
            idx += 1 : htTDCapacitanceReactor.Add(idx, structures.TDTESTTYPE.CUSTOM_)
        End With
        ' Switching from a reactor type with item 1 selected to a non-reactor type leaves one
        ' item; 1 is not less than 1, so the selection falls back to 0.
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Searches htTDCapacitanceReactor in key order and selects the matching position, following
    ''' the same rules as the other table-backed Set routines.
    ''' </summary>
    Public Function SetComboTDCapacitanceReactor(ByRef MyCombo As ComboBox, TDTestType As structures.TDTESTTYPE) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To htTDCapacitanceReactor.Keys.Count - 1
            If CInt(htTDCapacitanceReactor.Item(i)) = TDTestType Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' The result depends on the test type passed to the last Load: position 0 means REACT_C_ after
    ''' a reactor type, but the custom entry otherwise.
    ''' </summary>
    Public Function GetOutputTDCapacitanceReactor(ByVal idx As Integer) As structures.TDCAPACITANCE
        Return CType(htTDCapacitanceReactor.Item(idx), structures.TDCAPACITANCE)
    End Function
#End Region

#Region "GG EARTH RESISTANCE"
    ''' <summary>
    ''' Three fixed entries whose labels come from the message table: position 0 is RMIS_, 1 is FI_
    ''' and 2 is ZMIS_.
    ''' </summary>
    Public Sub LoadComboGGEarthYAxis(ByRef MyCombo As ComboBox)
        Dim selidx, idx As Integer
        selidx = MyCombo.SelectedIndex
        idx = -1
        htEarthYAxis.Clear() : With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(217))
            idx += 1 : htEarthYAxis.Add(idx, structures.enum_GGEARTH_YAXIS.RMIS_)
            .Add(MDMessages.Combos(218))
            idx += 1 : htEarthYAxis.Add(idx, structures.enum_GGEARTH_YAXIS.FI_)
            .Add(MDMessages.Combos(238))
            idx += 1 : htEarthYAxis.Add(idx, structures.enum_GGEARTH_YAXIS.ZMIS_)
        End With
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' For example, ZMIS_ sits under key 2, so item 2 is selected and True is returned.
    ''' </summary>
    Public Function SetComboGGEarthYAxis(ByRef MyCombo As ComboBox, Mode As structures.enum_GGEARTH_YAXIS) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To htEarthYAxis.Keys.Count - 1
            If CInt(htEarthYAxis.Item(i)) = Mode Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' Turns a combo position back into the Y-axis value stored under that key by the last Load.
    ''' </summary>
    Public Function GetOutputGGEarthYAxis(ByVal idx As Integer) As structures.enum_GGEARTH_YAXIS
        Return CType(htEarthYAxis.Item(idx), structures.enum_GGEARTH_YAXIS)
    End Function
#End Region

#Region "TD MODE"
    ''' <summary>
    ''' The available modes depend on the test type, so the list must be rebuilt whenever the test
    ''' type changes.
    ''' </summary>
    Public Sub LoadComboTDMode(ByRef MyCombo As ComboBox, tdTestType As structures.TDTESTTYPE)
        Dim selidx, idx As Integer
        selidx = MyCombo.SelectedIndex
        idx = -1
        htTDMode.Clear() : With MyCombo.Items
            .Clear()
            ' The three single-phase reactor types allow only GST_G_AB_, and the three phase-pair
            ' types allow only UST_B_; each of these lists has a single item at position 0.
            If tdTestType = structures.TDTESTTYPE.REACTOR_A_ Or tdTestType = structures.TDTESTTYPE.REACTOR_B_ Or tdTestType = structures.TDTESTTYPE.REACTOR_C_ Then
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.GST_G_AB_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.GST_G_AB_)
            ElseIf tdTestType = structures.TDTESTTYPE.REACTOR_AB_ Or tdTestType = structures.TDTESTTYPE.REACTOR_BC_ Or tdTestType = structures.TDTESTTYPE.REACTOR_CA_ Then
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.UST_B_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.UST_B_)
            Else
                ' Any other test type gets all seven modes, in a fixed order from GST_ at 0 to
                ' UST_AB_ at 6.
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.GST_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.GST_)
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.GST_G_AB_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.GST_G_AB_)
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.GST_G_A_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.GST_G_A_)
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.GST_G_B_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.GST_G_B_)
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.UST_A_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.UST_A_)
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.UST_B_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.UST_B_)
                .Add(MD_STSPRO.GetTDModeDesc(structures.enum_TDMODES.UST_AB_))
                idx += 1 : htTDMode.Add(idx, structures.enum_TDMODES.UST_AB_)
            End If
        End With
        ' For example, if UST_AB_ was selected at 6 and the list is reloaded for REACTOR_A_, only
        ' one item remains, so the selection falls back to 0.
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The same mode can sit at different positions: GST_G_AB_ is at 0 after a single-phase reactor
    ''' load but at 1 in the full list. The search therefore uses whatever htTDMode holds after the
    ''' latest Load.
    ''' </summary>
    Public Function SetComboTDMode(ByRef MyCombo As ComboBox, Mode As structures.enum_TDMODES) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To htTDMode.Keys.Count - 1
            If CInt(htTDMode.Item(i)) = Mode Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' Position 0 means GST_G_AB_, UST_B_ or GST_ depending on the test type given to the last
    ''' LoadComboTDMode.
    ''' </summary>
    Public Function GetOutputTDMode(ByVal idx As Integer) As structures.enum_TDMODES
        Return CType(htTDMode.Item(idx), structures.enum_TDMODES)
    End Function
#End Region

#Region "TD GRAPH"
    ''' <summary>
    ''' No table backs this list; the two message-table labels sit at positions 0 and 1, and the Set
    ''' and GetOutput routines treat those positions as the Y-axis values.
    ''' </summary>
    Public Sub LoadComboTDYAxis(ByRef MyCombo As ComboBox)
        Dim selidx As Integer
        selidx = MyCombo.SelectedIndex : With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(89))
            .Add(MDMessages.Combos(101))
        End With
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The loop compares the enum's numeric value with positions 0 and 1, so only values 0 and 1
    ''' can match. The matched value itself becomes the selected index.
    ''' </summary>
    Public Function SetComboTDYAxis(ByRef MyCombo As ComboBox, TDGraphYAxis As structures.enum_TDGRAPH_YAXIS) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To 1
            If i = TDGraphYAxis Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    Public Function GetOutputTDYAxis(ByVal idx As Integer) As structures.enum_TDGRAPH_YAXIS
        ' Position 0 gives CAPACITANCE_ and position 1 gives TANDELTA_. Any other index skips the
        ' Select, and the function returns the enum's zero value.
        Select Case idx
            Case 0
                Return structures.enum_TDGRAPH_YAXIS.CAPACITANCE_
            Case 1
                Return structures.enum_TDGRAPH_YAXIS.TANDELTA_
        End Select
    End Function
#End Region

#Region "GG NUMBER OF INDUCTOR"
    ''' <summary>
    ''' Each label is a number followed by a message-table word: message 357 follows "1", and
    ''' message 358 follows 2, 3 and 4. Position k stands for k+1 inductors.
    ''' </summary>
    Public Sub LoadComboInductors(ByRef MyCombo As ComboBox)
        Dim selidx As Integer
        selidx = MyCombo.SelectedIndex : With MyCombo.Items
            .Clear()
            .Add("1 " & MDMessages.Messages(357))
            .Add("2 " & MDMessages.Messages(358))
            .Add("3 " & MDMessages.Messages(358))
            .Add("4 " & MDMessages.Messages(358))
        End With
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The enum's numeric value is taken as the position, so only values 0 to 3 can match.
    ''' </summary>
    Public Function SetComboInductors(ByRef MyCombo As ComboBox, NumInductors As structures.enum_INDUCTORS) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To 3
            If i = NumInductors Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' Positions 0 to 3 map to ONE_ through FOUR_. Any other index returns the enum's zero value.
    ''' </summary>
    Public Function GetOutputComboInductors(ByVal SelIdx As Integer) As structures.enum_INDUCTORS
        Select Case SelIdx
            Case 0
                Return structures.enum_INDUCTORS.ONE_
            Case 1
                Return structures.enum_INDUCTORS.TWO_
            Case 2
                Return structures.enum_INDUCTORS.THREE_
            Case 3
                Return structures.enum_INDUCTORS.FOUR_
        End Select
    End Function
#End Region

#Region "PT WINDING Y AXIS"
    ''' <summary>
    ''' Two fixed entries from the message table, at positions 0 and 1.
    ''' </summary>
    Public Sub LoadComboPTWindingYAxis(ByRef MyCombo As ComboBox)
        Dim selidx As Integer
        selidx = MyCombo.SelectedIndex : With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(136)) 'PERCENTUALE ERROR
            .Add(MDMessages.Combos(137)) 'Φ VSEC
        End With
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The loop accepts enum values 0 to 3, while Load adds only two items, so the position check
    ''' below decides whether a match is actually applied.
    ''' </summary>
    Public Function SetComboPTWindingYAxis(ByRef MyCombo As ComboBox, GraphYAxis As structures.enum_WINDGRAPH_YAXIS) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To 3 'Enum max value
            If i = GraphYAxis Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function
#End Region

#Region "CT ROGOWSKI Y AXIS"
    ''' <summary>
    ''' If message 241 is empty, two literal labels are used instead of the message-table pair;
    ''' either way the list has two items, at positions 0 and 1.
    ''' </summary>
    Public Sub LoadComboCTRogowskyYAxis(ByRef MyCombo As ComboBox)
        Dim selidx As Integer
        selidx = MyCombo.SelectedIndex : With MyCombo.Items
            .Clear()
            If MDMessages.Combos(241) = String.Empty Then
                .Add("V% err") '%V
                .Add("Φ Vsec [°]")
            Else
                .Add(MDMessages.Combos(241)) 'PERCENTUALE ERROR
                .Add(MDMessages.Combos(242)) 'Φ VSEC
            End If

        End With
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Only values 0 and 1 can match, and the matched value is used as the selected index.
    ''' </summary>
    Public Function SetComboCTRogowskyYAxis(ByRef MyCombo As ComboBox, GraphYAxis As CommonEnums.enum_CTROGOWSKI_YAXIS) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To 1 'Enum max value
            If i = GraphYAxis Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' Position 0 gives V100ERR_ and position 1 gives FIVSEC_. Any other index returns the enum's
    ''' zero value.
    ''' </summary>
    Public Function GetOutputCTRogowskyYAxis(ByVal idx As Integer) As CommonEnums.enum_CTROGOWSKI_YAXIS
        Select Case idx
            Case 0
                Return CommonEnums.enum_CTROGOWSKI_YAXIS.V100ERR_
            Case 1
                Return CommonEnums.enum_CTROGOWSKI_YAXIS.FIVSEC_
        End Select
    End Function

#End Region
    Public Function GetOutputComboPTWindingYAxis(ByVal SelIdx As Integer) As structures.enum_INDUCTORS
        Select Case SelIdx
            Case 0
                Return structures.enum_INDUCTORS.ONE_
            Case 1
                Return structures.enum_INDUCTORS.TWO_
            Case 2
                Return structures.enum_INDUCTORS.THREE_
            Case 3
                Return structures.enum_INDUCTORS.FOUR_
        End Select
    End Function

#Region "TL_OLD"
    ''' <summary>
    ''' Builds three items by casting positions 0, 1 and 2 to GROUP_PRIMARY_ and asking
    ''' GetGroupPrimaryDesc for each label, so each position equals its enum value.
    ''' </summary>
    Public Sub LoadComboGroupPrimary(ByRef MyCombo As ComboBox)
        Dim idx, selidx As Integer
        selidx = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            For idx = 0 To 2
                .Add(MD_STSPRO.GetGroupPrimaryDesc(CType(idx, Combos.GROUP_PRIMARY_)))
            Next idx
        End With
        If selidx > -1 And selidx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = selidx
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Because Load adds the values in numeric order, the enum's numeric value (0 to 2) is used
    ''' directly as the position to select.
    ''' </summary>
    Public Function SetComboGroupPrimary(ByRef MyCombo As ComboBox, GroupPrimary As Combos.GROUP_PRIMARY_) As Boolean
        Dim i As Integer
        Dim idx_cb As Integer
        Dim Flag As Boolean = False
        idx_cb = 0
        For i = 0 To 2
            If i = GroupPrimary Then 'Set the SelectedIndex
                Flag = True
                Exit For
            End If
            idx_cb += 1
        Next
        If Flag Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If idx_cb < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = idx_cb
                    End If
                End If
            End If
        End If
        Return Flag
    End Function
#End Region

End Module
End Namespace
