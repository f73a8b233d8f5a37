' Fills Windows Forms combo boxes with localized entries looked up by key in MDMessages.Combos,
' and selects the entry matching a stored enum value. Each LoadCombo routine clears and refills
' the items, then keeps the previously selected index if it still fits the new list, otherwise
' falling back to the first entry. Each SetCombo routine turns an enum value into a list position
' and sets SelectedIndex, returning False and leaving the selection alone when the value has no
' position. For lists whose contents depend on arguments, the SetCombo call must get the same
' arguments used to load the list, since item count and order follow from them.
' GetOutputStepAndTouchStandard goes the other way, from a selected index back to an enum value.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports Microsoft.SqlServer.Server
Imports STSPRO.Resources


Imports STSPRO.STSnet
Imports STSPRO.CommonEnums
Namespace STSPrint
Partial Public Module Combos


#Region "Routine combo box MEASURE CALCULATION "
    ''' <summary>
    ''' Builds the calculation choices for a pair of measurements: entries 34 and 35 are always
    ''' added first, then the outer Select picks val1's group and the inner Select appends entries
    ''' for val2. Pairs that land in an empty Case or match no Case keep only the two base entries.
    ''' Example: val1 = OUTIAC_ with val2 = INIAC_ yields four items, keys 34, 35, 42, 43.
    ''' </summary>
    Public Sub LoadComboManMeasCalc(ByRef MyCombo As ComboBox, ByVal val1 As CommonEnums.MANMEASURE_MEASURE, ByVal val2 As CommonEnums.MANMEASURE_MEASURE)
        ' Captured before Clear, because clearing the items resets the selection to -1.
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()

            .Add(MDMessages.Combos(34))
            .Add(MDMessages.Combos(35))

            Select Case val1

                Case CommonEnums.MANMEASURE_MEASURE.INIAC_

                    Select Case val2
                        Case CommonEnums.MANMEASURE_MEASURE.OUTIAC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIAC_2KV_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIAC_3KA_
                            .Add(MDMessages.Combos(36))
                        Case CommonEnums.MANMEASURE_MEASURE.INVAC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC300V_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_,
                            CommonEnums.MANMEASURE_MEASURE.OUTVAC_
                            .Add(MDMessages.Combos(39))
                            .Add(MDMessages.Combos(40))
                            .Add(MDMessages.Combos(41))
                        ' These values add no entries, leaving only 34 and 35; this is the same
                        ' outcome as an unlisted val2, since there is no Case Else.
                        Case CommonEnums.MANMEASURE_MEASURE.INIDC_,
                            CommonEnums.MANMEASURE_MEASURE.INVDC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIDC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC300V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.INIAC_,
                            CommonEnums.MANMEASURE_MEASURE.FIN_VAC300V_,
                            CommonEnums.MANMEASURE_MEASURE.FIN_VAC3V_,
                            CommonEnums.MANMEASURE_MEASURE.FIN_IAC_,
                            CommonEnums.MANMEASURE_MEASURE.FOUT_
                    End Select

                Case CommonEnums.MANMEASURE_MEASURE.OUTIAC_,
                    CommonEnums.MANMEASURE_MEASURE.OUTIAC_2KV_,
                    CommonEnums.MANMEASURE_MEASURE.OUTIAC_3KA_

                    Select Case val2
                        Case CommonEnums.MANMEASURE_MEASURE.INIAC_
                            .Add(MDMessages.Combos(42))
                            .Add(MDMessages.Combos(43))
                        Case CommonEnums.MANMEASURE_MEASURE.INVAC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC300V_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_,
                            CommonEnums.MANMEASURE_MEASURE.OUTVAC_
                            .Add(MDMessages.Combos(39))
                            .Add(MDMessages.Combos(40))
                            .Add(MDMessages.Combos(41))
                        ' No body, so these second measurements keep the list at two entries.
                        Case CommonEnums.MANMEASURE_MEASURE.INIDC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC300V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_DC_
                    End Select

                ' A val2 from this same group adds only entry 36, while a val2 from the
                ' INIAC_/OUTIAC_ family adds the five entries 37 to 41.
                Case CommonEnums.MANMEASURE_MEASURE.INVAC_,
                    CommonEnums.MANMEASURE_MEASURE.INVAC300V_,
                    CommonEnums.MANMEASURE_MEASURE.INVAC3V_,
                    CommonEnums.MANMEASURE_MEASURE.OUTVAC_

                    Select Case val2
                        Case CommonEnums.MANMEASURE_MEASURE.INVAC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC300V_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_,
                            CommonEnums.MANMEASURE_MEASURE.OUTVAC_
                            .Add(MDMessages.Combos(36))
                        Case CommonEnums.MANMEASURE_MEASURE.INIAC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIAC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIAC_2KV_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIAC_3KA_
                            .Add(MDMessages.Combos(37))
                            .Add(MDMessages.Combos(38))
                            .Add(MDMessages.Combos(39))
                            .Add(MDMessages.Combos(40))
                            .Add(MDMessages.Combos(41))
                        Case CommonEnums.MANMEASURE_MEASURE.INIDC_,
                            CommonEnums.MANMEASURE_MEASURE.INVDC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIDC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC300V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.FIN_VAC300V_,
                            CommonEnums.MANMEASURE_MEASURE.FIN_VAC3V_,
                            CommonEnums.MANMEASURE_MEASURE.FIN_IAC_,
                            CommonEnums.MANMEASURE_MEASURE.FOUT_
                    End Select

                Case CommonEnums.MANMEASURE_MEASURE.INIDC_,
                    CommonEnums.MANMEASURE_MEASURE.OUTIDC_

                    Select Case val2
                        Case CommonEnums.MANMEASURE_MEASURE.INIDC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIDC_
                            .Add(MDMessages.Combos(36))
                        ' This Case has no body, so these second measurements leave just the two
                        ' base entries.
                        Case CommonEnums.MANMEASURE_MEASURE.INVAC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_,
                            CommonEnums.MANMEASURE_MEASURE.OUTVAC_,
                            CommonEnums.MANMEASURE_MEASURE.INIAC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIAC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIAC_2KV_
                        ' Only these three val2 values add entries 44 and 45 for a val1 of INIDC_
                        ' or OUTIDC_.
                        Case CommonEnums.MANMEASURE_MEASURE.INVDC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC300V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_DC_

                            .Add(MDMessages.Combos(44))
                            .Add(MDMessages.Combos(45))
                    End Select

                ' The mirror of the INIDC_/OUTIDC_ group: a same-group val2 adds 36, while INIDC_
                ' or OUTIDC_ adds 44 and 45.
                Case CommonEnums.MANMEASURE_MEASURE.INVAC300V_DC_,
                    CommonEnums.MANMEASURE_MEASURE.INVAC3V_DC_,
                    CommonEnums.MANMEASURE_MEASURE.INVDC_

                    Select Case val2
                        Case CommonEnums.MANMEASURE_MEASURE.INVAC300V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.INVAC3V_DC_,
                            CommonEnums.MANMEASURE_MEASURE.INVDC_
                            .Add(MDMessages.Combos(36))
                        Case CommonEnums.MANMEASURE_MEASURE.INIDC_,
                            CommonEnums.MANMEASURE_MEASURE.OUTIDC_
                            .Add(MDMessages.Combos(44))
                            .Add(MDMessages.Combos(45))

                    End Select

            End Select

        End With

        ' Keeps the old position only if it exists in the rebuilt list. Example: index 4 was
        ' selected and the new pair yields three items, so 4 < 3 fails and the first entry is
        ' selected; index 0 always exists because two base entries are always added.
        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Selects the entry whose calculation equals ManMeasCalc and returns True; returns False
    ''' without changing the selection when the combo is Nothing, empty, or holds no matching
    ''' position.
    ''' </summary>
    Public Function SetComboManMeasCalc(ByRef MyCombo As ComboBox, ByVal val1 As CommonEnums.MANMEASURE_MEASURE, ByVal val2 As CommonEnums.MANMEASURE_MEASURE, ByVal ManMeasCalc As CommonEnums.MANMEASURE_CALC) As Boolean
        Dim Idx As Integer
        Dim res As Boolean = False

        If MyCombo Is Nothing Then
            Return res
        End If
        If MyCombo.Items.Count < 1 Then
            Return res
        End If

        ' The loop only probes positions the combo currently holds, so its items are expected to
        ' come from LoadComboManMeasCalc with the same val1 and val2.
        For Idx = 0 To MyCombo.Items.Count - 1
            ' GetOutputMeasureCalc maps a position under this val1/val2 pair to a calculation
            ' value; the first matching position wins and Exit For leaves Idx on it.
            If (GetOutputMeasureCalc(val1, val2, Idx) = ManMeasCalc) Then
                res = True
                Exit For
            End If
        Next

        If res Then
            If Idx < MyCombo.Items.Count Then
                MyCombo.SelectedIndex = Idx
            End If
        End If

        Return res
    End Function

#End Region

#Region "Routine combo box MATERIAL "
    ''' <summary>
    ''' Two fixed entries; their order defines the index that SetComboMaterial derives from the
    ''' material value.
    ''' </summary>
    Public Sub LoadComboMaterial(ByRef MyCombo As ComboBox)
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(85))     '"Copper"
            .Add(MDMessages.Combos(86))     '"Alluminium"
        End With

        ' Same keep-or-reset rule as the other loaders; the list is never empty, so index 0 is
        ' always valid.
        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    Public Function SetComboMaterial(ByRef MyCombo As ComboBox, ByVal MyMaterial As MD_STSPRO.MATERIAL) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim res As Boolean = False

        j = 0
        ' j advances in step with i and stops at the match, so the selected index is just the
        ' enum's numeric value; only 0 and 1 are accepted, one per entry. Example: value 1 fails
        ' at i = 0 (j becomes 1), matches at i = 1, and selects the second entry.
        For i = 0 To 1
            If i = MyMaterial Then res = True : Exit For
            j += 1
        Next

        If res Then
            ' An in-range value still returns True when the combo is Nothing or empty; only the
            ' selection step is skipped.
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If

        Return res
    End Function
#End Region

#Region "Routine combo box POLARITY DETECTOR TYPE"
    ''' <summary>
    ''' The list always holds exactly one entry, so after reloading the selection ends at index 0
    ''' whatever it was before.
    ''' </summary>
    Public Sub LoadComboPolarityDetector(ByRef MyCombo As ComboBox)
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(69))
        End With

        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    Public Function SetComboPolarityDetector(ByRef MyCombo As ComboBox, _
                                             ByVal PolDetection As CommonEnums.POL_DETECTION) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim res As Boolean = False

        j = 0
        ' The range covers only 0, matching the single entry; any other POL_DETECTION value
        ' returns False and leaves the selection unchanged.
        For i = 0 To 0
            If i = PolDetection Then res = True : Exit For
            j += 1
        Next

        If res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If

        Return res
    End Function

#End Region

#Region "Routine combo box TRASFORMER TYPE "
    ''' <summary>
    ''' The four entries are in the order SetComboTrasfoType expects: a PT_TYPES value of n selects
    ''' entry n.
    ''' </summary>
    Public Sub LoadComboTrasfoType(ByRef MyCombo As ComboBox)
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(76))     '"Double"
            .Add(MDMessages.Combos(77))     '"Three Winding"
            .Add(MDMessages.Combos(78))     '"Auto Trasfo - 2 Windings"
            .Add(MDMessages.Combos(79))     '"Auto Trasfo - 3 Windings"
        End With

        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    Public Function SetComboTrasfoType(ByRef MyCombo As ComboBox, ByVal PTType As structures.PT_TYPES) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim res As Boolean = False

        j = 0
        ' Accepts values 0 to 3, one per entry; anything else returns False.
        For i = 0 To 3
            If i = PTType Then res = True : Exit For
            j += 1
        Next

        If res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If

        Return res
    End Function
#End Region

#Region "Routine combo box TRASFORMER RATIO TYPE "
    ''' <summary>
    ''' The second entry is offered only for AUTOTRASFO3WIND_ and THREEWINDING_; every other type
    ''' gets a one-item list.
    ''' </summary>
    Public Sub LoadComboTrasfoRatioType(ByRef MyCombo As ComboBox, ByVal PTType As structures.PT_TYPES)
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(80))     '"From Rating"
            If (PTType = structures.PT_TYPES.AUTOTRASFO3WIND_) Or (PTType = structures.PT_TYPES.THREEWINDING_) Then
                .Add(MDMessages.Combos(81))     ' "Mesured"
            End If
        End With

        ' Switching from a three-winding type to another type shrinks the list to one entry, so a
        ' previous index 1 falls back to 0.
        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    Public Function SetComboTrasfoRatioType(ByRef MyCombo As ComboBox, ByVal PTType As structures.PT_TYPES, _
                                                ByVal PTRatioType As CommonEnums.PT_RATIOTYPE) As Boolean
        Dim i As Integer
        Dim EndLoop As Integer
        Dim j As Integer
        Dim res As Boolean = False

        j = 0
        ' The upper bound repeats the PTType test in LoadComboTrasfoRatioType, so accepted ratio
        ' values line up with the items present. Example: THREEWINDING_ with ratio value 1 selects
        ' index 1, while any other type with value 1 returns False.
        If (PTType = structures.PT_TYPES.AUTOTRASFO3WIND_) Or (PTType = structures.PT_TYPES.THREEWINDING_) Then
            EndLoop = 1
        Else
            EndLoop = 0
        End If

        For i = 0 To EndLoop
            If i = PTRatioType Then res = True : Exit For
            j += 1
        Next

        If res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If

        Return res
    End Function

#End Region

#Region "Routine combo box TRASFORMER  VECTOR GROUP (WINDING RATIO)"
    ''' <summary>
    ''' Builds the same entries as LoadComboTrasfoRatioType, with the second entry again limited to
    ''' AUTOTRASFO3WIND_ and THREEWINDING_.
    ''' </summary>
    Public Sub LoadComboVectorGroupWinding(ByRef MyCombo As ComboBox, ByVal PTType As structures.PT_TYPES)
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(80))     '"From Rating"
            If (PTType = structures.PT_TYPES.AUTOTRASFO3WIND_) Or (PTType = structures.PT_TYPES.THREEWINDING_) Then
                .Add(MDMessages.Combos(81))     ' "Mesured"
            End If
        End With

        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    Public Function SetComboVectorGroupWinding(ByRef MyCombo As ComboBox, ByVal PTType As structures.PT_TYPES, _
                                                ByVal PTRatioType As structures.PTVECTORGROUP_WINDING) As Boolean
        Dim i As Integer
        Dim EndLoop As Integer
        Dim j As Integer
        Dim res As Boolean = False

        j = 0
        ' Same bound rule as SetComboTrasfoRatioType, applied to PTVECTORGROUP_WINDING values:
        ' only 0 for other types, 0 or 1 for the two three-winding types.
        If (PTType = structures.PT_TYPES.AUTOTRASFO3WIND_) Or (PTType = structures.PT_TYPES.THREEWINDING_) Then
            EndLoop = 1
        Else
            EndLoop = 0
        End If

        For i = 0 To EndLoop
            If i = PTRatioType Then res = True : Exit For
            j += 1
        Next

        If res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If j < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = j
                    End If
                End If
            End If
        End If

        Return res
    End Function

#End Region

#Region "Routine combo box TRASFORMER GROUND GRID V/I/R"
    ''' <summary>
    ''' Entries are added in descending key order 52, 51, 50 and then 221, so index 0 holds key 52
    ''' and index 3 holds key 221.
    ''' </summary>
    Public Sub LoadComboGGEarthRange(ByRef MyCombo As ComboBox)
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(52))
            .Add(MDMessages.Combos(51))
            .Add(MDMessages.Combos(50))
            .Add(MDMessages.Combos(221))
        End With

        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region "Routine combo box TRASFORMER GROUND GRID - GG EARTHFAULT INPUT"
    ''' <summary>
    ''' Two fixed entries, index 0 holding key 239 and index 1 holding key 240.
    ''' </summary>
    Public Sub LoadComboGGEarthInput(ByRef MyCombo As ComboBox)
        Dim OldVal As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(239))
            .Add(MDMessages.Combos(240))
        End With

        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
