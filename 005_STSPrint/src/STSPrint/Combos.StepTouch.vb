' Fills Windows Forms combo boxes with fixed, localized choice lists and converts between a
' combo's selected index and the enum value that index stands for. Step-and-touch and PT
' short-circuit Y-axis choices map index and enum through matching Select Case blocks, so each
' loader's item order must stay in step with its GetOutput and SetComboIndex functions. PT
' short-circuit types, TD test types and TD capacitances instead record each added item's position
' in a module-level table (htComboPTShortZType, htTDTestTypesCustom, htTDTestTypesVT,
' htTDTestTypesCT, htTDCapacitance). The matching LoadCombo call must run before its SetCombo or
' GetOutput function, because those read only the table the last load built. Every loader keeps
' the previous selection if it still fits the new list, otherwise selects the first item.
Option Compare Text
Imports STSPRO.MD_STSPRO
Namespace STSPrint
Partial Public Module Combos

#Region "Step and touch test"
    ''' <summary>
    ''' Lists the three test resistances in the order GetOutputStepAndTouchTestResistance and
    ''' SetComboIndexStepAndTouchTestResistance expect: index 0, 1 and 2 stand for R1K_, R2K_ and
    ''' OPEN_.
    ''' </summary>
    Public Sub LoadComboStepAndTouchTestResistance(ByRef MyCombo As ComboBox)
        ' Read before Items.Clear, because clearing a WinForms ComboBox resets SelectedIndex to -1
        ' and the old choice would be lost.
        Dim iprevious As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(225))
            .Add(MDMessages.Combos(226))
            .Add(MDMessages.Combos(227))
        End With

        ' The old index survives only if it still lies inside the rebuilt list; for example a
        ' saved index of 2 is kept here (three items), while -1 from a fresh combo falls back to
        ' 0.
        If iprevious > -1 And iprevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iprevious
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Turns a combo index into a test resistance; any index other than 0, 1 or 2 matches no case,
    ''' so the function returns the enum's zero value.
    ''' </summary>
    Public Function GetOutputStepAndTouchTestResistance(ByVal idx As Integer) As structures.enum_StepAndTouch_TestResistances
        Select Case idx
            Case 0
                Return structures.enum_StepAndTouch_TestResistances.R1K_
            Case 1
                Return structures.enum_StepAndTouch_TestResistances.R2K_
            Case 2
                Return structures.enum_StepAndTouch_TestResistances.OPEN_
        End Select

    End Function

    ''' <summary>
    ''' Item order 70V, 140V, 500V, 3000A is the order shared by GetOutputStepAndTouchTestRange,
    ''' SetComboIndexStepAndTouchRange and GetOutputStepAndTouchTestRangeCaption, so all four must
    ''' change together.
    ''' </summary>
    Public Sub LoadComboStepAndTouchTestRange(ByRef MyCombo As ComboBox)
        Dim iprevious As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(52)) '70V
            .Add(MDMessages.Combos(51)) '140V
            .Add(MDMessages.Combos(50)) '500V
            .Add(MDMessages.Combos(221)) '3000A
        End With

        If iprevious > -1 And iprevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iprevious
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Index 3 maps to the external 3000A output, not a voltage; indexes outside 0 to 3 fall
    ''' through and return the enum's zero value.
    ''' </summary>
    Public Function GetOutputStepAndTouchTestRange(ByVal idx As Integer) As CommonEnums.RANGE_OUTPUTS
        Select Case idx
            Case 0
                Return CommonEnums.RANGE_OUTPUTS.AC_70V_
            Case 1
                Return CommonEnums.RANGE_OUTPUTS.AC_140V_
            Case 2
                Return CommonEnums.RANGE_OUTPUTS.AC_500V_
            Case 3
                Return CommonEnums.RANGE_OUTPUTS.EXT_3000A_
        End Select

    End Function
    ''' <summary>
    ''' Gives back the same message text the loader placed at that range's position, so a stored
    ''' range can be shown without a combo; a range not listed here returns Nothing.
    ''' </summary>
    Public Function GetOutputStepAndTouchTestRangeCaption(ByVal range As CommonEnums.RANGE_OUTPUTS) As String
        Select Case range
            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                Return CStr(MDMessages.Combos(52)) '70V
            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                Return CStr(MDMessages.Combos(51)) '140V
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                Return CStr(MDMessages.Combos(50)) '500V
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                Return CStr(MDMessages.Combos(221)) '3000A
        End Select

    End Function

    ''' <summary>
    ''' Uses the same four-position order as LoadComboStepAndTouchTestRange; the combo must already
    ''' hold at least four items, since WinForms throws when SelectedIndex is set past the last
    ''' item.
    ''' </summary>
    Public Function SetComboIndexGGEarthRange(ByRef MyCombo As ComboBox, ByVal range As CommonEnums.RANGE_OUTPUTS) As Integer
        Select Case range
            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                MyCombo.SelectedIndex = 0
            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                MyCombo.SelectedIndex = 1
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                MyCombo.SelectedIndex = 2
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                MyCombo.SelectedIndex = 3
        End Select
    End Function
    ''' <summary>
    ''' Selects 0 for DIRECT_ and 1 for VIA_STLG_, so the combo must list those two inputs in that
    ''' order; any other value leaves the selection unchanged.
    ''' </summary>
    Public Function SetComboIndexGGEarthInput(ByRef MyCombo As ComboBox, ByVal range As CommonEnums.GGEARTH_300VINPUT) As Integer
        Select Case range
            Case CommonEnums.GGEARTH_300VINPUT.DIRECT_
                MyCombo.SelectedIndex = 0
            Case CommonEnums.GGEARTH_300VINPUT.VIA_STLG_
                MyCombo.SelectedIndex = 1
        End Select
    End Function
    ''' <summary>
    ''' Mirrors GetOutputStepAndTouchTestRange, so passing its result back here reselects the same
    ''' item; an unlisted range leaves the combo as it is.
    ''' </summary>
    Public Function SetComboIndexStepAndTouchRange(ByRef MyCombo As ComboBox, ByVal range As CommonEnums.RANGE_OUTPUTS)
        Select Case range
            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                MyCombo.SelectedIndex = 0
            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                MyCombo.SelectedIndex = 1
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                MyCombo.SelectedIndex = 2
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                MyCombo.SelectedIndex = 3
        End Select
    End Function

    ''' <summary>
    ''' Expects a combo whose first three items are no standard, EN50522 and IEEE80 in that order;
    ''' other values change nothing.
    ''' </summary>
    Public Function SetComboIndexStepAndTouchStandard(ByRef MyCombo As ComboBox, ByVal range As structures.enum_StepAndTouch_Standards) As Integer
        Select Case range
            Case structures.enum_StepAndTouch_Standards.NONE_
                MyCombo.SelectedIndex = 0
            Case structures.enum_StepAndTouch_Standards.EN50522_
                MyCombo.SelectedIndex = 1
            Case structures.enum_StepAndTouch_Standards.IEEE80_
                MyCombo.SelectedIndex = 2
        End Select
    End Function
    ''' <summary>
    ''' Inverse of GetOutputStepAndTouchTestResistance: R1K_, R2K_ and OPEN_ select positions 0, 1
    ''' and 2 of the list built by LoadComboStepAndTouchTestResistance.
    ''' </summary>
    Public Function SetComboIndexStepAndTouchTestResistance(ByRef MyCombo As ComboBox, ByVal range As structures.enum_StepAndTouch_TestResistances) As Integer
        Select Case range
            Case structures.enum_StepAndTouch_TestResistances.R1K_
                MyCombo.SelectedIndex = 0
            Case structures.enum_StepAndTouch_TestResistances.R2K_
                MyCombo.SelectedIndex = 1
            Case structures.enum_StepAndTouch_TestResistances.OPEN_
                MyCombo.SelectedIndex = 2
        End Select
    End Function

#End Region

#Region "Ground grid - Earth Resistance outupt voltage"
    ''' <summary>
    ''' Same voltage entries as the step-and-touch range list but without the 3000A item, so valid
    ''' positions here are only 0 to 2.
    ''' </summary>
    Public Sub LoadComboGGSoilRange(ByRef MyCombo As ComboBox)
        Dim iprevious As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(52)) '70V
            .Add(MDMessages.Combos(51)) '140V
            .Add(MDMessages.Combos(50)) '500V
        End With

        If iprevious > -1 And iprevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iprevious
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Only the three voltage ranges are placed; EXT_3000A_ or any other range matches no case and
    ''' the combo keeps its current selection.
    ''' </summary>
    Public Function SetComboIndexGGSoilRange(ByRef MyCombo As ComboBox, ByVal range As CommonEnums.RANGE_OUTPUTS) As Integer
        Select Case range
            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                MyCombo.SelectedIndex = 0
            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                MyCombo.SelectedIndex = 1
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                MyCombo.SelectedIndex = 2
        End Select
    End Function

#End Region

#Region "PTShortZType"

    ''' <summary>
    ''' Builds the list and its index-to-type table together: each item added increments i, and that
    ''' i becomes the table key for the item's PTSHORTZ_TYPE, so key equals combo position.
    ''' </summary>
    Public Sub LoadComboPTShortZType(ByRef MyCombo As ComboBox, ByVal PTType As structures.PT_TYPES)
        Dim iPrevious As Integer = MyCombo.SelectedIndex
        Dim i As Integer = -1

        ' Emptying the table first keeps keys starting at 0 and lets a second load add the same
        ' keys again.
        htComboPTShortZType.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(80))
            i += 1
            htComboPTShortZType.Add(i, CommonEnums.PTSHORTZ_TYPE.HV_LV_)

            .Add(MDMessages.Combos(233))
            i += 1
            htComboPTShortZType.Add(i, CommonEnums.PTSHORTZ_TYPE.LV_HV_)

            ' Only autotransformer three-winding and three-winding PTs get the two extra items,
            ' giving 4 entries instead of 2.
            If PTType = structures.PT_TYPES.AUTOTRASFO3WIND_ Or PTType = structures.PT_TYPES.THREEWINDING_ Then
                .Add(MDMessages.Combos(81))
                i += 1
                htComboPTShortZType.Add(i, CommonEnums.PTSHORTZ_TYPE.HV_T_)

                .Add(MDMessages.Combos(105))
                i += 1
                htComboPTShortZType.Add(i, CommonEnums.PTSHORTZ_TYPE.LV_T_)
            End If

        End With

        ' Switching from a three-winding PT with LV_T selected (index 3) to a two-winding PT
        ' leaves 2 items, so the selection falls back to index 0.
        If iPrevious > -1 And iPrevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iPrevious
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Looks the wanted type up in the table from the last LoadComboPTShortZType and selects its
    ''' position; returns False and leaves the combo alone when the type was not loaded, such as
    ''' HV_T_ for a two-winding PT.
    ''' </summary>
    Public Function SetComboPTShortZType(ByRef MyCombo As ComboBox, ByVal PTType As structures.PT_TYPES, ByVal PTShortZType As CommonEnums.PTSHORTZ_TYPE) As Boolean
        Dim bFound As Boolean = False
        Dim iIndex As Integer = 0

        ' Keys run 0 to Count-1, so iIndex always equals i and, on a match, the combo position of
        ' the wanted type.
        For i As Integer = 0 To htComboPTShortZType.Keys.Count - 1
            If CType(htComboPTShortZType(i), CommonEnums.PTSHORTZ_TYPE) = PTShortZType Then
                bFound = True
                Exit For

            End If
            iIndex += 1
        Next

        ' The selection is set only when the combo exists, has items and is long enough for the
        ' found position, so a combo loaded differently from the table is not indexed out of
        ' range.
        If bFound Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iIndex
                    End If
                End If
            End If
        End If

        Return bFound

    End Function
    ''' <summary>
    ''' Reads the table by combo index, so it reflects whichever PT type was passed to the most
    ''' recent LoadComboPTShortZType call.
    ''' </summary>
    Public Function GetOutputPTShortZType(ByVal idx As Integer, ByVal PTType As structures.PT_TYPES) As CommonEnums.PTSHORTZ_TYPE
        Return CType(htComboPTShortZType(idx), CommonEnums.PTSHORTZ_TYPE)
    End Function

