' Fills combo boxes for tap-changer, tap-phase and phase choices, and maps between a combo
' position and the enum value it stands for. The tap and phase loaders rebuild both the combo
' items and a shared lookup table keyed by item position. The matching Get and Set functions are
' only meaningful after the corresponding Load has run on the same combo. The phase lists have no
' table: their Set functions treat the enum's numeric value as the item position. Loaders for
' those lists keep the current selection when it still fits the new list, and otherwise fall back
' to the first item.
Option Compare Text

Imports Ext_Controls.MDControls
Imports STSPrint.CommonEnums
Imports DPFormLibrary.INIFiles
Imports STSPrint.CurveEditor
Imports STSPrint.structures
Imports STSPrint

Namespace STSPrint
Partial Public Module Combos

    ''' <summary>
    ''' Builds the automatic-tap list for a short-circuit impedance type. Item 0 is always None. For
    ''' HV_LV_, an OLTC item is added when an on-load changer sits on the HV or LV side, and a DETC
    ''' item is added the same way. For HV_T_, each item is added only when its side is HV. Other
    ''' types get only None. Example: HV_LV_ with OLTC on LV and DETC on HV gives keys 0 None, 1
    ''' OLTC_, 2 DETC_.
    ''' </summary>
    Public Sub LoadComboTrasfoAutoTap(ByVal PTShortZ As struct_PT_SHORTZ, ByVal PTHeader As struct_PT_HEADER, _
                                      ByRef MyCombo As ComboBox, ByVal shortzType As CommonEnums.PTSHORTZ_TYPE)

        Dim previousSelectedIndx As Integer
        Dim SelectedIndx As Integer
        Dim key As Integer

        previousSelectedIndx = MyCombo.SelectedIndex
        SelectedIndx = -1
        ' The table is cleared together with the items so keys stay in step with item indexes;
        ' leftover keys would make the Add calls below fail on duplicates.
        htTapChAutoTap.Clear()

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(116)) 'None

            ' NONE
            SelectedIndx += 1
            ' SelectedIndx is bumped once per item added, so the key always equals the position of
            ' the item just added.
            key = SelectedIndx
            Call htTapChAutoTap.Add(key, PT_TAPTYPE.NONE_)


            Select Case shortzType
                Case CommonEnums.PTSHORTZ_TYPE.HV_LV_
                    If PTHeader.OLTCpresent = True Then
                        Select Case PTHeader.OLTCside
                            ' Tap Changer W1
                            Case PT_WINDING_SIDE.HV_
                                .Add(MDMessages.Combos(197)) 'OLTC W2
                                ' OLTC W2
                                SelectedIndx += 1
                                key = SelectedIndx
                                Call htTapChAutoTap.Add(key, PT_TAPTYPE.OLTC_)
                                ' Tap Changer W2
                            Case PT_WINDING_SIDE.LV_
                                .Add(MDMessages.Combos(197)) 'OLTC W2
                                ' OLTC W2
                                SelectedIndx += 1
                                key = SelectedIndx
                                Call htTapChAutoTap.Add(key, PT_TAPTYPE.OLTC_)
                        End Select
                    End If

                    If PTHeader.DETCpresent = True Then
                        Select Case PTHeader.DETCside
                            ' Tap Changer W1
                            Case PT_WINDING_SIDE.HV_, PT_WINDING_SIDE.LV_
                                .Add(MDMessages.Combos(198)) 'DETC W2
                                ' DETC W2
                                SelectedIndx += 1
                                key = SelectedIndx
                                Call htTapChAutoTap.Add(key, PT_TAPTYPE.DETC_)
                        End Select
                    End If
                Case CommonEnums.PTSHORTZ_TYPE.HV_T_
                    If PTHeader.OLTCpresent = True Then
                        Select Case PTHeader.OLTCside
                            ' Tap Changer W1
                            Case PT_WINDING_SIDE.HV_
                                .Add(MDMessages.Combos(197)) 'OLTC W2
                                ' OLTC W2
                                SelectedIndx += 1
                                key = SelectedIndx
                                Call htTapChAutoTap.Add(key, PT_TAPTYPE.OLTC_)
                        End Select
                    End If

                    If PTHeader.DETCpresent = True Then
                        Select Case PTHeader.DETCside
                            ' Tap Changer W1
                            Case PT_WINDING_SIDE.HV_
                                .Add(MDMessages.Combos(198)) 'DETC W2
                                ' DETC W2
                                SelectedIndx += 1
                                key = SelectedIndx
                                Call htTapChAutoTap.Add(key, PT_TAPTYPE.DETC_)
                        End Select
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Turns a combo SelectedIndex back into a tap type, using the table filled by the last
    ''' LoadComboTrasfoAutoTap call.
    ''' </summary>
    Public Function GetOutputTrasfoAutoTap(ByVal idx As Integer) As PT_TAPTYPE
        GetOutputTrasfoAutoTap = CType(htTapChAutoTap(idx), PT_TAPTYPE)
    End Function

    Public Function SetComboTrasfoAutoTap(ByRef MyCombo As ComboBox, ByVal MyTapType As PT_TAPTYPE) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim found As Boolean = False

        j = 0
        ' Reading keys 0 to Count-1 in order works only because the loader assigns contiguous keys
        ' from 0. When a match is found, j equals that key, which is also the item position.
        For i = 0 To htTapChAutoTap.Keys.Count - 1
            If CType(htTapChAutoTap(i), PT_TAPTYPE) = MyTapType Then
                found = True
                Exit For
            End If
            j = j + 1
        Next
        ' Selection is applied only when the combo exists, has items and has an item at j. The
        ' function still returns True when the value is in the table, even if nothing was
        ' selected.
        If found = True Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If
        SetComboTrasfoAutoTap = found
    End Function


    ''' <summary>
    ''' Offers None at index 0, plus 3PHASE at index 1 only when the configuration is three-phase.
    ''' The phase table is rebuilt exactly as the tap table is.
    ''' </summary>
    Public Sub LoadComboTrasfoAutoPhase(ByVal PTConfiguration As PT_CONFIGURATION, _
                                        ByRef MyCombo As ComboBox)

        Dim SelectedIndx As Integer
        Dim key As Integer

        SelectedIndx = -1
        htTapChAutoPhase.Clear()

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(116)) 'None

            ' NONE
            SelectedIndx += 1
            key = SelectedIndx
            Call htTapChAutoPhase.Add(key, PT_TAPPHASE.NONE_)

            If PTConfiguration.PTPhase = PT_PHASES.THREE_ Then
                .Add(MDMessages.Combos(92)) '3PHASE

                ' 3 PHASE
                SelectedIndx += 1
                key = SelectedIndx
                Call htTapChAutoPhase.Add(key, PT_TAPPHASE._3PHASE_)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads the phase table filled by the last LoadComboTrasfoAutoPhase call, keyed by combo
    ''' position.
    ''' </summary>
    Public Function GetOutputTrasfoAutoPhase(ByVal idx As Integer) As PT_TAPPHASE
        GetOutputTrasfoAutoPhase = CType(htTapChAutoPhase(idx), PT_TAPPHASE)
    End Function

    ''' <summary>
    ''' Searches the phase table the same way SetComboTrasfoAutoTap searches the tap table. For a
    ''' configuration that is not three-phase, asking for _3PHASE_ returns False and leaves the
    ''' selection unchanged.
    ''' </summary>
    Public Function SetComboTrasfoAutoPhase(ByRef MyCombo As ComboBox, ByVal MyTapPhase As PT_TAPPHASE) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim found As Boolean = False

        j = 0
        For i = 0 To htTapChAutoPhase.Keys.Count - 1
            If CType(htTapChAutoPhase(i), PT_TAPPHASE) = MyTapPhase Then
                found = True
                Exit For
            End If
            j = j + 1
        Next
        If found = True Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If
        SetComboTrasfoAutoPhase = found
    End Function

    ''' <summary>
    ''' Values are explicit, so numbers stored or compared elsewhere stay fixed. Secondary adds a_ =
    ''' 5, and primary stops at 2.
    ''' </summary>
    Public Enum GROUP_TERTIARY_
        ' Tertiary
        d_ = 0
        y_ = 1
        yn_ = 2
        z_ = 3
        zn_ = 4
    End Enum
    Public Enum GROUP_SECONDARY_
        ' Secondary
        d_ = 0
        y_ = 1
        yn_ = 2
        z_ = 3
        zn_ = 4
        a_ = 5
    End Enum
    Public Enum GROUP_PRIMARY_
        ' Primary
        D_ = 0
        Y_ = 1
        YN_ = 2
    End Enum


    Public Sub LoadComboSTCSPhases(ByRef MyCombo As ComboBox)

        Dim SelectedIndx As Integer

        ' Clearing the items resets the selection, so the old index is captured first. It is
        ' restored when it still fits the three new items; otherwise item 0 is chosen.
        SelectedIndx = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(120)) '(A-b-c) (Ph-Ph)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(121)) '(A-b-c) (Ph-G)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(124)) '(A-b-c) (Ph-Ph-G)
        End With

        If SelectedIndx > -1 And SelectedIndx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = SelectedIndx
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' The enum's numeric value doubles as the item position. Values 0 to 2 select that item; any
    ''' other value returns False and leaves the selection untouched. Example: a phase whose value
    ''' is 2 selects the third item.
    ''' </summary>
    Public Function SetComboSTCSPhases(ByRef MyCombo As ComboBox, ByVal MyPhase As structures.PT_PHASE_) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim found As Boolean = False

        j = 0
        For i = 0 To 2
            If CType(i, PT_PHASE_) = MyPhase Then
                found = True
                Exit For
            End If
            j = j + 1
        Next
        If found = True Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If
        Return found
    End Function

    ''' <summary>
    ''' Despite its name, this overload refills the list the way LoadComboSTCSPhases does, except
    ''' that the third item uses message 122 instead of 124. The previous selection is kept, or
    ''' reset to 0 when it no longer fits, and the function always returns True.
    ''' </summary>
    Public Function SetComboSTCSPhases(ByRef MyCombo As ComboBox) As Boolean

        Dim SelectedIndx As Integer

        SelectedIndx = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(120)) '(A-b-c) (Ph-Ph)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(121)) '(A-b-c) (Ph-G)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(122)) '(A-b-c) (Ph-Ph-Ph-G)
        End With

        If SelectedIndx > -1 And SelectedIndx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = SelectedIndx
        Else
            MyCombo.SelectedIndex = 0
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fills six items, and the first three match LoadComboSTCSPhases, so indexes 0 to 2 mean the
    ''' same in both lists. The old selection is restored when it is below six; otherwise item 0 is
    ''' chosen.
    ''' </summary>
    Public Sub LoadComboSTCSPhasesShortZ(ByRef MyCombo As ComboBox)

        Dim SelectedIndx As Integer

        SelectedIndx = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(120)) '(A-b-c) (Ph-Ph)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(121)) '(A-b-c) (Ph-G)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(124)) '(A-b-c) (Ph-Ph-G)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(256)) '(A-b-c) (PP)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(257)) '(A-b-c) (PPE)
            .Add(MDMessages.Combos(140) & " " & MDMessages.Combos(258)) '(A-b-c) (PEE)
        End With

        If SelectedIndx > -1 And SelectedIndx < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = SelectedIndx
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Same position-equals-value rule as SetComboSTCSPhases, but the range 0 to 5 matches the six
    ''' items of the ShortZ list.
    ''' </summary>
    Public Function SetComboSTCSPhasesShortZ(ByRef MyCombo As ComboBox, ByVal MyPhase As structures.PT_PHASE_) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim found As Boolean = False

        j = 0
        For i = 0 To 5
            If CType(i, PT_PHASE_) = MyPhase Then
                found = True
                Exit For
            End If
            j = j + 1
        Next
        If found = True Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If
        Return found
    End Function

End Module
End Namespace
