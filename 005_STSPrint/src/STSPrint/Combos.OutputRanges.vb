' Fills Windows Forms combo boxes with labels from MDMessages.Combos for output ranges, taps and
' external voltage, and converts between a combo's position and the matching RANGE_OUTPUTS,
' RANGE_INPUTS or EXTERNAL_V value. Most Load routines clear and refill the list, then restore the
' earlier position if it still fits, else select the first item. Set routines compute a position
' from a value, select it only when the combo already holds that many items, and return whether
' the value was recognised. Get routines reverse those mappings. The high-current Load and Set
' share one bit mask, so Set finds a position by counting set bits.
Option Compare Text

Imports STSPrint
Imports STSPrint.CommonEnums
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Namespace STSPrint
Partial Public Module Combos
#Region "Load Combos"

    ''' <summary>
    ''' Rebuilds the list through LoadComboTapsBase, then renames entries with tap names from the
    ''' first header. DETC names are used when DETC is present and type has the value 3. Otherwise
    ''' OLTC names are used when OLTC is present and type is OLTC_. A tap with Number n renames item
    ''' n-1, so every Number must lie between 1 and the item count for the assignment to succeed.
    ''' </summary>
    Public Sub LoadComboSTCSTaps(ByRef MyCombo As ComboBox, type As PT_TAPTYPE, header() As struct_PT_HEADER)
        Dim OldIndex As Integer

        ' The position is read before the rebuild so it can be put back afterwards.
        OldIndex = MyCombo.SelectedIndex
        LoadComboTapsBase(MyCombo)
        'look if should load the names.
        If Not IsNothing(header) AndAlso header.Length > 0 Then
            ' DETC is tested first, so when it qualifies, OLTC names are not applied even if OLTC
            ' is also present.
            If header(0).DETCPresent AndAlso type = 3 Then ' DETC
                For Each myTap As struct_PTTAP In header(0).DETCTaps
                    MyCombo.Items(myTap.Number - 1) = myTap.Name
                Next
            ElseIf header(0).OLTCPresent AndAlso type = PT_TAPTYPE.OLTC_ Then 'OLTC
                For Each myTap As struct_PTTAP In header(0).OLTCTaps
                    MyCombo.Items(myTap.Number - 1) = myTap.Name
                Next
            End If
        End If
        ' Keeps the earlier position only if it fits the rebuilt list. No prior selection (-1) or
        ' an old index beyond the end falls back to 0; for example, old index 4 with 3 items gives
        ' 0.
        If (OldIndex > -1) And (OldIndex < MyCombo.Items.Count) Then
            MyCombo.SelectedIndex = OldIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Looks up the tap name for a number in the first header's DETC list when DETC is present on
    ''' the given winding side, otherwise in the OLTC list when OLTC is on that side. With no
    ''' header, no matching side or no tap carrying that number, it returns the number as text, so 5
    ''' gives "5".
    ''' </summary>
    Public Function GetTapNameFromNumber(number As Integer, type As PT_WINDING_SIDE, header() As struct_PT_HEADER) As String
        Dim name As String = CStr(number)
        If Not IsNothing(header) AndAlso header.Length > 0 Then
            ' When DETC matches the side, only its list is searched; a miss there returns the
            ' plain number without trying the OLTC taps.
            If header(0).DETCPresent AndAlso header(0).DETCSide = type Then ' DETC
                For Each myTap As struct_PTTAP In header(0).DETCTaps
                    If myTap.Number = number Then
                        name = myTap.Name
                        Return name
                    End If
                Next
            ElseIf header(0).OLTCPresent AndAlso header(0).OLTCSide = type Then 'OLTC
                For Each myTap As struct_PTTAP In header(0).OLTCTaps
                    If myTap.Number = number Then
                        name = myTap.Name
                        Return name
                    End If
                Next
            End If
        End If
        Return name
    End Function

    ''' <summary>
    ''' Renames existing entries in place from the first CT header without rebuilding the list. Item
    ''' n-1 receives the name of tap Number n, so the list must already hold an entry for every tap
    ''' number.
    ''' </summary>
    Public Sub UpdateComboTaps(ByRef MyCombo As ComboBox, header() As struct_CT_HEADER)
        Dim OldIndex As Integer
        ' An empty list has nothing to rename or reselect, and this exit keeps the SelectedIndex
        ' assignments below from running on it.
        If MyCombo.Items.Count = 0 Then
            Exit Sub
        End If
        OldIndex = MyCombo.SelectedIndex
        If Not IsNothing(header) AndAlso header.Length > 0 Then
            For Each myTap As struct_CTTAP In header(0).Taps
                MyCombo.Items(myTap.Number - 1) = myTap.Name
            Next
        End If
        'look if should load the names.

        If (OldIndex > -1) And (OldIndex < MyCombo.Items.Count) Then
            MyCombo.SelectedIndex = OldIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

#End Region

#Region "Load/Set PT No Load Current Combo"

    ''' <summary>
    ''' Clears and refills the no-load output list with three fixed entries, plus a fourth only on
    ''' the HV winding side. It does not reselect an item afterwards.
    ''' </summary>
    Public Sub LoadComboPTNoLoadOutputAC(ByRef MyCombo As ComboBox, data As struct_PT_NOLOADI)
        Dim OldIndex As Integer
        Dim items As ComboBox.ObjectCollection

        OldIndex = MyCombo.SelectedIndex

        items = MyCombo.Items
        items.Clear()
        items.Add(MDMessages.Combos(50)) 'AC 10kV
        items.Add(MDMessages.Combos(49)) 'AC 1kV
        items.Add(MDMessages.Combos(48)) 'AC 500V

        If data.WindingSide = PT_WINDING_SIDE.HV_ Then
            items.Add(MDMessages.Combos(162)) 'AC 100V
        End If
        items = Nothing
    End Sub


    ''' <summary>
    ''' Maps the stored output range to a position in the list built by LoadComboPTNoLoadOutputAC
    ''' and selects it. On the HV side only four ranges are known; for example, AC_2kV_ gives 2,
    ''' while an unlisted range gives -1, returns False and leaves the selection unchanged.
    ''' </summary>
    Public Function SetComboPTNoLoadOutputAC(ByRef MyCombo As ComboBox, data As struct_PT_NOLOADI) As Boolean
        Dim index As Integer
        Dim myRes As Boolean = False

        ' Off the HV side, the three AC ranges map to their positions as on HV; any other
        ' OutputRange maps to index 0 and the function returns True.
        If data.WindingSide = PT_WINDING_SIDE.HV_ Then
            Select Case data.OutputRange
                Case RANGE_OUTPUTS.AC_500V_
                    index = 0
                Case RANGE_OUTPUTS.AC_1kV_
                    index = 1
                Case RANGE_OUTPUTS.AC_2kV_
                    index = 2
                Case RANGE_OUTPUTS.TD_12KV_
                    index = 3
                Case Else
                    index = -1
            End Select
        Else
            Select Case data.OutputRange
                Case RANGE_OUTPUTS.AC_1kV_
                    index = 1
                Case RANGE_OUTPUTS.AC_2kV_
                    index = 2
                Case Else
                    index = 0
            End Select
        End If

        If (index <> -1) Then myRes = True

        ' The position is applied only if the combo exists and already holds that many items, so
        ' index 3 needs the fourth entry that only the HV side adds.
        If myRes AndAlso MyCombo IsNot Nothing AndAlso MyCombo.Items.Count > 0 AndAlso index < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = index
        End If
        SetComboPTNoLoadOutputAC = myRes
    End Function

    ''' <summary>
    ''' Reverses the HV mapping of SetComboPTNoLoadOutputAC. An index outside 0 to 3 reaches the
    ''' empty Case Else, and the function returns the default RANGE_OUTPUTS value, numeric 0.
    ''' </summary>
    Public Function GetOutputPTNoLoadOutputAC(idx As Integer) As RANGE_OUTPUTS
        Select Case idx
            Case 0
                Return RANGE_OUTPUTS.AC_500V_
            Case 1
                Return RANGE_OUTPUTS.AC_1kV_
            Case 2
                Return RANGE_OUTPUTS.AC_2kV_
            Case 3
                Return RANGE_OUTPUTS.TD_12KV_
            Case Else
        End Select
    End Function