#End Region

#Region "Routine combo box Step And Touch standard"
    ''' <summary>
    ''' Three entries whose positions 0, 1 and 2 are the indexes GetOutputStepAndTouchStandard
    ''' converts back to standards.
    ''' </summary>
    Public Sub LoadComboStepAndTouchStandard(ByRef MyCombo As ComboBox)
        Dim OldVal As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(222))
            .Add(MDMessages.Combos(223))
            .Add(MDMessages.Combos(224))
        End With

        If OldVal > -1 And OldVal < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = OldVal
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Converts a selected index of the step-and-touch combo into its standard: 0 gives NONE_, 1
    ''' gives EN50522_, 2 gives IEEE80_.
    ''' </summary>
    Public Function GetOutputStepAndTouchStandard(ByVal idx As Integer) As STSPrint.structures.enum_StepAndTouch_Standards
        ' For any other index, such as -1 when nothing is selected, no Return runs and the
        ' function yields the enum type's default (zero) value.
        Select Case idx
            Case 0
                Return structures.enum_StepAndTouch_Standards.NONE_
            Case 1
                Return structures.enum_StepAndTouch_Standards.EN50522_
            Case 2
                Return structures.enum_StepAndTouch_Standards.IEEE80_

        End Select
    End Function

#End Region

End Module
End Namespace
