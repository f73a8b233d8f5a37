' Fills Windows Forms combo boxes with protection classes, bushing types, winding sides and
' tap-changer choices, and converts between a combo position and the enum value it stands for.
' Each loader that builds a variable list clears the combo and its module-level position table
' (htProtectionClass, htWindingSide or htTapChAutoTap), then adds items and records each new
' position as a key with its enum value. The matching Set and Get methods read those tables, so a
' loader must run for the current standard or configuration before them. Most loaders keep the
' previously selected position when it is still in range.
Option Compare Text
Option Strict Off
Option Explicit On

Imports STSPrint
Imports STSPrint.structures.PT_TYPES
Imports STSPrint.structures.PT_RATIO_TYPES

Namespace STSPrint
Partial Public Module Combos

    ''' <summary>
    ''' Rebuilds the protection-class list for the given standard, so the position-to-class table
    ''' always describes what is on screen. IEC_BS_ gives 16 items, ANSI30_ and ANSI45_ give 4, and
    ''' any other standard adds no items.
    ''' </summary>
    Public Sub LoadComboProtectionClasses(ByRef MyCombo As System.Windows.Forms.ComboBox, ByVal std As CommonEnums.CT_EXT_STANDARD)

        Dim oldSelectedIdx As Integer
        Dim idx As Integer

        ' The selection is read first because clearing the items drops it.
        oldSelectedIdx = MyCombo.SelectedIndex
        idx = -1
        ' Clearing lets positions restart at 0. Add fails on a key that is already present, so
        ' rerunning without this would not work.
        htProtectionClass.Clear()
        With MyCombo.Items
            .Clear()
            Select Case std
                ' Positions run from 0 for _2P_ up to 15 for _TPZ_. For example, _PX_ is at
                ' position 11.
                Case CommonEnums.CT_EXT_STANDARD.IEC_BS_
                    .Add(MDMessages.Combos(177))    '"2P"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._2P_)
                    .Add(MDMessages.Combos(178))    '"3P"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._3P_)
                    .Add(MDMessages.Combos(179))    '"4P"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._4P_)
                    .Add(MDMessages.Combos(180))    '"5P"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._5P_)
                    .Add(MDMessages.Combos(181))    '"10P"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._10P_)
                    .Add(MDMessages.Combos(182))    '"2PR"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._2PR_)
                    .Add(MDMessages.Combos(183))    '"3PR"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._3PR_)
                    .Add(MDMessages.Combos(184))    '"5PR"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._5PR_)
                    .Add(MDMessages.Combos(185))    '"6PR"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._6PR_)
                    .Add(MDMessages.Combos(186))    '"10PR"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._10PR_)
                    .Add(MDMessages.Combos(187))    '"PS"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._PS_)
                    .Add(MDMessages.Combos(188))    '"PX"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._PX_)
                    .Add(MDMessages.Combos(189))    '"TPS"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._TPS_)
                    .Add(MDMessages.Combos(190))    '"TPX"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._TPX_)
                    .Add(MDMessages.Combos(191))    '"TPY"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._TPY_)
                    .Add(MDMessages.Combos(192))    '"TPZ"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_IEC_PROTECTION_CLASSES._TPZ_)
                ' Both ANSI variants share the same four classes: _C_ at position 0, _K_ at 1, _T_
                ' at 2 and _X_ at 3.
                Case CommonEnums.CT_EXT_STANDARD.ANSI30_, CommonEnums.CT_EXT_STANDARD.ANSI45_
                    .Add(MDMessages.Combos(193))    '"C"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_ANSI_PROTECTION_CLASSES._C_)
                    .Add(MDMessages.Combos(194))    '"K"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_ANSI_PROTECTION_CLASSES._K_)
                    .Add(MDMessages.Combos(195))    '"T"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_ANSI_PROTECTION_CLASSES._T_)
                    .Add(MDMessages.Combos(196))    '"X"
                    idx = idx + 1
                    htProtectionClass.Add(idx, structures.CT_ANSI_PROTECTION_CLASSES._X_)
            End Select
        End With
        ' The old selection is kept by position, not by class. For example, position 2 ("4P" under
        ' IEC) becomes "T" after reloading for ANSI, while position 10 exceeds the 4 ANSI items
        ' and falls back to 0.
        If oldSelectedIdx > -1 And oldSelectedIdx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = oldSelectedIdx
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Selects the combo entry whose stored class value equals ProtectionClassIdx and returns
    ''' whether any position matched. It relies on htProtectionClass having been filled by
    ''' LoadComboProtectionClasses for the same standard. An empty table, or a standard other than
    ''' IEC_BS_, ANSI30_ or ANSI45_, returns False.
    ''' </summary>
    Public Function SetComboProtectionClasses(ByRef MyCombo As System.Windows.Forms.ComboBox, ByVal std As CommonEnums.CT_EXT_STANDARD, ByVal ProtectionClassIdx As Integer) As Boolean

        Dim i As Integer, j As Integer
        Dim bRet As Boolean = False

        j = 0
        ' Each position key is looked up in order and its enum value is compared as an Integer.
        ' The argument is therefore a class value of the loaded standard, not a combo position.
        For i = 0 To htProtectionClass.Keys.Count - 1
            Select Case std
                Case CommonEnums.CT_EXT_STANDARD.IEC_BS_
                    If CType(htProtectionClass.Item(i), Integer) = ProtectionClassIdx Then
                        bRet = True
                        Exit For
                    End If
                Case CommonEnums.CT_EXT_STANDARD.ANSI30_, CommonEnums.CT_EXT_STANDARD.ANSI45_
                    If CType(htProtectionClass.Item(i), Integer) = ProtectionClassIdx Then
                        bRet = True
                        Exit For
                    End If
            End Select
            ' j is counted alongside i, so on a match it equals the matching position.
            j = j + 1
        Next

        ' A match changes the selection only when the combo exists and has that position. The
        ' return value reports the match either way.
        If (bRet) Then
            If Not (MyCombo Is Nothing) Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If

        Return bRet

    End Function

    ''' <summary>
    ''' Always adds the same three bushing types in a fixed order, with no position table, then
    ''' restores the old position when it is still valid.
    ''' </summary>
    Public Sub LoadComboBushingType(ByRef MyCombo As System.Windows.Forms.ComboBox)

        Dim oldSelectedIdx As Integer

        oldSelectedIdx = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(82))     '"Single Phase"
            .Add(MDMessages.Combos(83))     '"3 Phase Direct Type"
            .Add(MDMessages.Combos(84))     '"Indirect Type"
        End With
        If oldSelectedIdx > -1 And oldSelectedIdx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = oldSelectedIdx
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Uses the numeric value of BushingType directly as the combo position, so it only works while
    ''' the enum values 0 to 2 follow the item order of LoadComboBushingType.
    ''' </summary>
    Public Function SetComboBushingType(ByRef MyCombo As System.Windows.Forms.ComboBox, ByVal BushingType As structures.BUSHING_TYPE) As Boolean

        Dim i As Integer, j As Integer
        Dim bRet As Boolean = False

        j = 0
        ' Under Option Strict Off the enum is compared to the loop counter as a number. Values
        ' outside 0 to 2 find no match and leave the combo untouched.
        For i = 0 To 2
            If i = BushingType Then
                bRet = True
                Exit For
            End If
            j = j + 1
        Next

        If (bRet) Then

            If Not (MyCombo Is Nothing) Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If

        End If

        Return bRet

    End Function

    ''' <summary>
    ''' Builds the winding-side list for the PT configuration and records in htWindingSide which
    ''' side each position means.
    ''' </summary>
    Public Sub LoadComboWindingSide(ByVal MyCombo As System.Windows.Forms.ComboBox, ByVal PTConfiguration As STSPrint.structures.PT_CONFIGURATION)

        Dim oldSelectedIdx As Integer
        Dim idx As Integer

        oldSelectedIdx = MyCombo.SelectedIndex
        idx = -1
        htWindingSide.Clear()
        With MyCombo.Items
            .Clear()
            ' HV is always added first, so it holds position 0 for every PTType.
            .Add(MDMessages.Combos(102))    'HV
            idx = idx + 1
            htWindingSide.Add(idx, structures.PT_WINDING_SIDE.HV_)
            ' Types 2 and 3 show entry 135 instead of the LV text but still map it to LV_. Types 1
            ' and 3 also add T at position 2. Any other PTType leaves HV as the only item.
            Select Case PTConfiguration.PTType
                Case 0
                    .Add(MDMessages.Combos(103))    'LV
                    idx = idx + 1
                    htWindingSide.Add(idx, structures.PT_WINDING_SIDE.LV_)
                Case 1
                    .Add(MDMessages.Combos(103))    'LV
                    idx = idx + 1
                    htWindingSide.Add(idx, structures.PT_WINDING_SIDE.LV_)
                    .Add(MDMessages.Combos(104))    'T
                    idx = idx + 1
                    htWindingSide.Add(idx, structures.PT_WINDING_SIDE.T_)
                Case 2
                    .Add(MDMessages.Combos(135))
                    idx = idx + 1
                    htWindingSide.Add(idx, structures.PT_WINDING_SIDE.LV_)
                Case 3
                    .Add(MDMessages.Combos(135))
                    idx = idx + 1
                    htWindingSide.Add(idx, structures.PT_WINDING_SIDE.LV_)
                    .Add(MDMessages.Combos(104))    'T
                    idx = idx + 1
                    htWindingSide.Add(idx, structures.PT_WINDING_SIDE.T_)
            End Select
        End With
        If oldSelectedIdx > -1 And oldSelectedIdx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = oldSelectedIdx
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Turns a selected position back into a winding side using the table from
    ''' LoadComboWindingSide. With PTType 1, position 2 gives T_, while position 5 or -1 (no
    ''' selection) is not a key and gives HV_.
    ''' </summary>
    Public Function GetOutputWindingSide(ByVal SelIdx As Integer) As structures.PT_WINDING_SIDE

        If htWindingSide.ContainsKey(SelIdx) Then
            Return CType(htWindingSide.Item(SelIdx), structures.PT_WINDING_SIDE)
        End If
        Return structures.PT_WINDING_SIDE.HV_

    End Function

    ''' <summary>
    ''' Does not consult htWindingSide. It selects the position equal to the numeric value of
    ''' WindingSide, within 0 to 2. With PTType 0 there are only two items, so a value of 2 returns
    ''' True but leaves the selection unchanged, because 2 is not below the item count.
    ''' </summary>
    Public Function SetComboWindingSide(ByRef MyCombo As System.Windows.Forms.ComboBox, ByVal WindingSide As structures.PT_WINDING_SIDE) As Boolean

        Dim i As Integer, j As Integer
        Dim bRet As Boolean = False

        j = 0
        For i = 0 To 2
            If i = WindingSide Then
                bRet = True
                Exit For
            End If
            j = j + 1
        Next

        If (bRet) Then

            If Not (MyCombo Is Nothing) Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If

        End If

        Return bRet

    End Function

    ''' <summary>
    ''' Builds the tap-changer choices for a ratio type from the OLTC and DETC flags in the header.
    ''' None is always position 0, and OLTC is added before DETC, so DETC lands at position 1 or 2.
    ''' </summary>
    Public Sub LoadComboTrasfoAutoTap(ByVal PTRatio As structures.struct_PT_RATIO, ByVal PTHeader As structures.struct_PT_HEADER, ByRef MyCombo As System.Windows.Forms.ComboBox, ByVal ratioType As CommonEnums.PT_RATIOTYPE)
        Dim oldSelectedIdx As Integer
        Dim idx As Integer

        oldSelectedIdx = MyCombo.SelectedIndex
        idx = -1
        htTapChAutoTap.Clear()
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(116))    'None
            idx = idx + 1
            htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.NONE_)

            ' For HV_LV_, a changer on either HV or LV is offered. For example, OLTC on LV and
            ' DETC on HV give None at 0, OLTC at 1 and DETC at 2. Ratio types other than HV_LV_
            ' and HV_T_ leave only None.
            Select Case ratioType
                Case CommonEnums.PT_RATIOTYPE.HV_LV_
                    If PTHeader.OLTCpresent Then
                        Select Case PTHeader.OLTCside
                            Case structures.PT_WINDING_SIDE.HV_, structures.PT_WINDING_SIDE.LV_
                                .Add(MDMessages.Combos(197))    'OLTC
                                idx = idx + 1
                                htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.OLTC_)
                        End Select
                    End If
                    If PTHeader.DETCpresent Then
                        Select Case PTHeader.DETCside
                            Case structures.PT_WINDING_SIDE.HV_, structures.PT_WINDING_SIDE.LV_
                                .Add(MDMessages.Combos(198))        'DETC
                                idx = idx + 1
                                htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.DETC_)
                        End Select
                    End If

                ' For HV_T_, only changers on the HV side are offered. With OLTC on LV and DETC on
                ' HV this yields None at 0 and DETC at 1.
                Case CommonEnums.PT_RATIOTYPE.HV_T_

                    If PTHeader.OLTCpresent Then
                        Select Case PTHeader.OLTCside
                            Case structures.PT_WINDING_SIDE.HV_
                                .Add(MDMessages.Combos(197))    'OLTC
                                idx = idx + 1
                                htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.OLTC_)
                        End Select
                    End If

                    If PTHeader.DETCpresent Then
                        Select Case PTHeader.DETCside
                            Case structures.PT_WINDING_SIDE.HV_
                                .Add(MDMessages.Combos(198))    'DETC
                                idx = idx + 1
                                htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.DETC_)
                        End Select
                    End If

            End Select

        End With
    End Sub

    ''' <summary>
    ''' Offers a tap changer only when it sits on the requested winding side. This overload rebuilds
    ''' the same htTapChAutoTap table, so whichever overload ran last defines what each position
    ''' means.
    ''' </summary>
    Public Sub LoadComboTrasfoAutoTap(ByVal WindingSide As structures.PT_WINDING_SIDE, ByVal PTHeader As structures.struct_PT_HEADER, ByRef MyCombo As System.Windows.Forms.ComboBox)
        Dim oldSelectedIdx As Integer
        Dim idx As Integer

        oldSelectedIdx = MyCombo.SelectedIndex
        idx = -1
        htTapChAutoTap.Clear()
        With MyCombo.Items

            .Clear()
            .Add("None")
            idx = idx + 1
            htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.NONE_)

            ' The changer's side must equal WindingSide and be HV or LV. For example, WindingSide
            ' LV with OLTC on LV and DETC on HV gives None at 0 and OLTC at 1. WindingSide T never
            ' matches, so only None is offered.
            If PTHeader.OLTCpresent Then
                Select Case PTHeader.OLTCside
                    Case structures.PT_WINDING_SIDE.HV_
                        If WindingSide = structures.PT_WINDING_SIDE.HV_ Then
                            .Add(MDMessages.Combos(197))    'OLTC
                            idx += 1
                            htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.OLTC_)
                        End If
                    Case structures.PT_WINDING_SIDE.LV_
                        If WindingSide = structures.PT_WINDING_SIDE.LV_ Then
                            .Add(MDMessages.Combos(197))    'OLTC
                            idx = idx + 1
                            htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.OLTC_)
                        End If
                End Select
            End If

            If PTHeader.DETCpresent Then
                Select Case PTHeader.DETCside
                    Case structures.PT_WINDING_SIDE.HV_
                        If WindingSide = structures.PT_WINDING_SIDE.HV_ Then
                            .Add(MDMessages.Combos(198))    'DETC
                            idx = idx + 1
                            htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.DETC_)
                        End If
                    Case structures.PT_WINDING_SIDE.LV_
                        If WindingSide = structures.PT_WINDING_SIDE.LV_ Then
                            .Add(MDMessages.Combos(198))    'DETC
                            idx = idx + 1
                            htTapChAutoTap.Add(idx, CommonEnums.PT_TAPTYPE.DETC_)
                        End If
                End Select

            End If

        End With

    End Sub

End Module
End Namespace