#End Region

#Region "Load/Set High Current"

    ''' <summary>
    ''' Each set bit of the mask from ComboOutputsHIGHIACGetMask can append one range label. Bits
    ''' are tested in ascending order, except that bit 23 is tested after bits 24 and 25. Bits 19 to
    ''' 25 add a label only under extra conditions on the module, the hardware model or
    ''' g_EnvironmentPref.HW_ExtBUXType.
    ''' </summary>
    Public Sub LoadComboOutputsHIGHIAC(ByRef MyCombo As ComboBox, ModuleId As MODULE_ID, MyData As structDatabase)
        '037109: High Current Present but no Current bracket is listed
        Dim MyList As Integer
        Dim OldIndex As Integer
        Dim items As ComboBox.ObjectCollection

        MyList = ComboOutputsHIGHIACGetMask(ModuleId, MyData)
        OldIndex = MyCombo.SelectedIndex

        items = MyCombo.Items
        items.Clear()
        If (MyList And 1) = 1 Then items.Add(MDMessages.Combos(34)) 'AC 3000A
        If (MyList And 2) = 2 Then items.Add(MDMessages.Combos(46)) 'AC 300A 'CROMOS & SEPAM
        If (MyList And 4) = 4 Then items.Add(MDMessages.Combos(155)) 'AC 12’000A
        If (MyList And 8) = 8 Then items.Add(MDMessages.Combos(156)) 'AC 5’000A
        If (MyList And 16) = 16 Then items.Add(MDMessages.Combos(157)) 'AC 2’000A
        If (MyList And 32) = 32 Then items.Add(MDMessages.Combos(158)) 'AC 1’000A
        If (MyList And 64) = 64 Then items.Add(MDMessages.Combos(47)) 'AC 6A
        If (MyList And 128) = 128 Then items.Add(MDMessages.Combos(159)) 'AC 30A
        If (MyList And 256) = 256 Then items.Add(MDMessages.Combos(160)) 'AC 15A OLD HW
        If (MyList And 512) = 512 Then items.Add(MDMessages.Combos(161)) 'AC 2,5A
        If (MyList And 1024) = 1024 Then items.Add(MDMessages.Combos(19)) 'DC 6A CROMOS
        If (MyList And 2048) = 2048 Then items.Add(MDMessages.Combos(55)) 'DC 300A BUX
        If (MyList And 4096) = 4096 Then items.Add(MDMessages.Combos(56)) 'DC 300A ARIANE
        If (MyList And 8192) = 8192 Then items.Add(MDMessages.Combos(48)) 'AC 500V VOLTAGE
        If (MyList And 16384) = 16384 Then items.Add(MDMessages.Combos(49)) 'AC 1kV VOLTAGE
        If (MyList And 32768) = 32768 Then items.Add(MDMessages.Combos(50)) 'AC 10kV VOLTAGE
        If (MyList And 65536) = 65536 Then items.Add(MDMessages.Combos(51)) 'AC 70V VOLTAGE
        If (MyList And 131072) = 131072 Then items.Add(MDMessages.Combos(52)) 'AC 140V VOLTAGE
        If (MyList And 262144) = 262144 Then items.Add(MDMessages.Combos(21)) 'External DC Input
        ' For PT_WINDING_RESISTANCE_AUTO, bit 19 adds label 219. Other modules get the DC 100A
        ' label only when HW_ExtBUXType is DC_100A_; otherwise nothing is added.
        If (MyList And 524288) = 524288 Then
            If ModuleId = MODULE_ID.PT_WINDING_RESISTANCE_AUTO Then
                items.Add(MDMessages.Combos(219)) 'ExtBUX
            Else
                If g_EnvironmentPref.HW_ExtBUXType = RANGE_OUTPUTS.DC_100A_ Then 'EXTBUX 1
                    items.Add(MDMessages.Combos(53)) 'DC 100a ext bux (un)
                End If
            End If
        End If
        If (MyList And 1048576) = 1048576 And g_EnvironmentPref.HW_ExtBUXType = RANGE_OUTPUTS.DC_300A_ Then 'EXTBUX 2
            items.Add(MDMessages.Combos(54)) 'DC 300a ext bux (un)
        End If
        ' The DC 500V label is chosen only for the six manual-measure modules listed, and only on
        ' hardware model 5. Every other case takes the AC 100V label, so this bit always adds
        ' exactly one item.
        If (MyList And 2097152) = 2097152 Then
            'MANUAL MEASURE & CB MANUAL MEASURE & PT/VT MANUAL MEASURE & GG MANUAL MEASURE
            If (ModuleId = MODULE_ID.MANUAL_MEASURE Or ModuleId = MODULE_ID.CB_MANUAL_MEASURE Or
                ModuleId = MODULE_ID.CT_MANUAL_MEASURE Or ModuleId = MODULE_ID.GG_MANUAL_MEASURE Or
                ModuleId = MODULE_ID.PT_MANUAL_MEASURE Or ModuleId = MODULE_ID.VT_MANUAL_MEASURE) _
                And MyData.HwInfo.HW_Model = 5 Then
                items.Add(MDMessages.Combos(248)) 'DC 500V Ext BUX MANUAL MEASURE
            Else
                items.Add(MDMessages.Combos(162)) 'AC 100V VOLTAGE
            End If
        End If
        'DC 12kV ext bux
        If (MyList And 4194304) = 4194304 And g_EnvironmentPref.HW_ExtBUXType = RANGE_OUTPUTS.EXT_5000A_ Then
            items.Add(MDMessages.Combos(234)) 'DC 12kV ext bux (un)
        End If
        If (MyList And 16777216) = 16777216 And g_EnvironmentPref.HW_ExtBUXType = RANGE_OUTPUTS.EXT_5000A_2 Then 'EXTBUX 1200V
            items.Add(MDMessages.Combos(246)) 'DC 1200V ext bux (un)
        End If
        If (MyList And 33554432) = 33554432 And g_EnvironmentPref.HW_ExtBUXType = CommonEnums.RANGE_OUTPUTS.EXT_5000A_4 Then 'EXTBUX
            items.Add(MDMessages.Combos(247))
        End If
        If (MyList And 8388608) = 8388608 And g_EnvironmentPref.HW_ExtBUXType = RANGE_OUTPUTS.EXT_7000A_ Then 'EXTBUX
            items.Add(MDMessages.Combos(235)) 'DC 20kV ext bux
        End If
        items = Nothing

        ' The rebuilt list can change length with the mask, so the old position is kept only if it
        ' still lies within it.
        If (OldIndex > -1) And (OldIndex < MyCombo.Items.Count) Then
            MyCombo.SelectedIndex = OldIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Finds the list position of RangeOutputs by treating its numeric value as a bit number in the
    ''' same mask the loader uses; the position is the count of set bits below it. For example, mask
    ''' 69 (bits 0, 2 and 6) with value 6 gives index 2. If that bit is clear or the value is above
    ''' 25, nothing matches and the result is False.
    ''' </summary>
    Public Function SetComboOutputsHIGHIAC(MyCombo As ComboBox, ModuleId As MODULE_ID, RangeOutputs As RANGE_OUTPUTS, MyData As structDatabase) As Boolean
        SetComboOutputsHIGHIAC = False
        Dim i As Integer
        Dim index As Integer
        Dim MyList As Integer = ComboOutputsHIGHIACGetMask(ModuleId, MyData)

        index = 0
        For i = 0 To 25
            ' 2 ^ i is a Double, so it is converted with CLng for the bitwise And. The loop stops
            ' at the first matching bit, so index counts only bits below it.
            If (MyList And CLng(2 ^ i)) = 2 ^ i Then
                If i = RangeOutputs Then
                    SetComboOutputsHIGHIAC = True
                    Exit For
                Else
                    index = index + 1
                End If
            End If
        Next

        If SetComboOutputsHIGHIAC AndAlso MyCombo IsNot Nothing AndAlso MyCombo.Items.Count > 0 AndAlso index < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = index
        End If
    End Function