#End Region

#Region "PTShortZYAxis"

    ''' <summary>
    ''' Seven Y-axis choices whose positions 0 to 6 are read by GetOutputPTShortZYAxis and set by
    ''' SetComboIndexPTShortZYAxis.
    ''' </summary>
    Public Sub LoadComboPTShortZYAxis(ByRef MyCombo As ComboBox)
        Dim iprevious As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(141))
            .Add(MDMessages.Combos(142))
            .Add(MDMessages.Combos(143))
            .Add(MDMessages.Combos(144))
            .Add(MDMessages.Combos(145))
            .Add(MDMessages.Combos(146))
            .Add(MDMessages.Combos(147))
        End With

        If iprevious > -1 And iprevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iprevious
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Two items: position 0 is chosen for UST_A_ and position 1 for UST_B_ by
    ''' SetComboPTNoLoadITDMode.
    ''' </summary>
    Public Sub LoadComboPTNoLoadITDMode(ByRef MyCombo As ComboBox)
        Dim iprevious As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(133))
            .Add(MDMessages.Combos(134))
        End With

        If iprevious > -1 And iprevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iprevious
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Position order RK_, RKCALC_, ZK_, ZKCALC_, XK_, LK_, LOSS_ must match the item order in
    ''' LoadComboPTShortZYAxis; an index outside 0 to 6 returns the enum's zero value.
    ''' </summary>
    Public Function GetOutputPTShortZYAxis(ByVal idx As Integer) As structures.enum_PTSHORTZ_YAXIS
        Select Case idx
            Case 0
                Return structures.enum_PTSHORTZ_YAXIS.RK_
            Case 1
                Return structures.enum_PTSHORTZ_YAXIS.RKCALC_
            Case 2
                Return structures.enum_PTSHORTZ_YAXIS.ZK_
            Case 3
                Return structures.enum_PTSHORTZ_YAXIS.ZKCALC_
            Case 4
                Return structures.enum_PTSHORTZ_YAXIS.XK_
            Case 5
                Return structures.enum_PTSHORTZ_YAXIS.LK_
            Case 6
                Return structures.enum_PTSHORTZ_YAXIS.LOSS_
        End Select
    End Function
    ''' <summary>
    ''' Selects the item whose position equals the Y-axis value's number, so it agrees with
    ''' GetOutputPTShortZYAxis only while RK_ to LOSS_ are numbered 0 to 6 in that order.
    ''' </summary>
    Public Function SetComboIndexPTShortZYAxis(ByRef MyCombo As ComboBox, ByVal GraphYAxis As structures.enum_PTSHORTZ_YAXIS) As Boolean
        Dim bFound As Boolean = False
        Dim iIndex As Integer = 0
        ' A value of 4 stops the loop with iIndex 4, the fifth item; a value above 6 or below 0
        ' never matches, so the function returns False without touching the combo.
        For i As Integer = 0 To 6
            If i = GraphYAxis Then
                bFound = True
                Exit For
            End If
            iIndex += 1
        Next

        If bFound Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iIndex
                    End If
                End If
            End If
        End If
        Return bFound
    End Function
    ''' <summary>
    ''' Places UST_A_ at 0 and UST_B_ at 1, matching LoadComboPTNoLoadITDMode, and returns whether
    ''' the mode was one of those two.
    ''' </summary>
    Public Function SetComboPTNoLoadITDMode(ByRef MyCombo As ComboBox, ByVal TDMode As structures.enum_TDMODES) As Boolean
        Dim iIndex As Integer
        Dim bOk As Boolean = True

        Select Case TDMode
            Case structures.enum_TDMODES.UST_A_
                iIndex = 0
            Case structures.enum_TDMODES.UST_B_
                iIndex = 1
            ' Any other mode leaves iIndex unused and the combo selection unchanged.
            Case Else
                bOk = False
        End Select

        If bOk Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iIndex
                    End If
                End If
            End If
        End If

        Return bOk

    End Function


#End Region

#Region "TDTestTypesCustom"
    ''' <summary>
    ''' Holds a single item, CUSTOM_ at position 0, recorded in htTDTestTypesCustom so the SetCombo
    ''' and GetOutput pair can read it.
    ''' </summary>
    Public Sub LoadComboTDTestTypesCustom(ByRef MyCombo As ComboBox)
        Dim iPrevious As Integer = MyCombo.SelectedIndex
        Dim i As Integer = -1

        htTDTestTypesCustom.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CUSTOM_))
            i += 1
            htTDTestTypesCustom.Add(i, structures.TDTESTTYPE.CUSTOM_)
        End With

        If iPrevious > -1 And iPrevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iPrevious
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Searches htTDTestTypesCustom the same way SetComboPTShortZType does; any type but CUSTOM_ is
    ''' not found and returns False.
    ''' </summary>
    Public Function SetComboTDTestTypesCustom(ByRef MyCombo As ComboBox, ByVal TDTestType As structures.TDTESTTYPE) As Boolean
        Dim bFound As Boolean = False
        Dim iIndex As Integer = 0

        For i As Integer = 0 To htTDTestTypesCustom.Keys.Count - 1
            If CType(htTDTestTypesCustom(i), structures.TDTESTTYPE) = TDTestType Then
                bFound = True
                Exit For

            End If
            iIndex += 1
        Next

        If bFound Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iIndex
                    End If
                End If
            End If
        End If

        Return bFound

    End Function
    ''' <summary>
    ''' Only index 0 is a key here, since the loader adds one item.
    ''' </summary>
    Public Function GetOutputTDTestTypeCustom(ByVal idx As Integer) As structures.TDTESTTYPE
        Return CType(htTDTestTypesCustom(idx), structures.TDTESTTYPE)
    End Function

#End Region

#Region "TDTestTypesVT"
    ''' <summary>
    ''' VT_ sits at position 0 and CUSTOM_ at 1; the table records the same two positions.
    ''' </summary>
    Public Sub LoadComboTDTestTypesVT(ByRef MyCombo As ComboBox)
        Dim iPrevious As Integer = MyCombo.SelectedIndex
        Dim i As Integer = -1

        htTDTestTypesVT.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.VT_))
            i += 1
            htTDTestTypesVT.Add(i, structures.TDTESTTYPE.VT_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CUSTOM_))
            i += 1
            htTDTestTypesVT.Add(i, structures.TDTESTTYPE.CUSTOM_)
        End With

        If iPrevious > -1 And iPrevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iPrevious
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Finds the type's position in htTDTestTypesVT, so CUSTOM_ selects index 1 here while it is
    ''' index 0 in the custom-only list.
    ''' </summary>
    Public Function SetComboTDTestTypesVT(ByRef MyCombo As ComboBox, ByVal TDTestType As structures.TDTESTTYPE) As Boolean
        Dim bFound As Boolean = False
        Dim iIndex As Integer = 0

        For i As Integer = 0 To htTDTestTypesVT.Keys.Count - 1
            If CType(htTDTestTypesVT(i), structures.TDTESTTYPE) = TDTestType Then
                bFound = True
                Exit For

            End If
            iIndex += 1
        Next

        If bFound Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iIndex
                    End If
                End If
            End If
        End If

        Return bFound

    End Function
    ''' <summary>
    ''' Reads htTDTestTypesVT, which LoadComboTDTestTypesVT must have filled first.
    ''' </summary>
    Public Function GetOutputTDTestTypeVT(ByVal idx As Integer) As structures.TDTESTTYPE
        Return CType(htTDTestTypesVT(idx), structures.TDTESTTYPE)
    End Function

#End Region

#Region "TDTestTypesCT"
    ''' <summary>
    ''' CT_ at position 0 and CUSTOM_ at 1, recorded in htTDTestTypesCT.
    ''' </summary>
    Public Sub LoadComboTDTestTypesCT(ByRef MyCombo As ComboBox)
        Dim iPrevious As Integer = MyCombo.SelectedIndex
        Dim i As Integer = -1

        htTDTestTypesCT.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CT_))
            i += 1
            htTDTestTypesCT.Add(i, structures.TDTESTTYPE.CT_)
            .Add(MD_STSPRO.GetTDTypeDesc(structures.TDTESTTYPE.CUSTOM_))
            i += 1
            htTDTestTypesCT.Add(i, structures.TDTESTTYPE.CUSTOM_)
        End With

        If iPrevious > -1 And iPrevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iPrevious
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Same search as the VT version but over htTDTestTypesCT; a VT_ request returns False.
    ''' </summary>
    Public Function SetComboTDTestTypesCT(ByRef MyCombo As ComboBox, ByVal TDTestType As structures.TDTESTTYPE) As Boolean
        Dim bFound As Boolean = False
        Dim iIndex As Integer = 0

        For i As Integer = 0 To htTDTestTypesCT.Keys.Count - 1
            If CType(htTDTestTypesCT(i), structures.TDTESTTYPE) = TDTestType Then
                bFound = True
                Exit For

            End If
            iIndex += 1
        Next

        If bFound Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iIndex
                    End If
                End If
            End If
        End If

        Return bFound

    End Function
    ''' <summary>
    ''' Valid indexes are the keys 0 and 1 that LoadComboTDTestTypesCT added.
    ''' </summary>
    Public Function GetOutputTDTestTypeCT(ByVal idx As Integer) As structures.TDTESTTYPE
        Return CType(htTDTestTypesCT(idx), structures.TDTESTTYPE)
    End Function