#End Region

#Region "Combo Output Winding Resistance"

    ''' <summary>
    ''' Three fixed entries whose order GetOutputResistance and SetComboOutputResistance both rely
    ''' on; changing the order means changing all three routines.
    ''' </summary>
    Public Sub LoadComboOutputResistance(ByRef MyCombo As ComboBox)
        Dim OldIndex As Integer
        Dim items As ComboBox.ObjectCollection

        OldIndex = MyCombo.SelectedIndex

        items = MyCombo.Items
        items.Clear()
        items.Add(MDMessages.Combos(19)) 'DC 6A
        items.Add(MDMessages.Combos(20)) 'DC 400A
        items.Add(MDMessages.Combos(21)) 'External DC
        items = Nothing

        If (OldIndex > -1) And (OldIndex < MyCombo.Items.Count) Then
            MyCombo.SelectedIndex = OldIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Any other position, including -1 for no selection, reaches the empty Case Else and returns
    ''' the default RANGE_OUTPUTS value 0.
    ''' </summary>
    Public Function GetOutputResistance(ByRef MyCombo As ComboBox) As RANGE_OUTPUTS
        Select Case MyCombo.SelectedIndex
            Case 0
                Return RANGE_OUTPUTS.DC_6A_
            Case 1
                Return RANGE_OUTPUTS.DC_400A_
            Case 2
                Return RANGE_OUTPUTS.DC_2WIRE
            Case Else
        End Select
    End Function

    ''' <summary>
    ''' Inverse of GetOutputResistance. A range other than the three listed gives -1, returns False
    ''' and leaves the selection untouched.
    ''' </summary>
    Public Function SetComboOutputResistance(ByRef MyCombo As ComboBox, RangeOutput As RANGE_OUTPUTS) As Boolean
        Dim index As Integer
        Dim myRes As Boolean = False
        Select Case RangeOutput
            Case RANGE_OUTPUTS.DC_6A_
                index = 0
            Case RANGE_OUTPUTS.DC_400A_
                index = 1
            Case RANGE_OUTPUTS.DC_2WIRE
                index = 2
            Case Else
                index = -1
        End Select

        If (index <> -1) Then myRes = True
        If myRes AndAlso MyCombo IsNot Nothing AndAlso MyCombo.Items.Count > 0 AndAlso index < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = index
        End If
        SetComboOutputResistance = myRes
    End Function

    ''' <summary>
    ''' Two fixed entries whose positions equal the EXTERNAL_V values 0 and 1 that SetComboExternalV
    ''' selects.
    ''' </summary>
    Public Sub LoadComboExternalV(ByRef MyCombo As ComboBox)
        Dim OldIndex As Integer
        Dim items As ComboBox.ObjectCollection

        OldIndex = MyCombo.SelectedIndex

        items = MyCombo.Items
        items.Clear()
        items.Add(MDMessages.Combos(65)) 'External V
        items.Add(MDMessages.Combos(66)) 'External Volt
        items = Nothing

        If (OldIndex > -1) And (OldIndex < MyCombo.Items.Count) Then
            MyCombo.SelectedIndex = OldIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' The loop leaves index equal to i, so ExternalV 0 or 1 selects the item at that same
    ''' position. Any other value ends the loop with no match and returns False.
    ''' </summary>
    Public Function SetComboExternalV(ByRef MyCombo As ComboBox, ExternalV As EXTERNAL_V) As Boolean
        SetComboExternalV = False
        Dim i As Integer
        Dim index As Integer

        index = 0
        For i = 0 To 1
            If i = ExternalV Then
                SetComboExternalV = True
                Exit For
            Else
                index = index + 1
            End If

        Next

        If SetComboExternalV AndAlso MyCombo IsNot Nothing AndAlso MyCombo.Items.Count > 0 AndAlso index < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = index
        End If
    End Function

    ''' <summary>
    ''' Three fixed entries, whose positions are read back by GetOutputResistanceExternalV.
    ''' </summary>
    Public Sub LoadComboResistanceExternalV(ByRef MyCombo As ComboBox)
        Dim OldIndex As Integer
        Dim items As ComboBox.ObjectCollection

        OldIndex = MyCombo.SelectedIndex

        items = MyCombo.Items
        items.Clear()
        items.Add(MDMessages.Combos(66)) 'External Volt
        items.Add(MDMessages.Combos(163)) 'AC 300V
        items.Add(MDMessages.Combos(65)) 'External V
        items = Nothing

        If (OldIndex > -1) And (OldIndex < MyCombo.Items.Count) Then
            MyCombo.SelectedIndex = OldIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Positions other than 0 to 2, including -1, reach the empty Case Else and return the default
    ''' RANGE_INPUTS value 0.
    ''' </summary>
    Public Function GetOutputResistanceExternalV(ByRef MyCombo As ComboBox) As RANGE_INPUTS
        Select Case MyCombo.SelectedIndex
            Case 0
                Return RANGE_INPUTS.AC_V2_3V_
            Case 1
                Return RANGE_INPUTS.DC_10V_
            Case 2
                Return RANGE_INPUTS.AC_V1_300V_
            Case Else
        End Select
    End Function

    ''' <summary>
    ''' Because index rises in step with i, it selects the position equal to the numeric RangeInputs
    ''' value. Values 0 to 12 return True, but only values below the item count (3 after
    ''' LoadComboResistanceExternalV) change the selection; values outside 0 to 12 return False.
    ''' </summary>
    Public Function SetComboResistanceExternalV(ByRef MyCombo As ComboBox, RangeInputs As RANGE_INPUTS) As Boolean
        SetComboResistanceExternalV = False
        Dim i As Integer
        Dim index As Integer

        index = 0
        For i = 0 To 12
            If i = RangeInputs Then
                SetComboResistanceExternalV = True
                Exit For
            Else
                index = index + 1
            End If
        Next

        If SetComboResistanceExternalV AndAlso MyCombo IsNot Nothing AndAlso MyCombo.Items.Count > 0 AndAlso index < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = index
        End If
    End Function

    ''' <summary>
    ''' Builds the clamp output list from the same first two entries as LoadComboExternalV plus a
    ''' third. It then keeps the earlier position if it fits, otherwise selects the first item.
    ''' </summary>
    Public Sub LoadComboClampOutput(ByRef MyCombo As ComboBox)
        Dim OldIndex As Integer
        OldIndex = MyCombo.SelectedIndex

        With MyCombo
            .Items.Clear()
            .Items.Add(MDMessages.Combos(65)) 'External V
            .Items.Add(MDMessages.Combos(66)) 'External Volt
            .Items.Add(MDMessages.Combos(67)) 'Intern
        End With

        If (OldIndex > -1) And (OldIndex < MyCombo.Items.Count) Then
            MyCombo.SelectedIndex = OldIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

#End Region

End Module
End Namespace