#End Region

#Region "Capacitance"
    ''' <summary>
    ''' All three capacitance loaders rebuild the one htTDCapacitance table, so it describes only
    ''' the combo loaded last; here CUSTOM_ is 0 and LARGECAP_ is 1.
    ''' </summary>
    Public Sub LoadComboTDCapacitanceCustom(ByRef MyCombo As ComboBox)
        Dim iPrevious As Integer = MyCombo.SelectedIndex
        Dim i As Integer = -1

        htTDCapacitance.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.CUSTOM_))
            i += 1
            htTDCapacitance.Add(i, structures.TDCAPACITANCE.CUSTOM_)

            .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.LARGECAP_))
            i += 1
            htTDCapacitance.Add(i, structures.TDCAPACITANCE.LARGECAP_)
        End With

        If iPrevious > -1 And iPrevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iPrevious
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Replaces the shared table with VT_C_ at 0 and CUSTOM_ at 1, so CUSTOM_ moves from position 0
    ''' to 1 compared with the custom list.
    ''' </summary>
    Public Sub LoadComboTDCapacitanceVT(ByRef MyCombo As ComboBox)
        Dim iPrevious As Integer = MyCombo.SelectedIndex
        Dim i As Integer = -1

        htTDCapacitance.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.VT_C_))
            i += 1
            htTDCapacitance.Add(i, structures.TDCAPACITANCE.VT_C_)

            .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.CUSTOM_))
            i += 1
            htTDCapacitance.Add(i, structures.TDCAPACITANCE.CUSTOM_)
        End With

        If iPrevious > -1 And iPrevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iPrevious
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Three entries, CT_C1_, CT_C2_ and CUSTOM_, put CUSTOM_ at position 2 in the shared table,
    ''' and a previous selection up to 2 is kept.
    ''' </summary>
    Public Sub LoadComboTDCapacitanceCT(ByRef MyCombo As ComboBox)
        Dim iPrevious As Integer = MyCombo.SelectedIndex
        Dim i As Integer = -1

        htTDCapacitance.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.CT_C1_))
            i += 1
            htTDCapacitance.Add(i, structures.TDCAPACITANCE.CT_C1_)

            .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.CT_C2_))
            i += 1
            htTDCapacitance.Add(i, structures.TDCAPACITANCE.CT_C2_)

            .Add(MD_STSPRO.GetTDCapacitanceDesc(structures.TDCAPACITANCE.CUSTOM_))
            i += 1
            htTDCapacitance.Add(i, structures.TDCAPACITANCE.CUSTOM_)
        End With

        If iPrevious > -1 And iPrevious < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iPrevious
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
#End Region

End Module
End Namespace
