' Fills and synchronises WinForms ComboBox controls for vector group, nominal voltage type, CT
' type and CT measuring class settings. Each Load routine rebuilds a combo's item list and tries
' to keep the previous selection. Each Set routine turns a stored enum value into a combo position
' and selects it, and the GetOutput routines turn the selected position back into an enum. The Set
' routines select by position only, so the matching Load routine must already have filled the
' combo with the same parameters. The measuring class pair also shares the module-level
' htMeasuringClass table, which LoadComboMeasuringClasses must rebuild before
' SetComboMeasuringClasses reads it.
Option Compare Text

Namespace STSPrint
Partial Public Module Combos

    ''' <summary>
    ''' Rebuilds the secondary group list from message table entries: D_ and Y_ give five entries
    ''' and YN_ gives three. Any other primary leaves the combo cleared and with no restored
    ''' selection, because the Sub exits before the selection step.
    ''' </summary>
    Public Sub LoadComboGroupSecondary(ByRef MyCombo As ComboBox, GroupPrimary As GROUP_PRIMARY_, PTTypes As PT_TYPES)
        ' The old index is read before Clear, because clearing the items resets SelectedIndex to
        ' -1.
        Dim iSelected As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            Select Case GroupPrimary
                Case GROUP_PRIMARY_.D_, GROUP_PRIMARY_.Y_
                    .Add(MDMessages.Combos(166))
                    .Add(MDMessages.Combos(167))
                    .Add(MDMessages.Combos(168))
                    .Add(MDMessages.Combos(169))
                    .Add(MDMessages.Combos(170))
                Case GROUP_PRIMARY_.YN_
                    .Add(MDMessages.Combos(166))
                    .Add(MDMessages.Combos(167))
                    ' For the two autotransformer types the third entry uses message 171 instead
                    ' of 168. It still sits at position 2, so SetComboGroupSecondary maps the same
                    ' enum value to it.
                    If PTTypes = PT_TYPES.AUTOTRASFO2WIND_ Or PTTypes = PT_TYPES.AUTOTRASFO3WIND_ Then
                        .Add(MDMessages.Combos(171))
                    Else
                        .Add(MDMessages.Combos(168))
                    End If
                Case Else
                    Exit Sub
            End Select
        End With
        ' A previous selection survives only if it still fits the new list; for example, index 4
        ' picked under D_ becomes 0 after switching to YN_, which has three items.
        If iSelected > -1 And iSelected < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iSelected
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Selects the position equal to GroupSecondary's numeric value when it lies within 0..iMax for
    ''' the given primary, and returns whether it did. An unknown primary returns False without
    ''' touching the combo. A value that is in range but beyond the current item count returns True
    ''' yet leaves the selection unchanged.
    ''' </summary>
    Public Function SetComboGroupSecondary(ByRef MyCombo As ComboBox, GroupPrimary As GROUP_PRIMARY_, GroupSecondary As GROUP_SECONDARY_) As Boolean
        Dim iMax As Integer
        Dim i As Integer
        Dim bFound As Boolean = False
        Dim iLoop As Integer

        iLoop = 0
        Select Case GroupPrimary
            Case GROUP_PRIMARY_.D_, GROUP_PRIMARY_.Y_
                iMax = 4
            Case GROUP_PRIMARY_.YN_
                iMax = 2
            Case Else
                Exit Function
        End Select
        ' iLoop counts the misses before the match, so on success it equals i and thus the enum
        ' value. For example, GroupSecondary 3 under D_ gives iLoop 3, while under YN_ (iMax 2) it
        ' is not found and False comes back.
        For i = 0 To iMax
            If i = GroupSecondary Then
                bFound = True
                Exit For
            Else
                iLoop += 1
            End If
        Next
        ' Selection is applied only when the combo exists, has items and is long enough, so
        ' calling this before the matching Load routine leaves the selection alone.
        If bFound Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iLoop < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iLoop
                    End If
                End If
            End If
        End If
        Return bFound

    End Function
    ''' <summary>
    ''' Same rebuild-and-restore pattern as the secondary list, but YN_ always gets three fixed
    ''' entries regardless of transformer type.
    ''' </summary>
    Public Sub LoadComboGroupTertiary(ByRef MyCombo As ComboBox, GroupPrimary As GROUP_PRIMARY_)
        Dim iSelected As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            Select Case GroupPrimary
                Case GROUP_PRIMARY_.D_, GROUP_PRIMARY_.Y_
                    .Add(MDMessages.Combos(166))
                    .Add(MDMessages.Combos(167))
                    .Add(MDMessages.Combos(168))
                    .Add(MDMessages.Combos(169))
                    .Add(MDMessages.Combos(170))
                Case GROUP_PRIMARY_.YN_
                    .Add(MDMessages.Combos(166))
                    .Add(MDMessages.Combos(167))
                    .Add(MDMessages.Combos(168))
                Case Else
                    Exit Sub
            End Select
        End With
        If iSelected > -1 And iSelected < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iSelected
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SetComboGroupSecondary for the tertiary enum; the iMax bounds 4 and 2 match the five
    ''' and three entries LoadComboGroupTertiary adds.
    ''' </summary>
    Public Function SetComboGroupTertiary(ByRef MyCombo As ComboBox, GroupPrimary As GROUP_PRIMARY_, GroupTertiary As GROUP_TERTIARY_) As Boolean
        Dim iMax As Integer
        Dim i As Integer
        Dim bFound As Boolean = False
        Dim iLoop As Integer

        iLoop = 0
        Select Case GroupPrimary
            Case GROUP_PRIMARY_.D_, GROUP_PRIMARY_.Y_
                iMax = 4
            Case GROUP_PRIMARY_.YN_
                iMax = 2
            Case Else
                Exit Function
        End Select
        For i = 0 To iMax
            If i = GroupTertiary Then
                bFound = True
                Exit For
            Else
                iLoop += 1
            End If
        Next
        If bFound Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iLoop < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iLoop
                    End If
                End If
            End If
        End If
        Return bFound

    End Function
    ''' <summary>
    ''' The list of numbers depends on the primary/secondary pairing. D_ with d_, z_ or zn_ gives
    ''' the six even values, Y_ or YN_ with y_ or yn_ gives only 0 and 6, and each mixed pairing
    ''' gives 1, 5, 7 and 11.
    ''' </summary>
    Public Sub LoadComboGroupNumber(ByRef MyCombo As ComboBox, Primary As GROUP_PRIMARY_, Secondary As GROUP_SECONDARY_)
        Dim iSelected As Integer = MyCombo.SelectedIndex

        ' An unmatched primary or secondary skips every Clear, so the combo keeps its old items
        ' rather than being emptied.
        Select Case Primary
            Case GROUP_PRIMARY_.D_
                Select Case Secondary
                    Case GROUP_SECONDARY_.d_, GROUP_SECONDARY_.z_, GROUP_SECONDARY_.zn_
                        With MyCombo.Items
                            .Clear()
                            .Add("0")
                            .Add("2")
                            .Add("4")
                            .Add("6")
                            .Add("8")
                            .Add("10")
                        End With
                    Case GROUP_SECONDARY_.y_, GROUP_SECONDARY_.yn_
                        With MyCombo.Items
                            .Clear()
                            .Add("1")
                            .Add("5")
                            .Add("7")
                            .Add("11")
                        End With
                End Select
            Case GROUP_PRIMARY_.Y_, GROUP_PRIMARY_.YN_
                Select Case Secondary
                    Case GROUP_SECONDARY_.d_, GROUP_SECONDARY_.z_, GROUP_SECONDARY_.zn_
                        With MyCombo.Items
                            .Clear()
                            .Add("1")
                            .Add("5")
                            .Add("7")
                            .Add("11")
                        End With
                    Case GROUP_SECONDARY_.y_, GROUP_SECONDARY_.yn_
                        With MyCombo.Items
                            .Clear()
                            .Add("0")
                            .Add("6")
                        End With
                End Select

        End Select
        ' Unlike most other Load routines, this one checks for an empty list before selecting 0,
        ' because the items may never have been filled.
        If iSelected > -1 And iSelected < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iSelected
        ElseIf MyCombo.Items.Count > 0 Then
            MyCombo.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Builds, as enum values, the same sequence that LoadComboGroupNumber displays, and selects
    ''' the position of GroupNumber in it. For example, D_ with y_ gives {_1_, _5_, _7_, _11_}, so
    ''' _7_ yields position 2 and the combo shows "7".
    ''' </summary>
    Public Function SetComboGroupNumber(ByRef MyCombo As ComboBox, Primary As GROUP_PRIMARY_, Secondary As GROUP_SECONDARY_, GroupNumber As GROUP_NUMBER_) As Boolean
        Dim i As Integer
        Dim bFound As Boolean = False
        Dim iLoop As Integer
        ' Starts as a single default element, so the search loop below still has an array to scan
        ' when no pairing matches.
        Dim GroupNumberArray As GROUP_NUMBER_() = New GROUP_NUMBER_(0) {}

        Select Case Primary
            Case GROUP_PRIMARY_.D_
                Select Case Secondary
                    Case GROUP_SECONDARY_.d_, GROUP_SECONDARY_.z_, GROUP_SECONDARY_.zn_
                        ReDim GroupNumberArray(5)
                        GroupNumberArray(0) = GROUP_NUMBER_._0_
                        GroupNumberArray(1) = GROUP_NUMBER_._2_
                        GroupNumberArray(2) = GROUP_NUMBER_._4_
                        GroupNumberArray(3) = GROUP_NUMBER_._6_
                        GroupNumberArray(4) = GROUP_NUMBER_._8_
                        GroupNumberArray(5) = GROUP_NUMBER_._10_
                    Case GROUP_SECONDARY_.y_, GROUP_SECONDARY_.yn_
                        ReDim GroupNumberArray(3)
                        GroupNumberArray(0) = GROUP_NUMBER_._1_
                        GroupNumberArray(1) = GROUP_NUMBER_._5_
                        GroupNumberArray(2) = GROUP_NUMBER_._7_
                        GroupNumberArray(3) = GROUP_NUMBER_._11_
                End Select
            Case GROUP_PRIMARY_.Y_, GROUP_PRIMARY_.YN_
                Select Case Secondary
                    Case GROUP_SECONDARY_.d_, GROUP_SECONDARY_.z_, GROUP_SECONDARY_.zn_
                        ReDim GroupNumberArray(3)
                        GroupNumberArray(0) = GROUP_NUMBER_._1_
                        GroupNumberArray(1) = GROUP_NUMBER_._5_
                        GroupNumberArray(2) = GROUP_NUMBER_._7_
                        GroupNumberArray(3) = GROUP_NUMBER_._11_
                    Case GROUP_SECONDARY_.y_, GROUP_SECONDARY_.yn_
                        ReDim GroupNumberArray(1)
                        GroupNumberArray(0) = GROUP_NUMBER_._0_
                        GroupNumberArray(1) = GROUP_NUMBER_._6_
                End Select
        End Select
        ' On a miss the loop runs to the end and bFound stays False, so iLoop's final count is
        ' never used.
        iLoop = 0
        For i = GroupNumberArray.GetLowerBound(0) To GroupNumberArray.GetUpperBound(0)
            If GroupNumberArray(i) = GroupNumber Then
                bFound = True
                Exit For
            Else
                iLoop += 1
            End If
        Next
        If bFound Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iLoop < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iLoop
                    End If
                End If
            End If
        End If
        Return bFound
    End Function
    ''' <summary>
    ''' Two fixed entries whose positions 0 and 1 are read back by GetOutputVPrimType as LN_ and
    ''' LL_.
    ''' </summary>
    Public Sub LoadComboVPrimType(ByRef MyCombo As ComboBox)
        Dim iSelected As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add("LN")
            .Add("LL")
        End With
        If iSelected > -1 And iSelected < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iSelected
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Any index other than 1, including -1 when nothing is selected, yields LN_.
    ''' </summary>
    Public Function GetOutputVPrimType(ByRef MyCombo As ComboBox) As NOMINAL_VOLTAGE
        Select Case MyCombo.SelectedIndex
            Case 0
                Return NOMINAL_VOLTAGE.LN_
            Case 1
                Return NOMINAL_VOLTAGE.LL_
            Case Else
                Return NOMINAL_VOLTAGE.LN_
        End Select
    End Function
    ''' <summary>
    ''' Selects the position equal to NominalVoltage's numeric value when that value is 0 or 1. The
    ''' round trip with GetOutputVPrimType holds only while LN_ and LL_ have those values. Any other
    ''' value returns False and leaves the selection unchanged.
    ''' </summary>
    Public Function SetComboVPrimType(ByRef MyCombo As ComboBox, NominalVoltage As NOMINAL_VOLTAGE) As Boolean

        Dim i As Integer
        Dim bFound As Boolean = False
        Dim iLoop As Integer

        iLoop = 0
        For i = 0 To 1
            If i = NominalVoltage Then
                bFound = True
                Exit For
            Else
                iLoop += 1
            End If
        Next
        If bFound Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iLoop < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iLoop
                    End If
                End If
            End If
        End If
        Return bFound
    End Function

    ''' <summary>
    ''' Three-way counterpart of GetOutputVPrimType: position 2 maps to OD_, and anything unselected
    ''' or out of range falls back to LN_.
    ''' </summary>
    Public Function GetOutputVSecType(ByRef MyCombo As ComboBox) As NOMINAL_VOLTAGE
        Select Case MyCombo.SelectedIndex
            Case 0
                Return NOMINAL_VOLTAGE.LN_
            Case 1
                Return NOMINAL_VOLTAGE.LL_
            Case 2
                Return NOMINAL_VOLTAGE.OD_
            Case Else
                Return NOMINAL_VOLTAGE.LN_
        End Select
    End Function
    ''' <summary>
    ''' Three message-table entries whose order must stay in step with GetOutputVSecType and
    ''' SetComboVSecType, which work purely by position.
    ''' </summary>
    Public Sub LoadComboVSecType(ByRef MyCombo As ComboBox)
        Dim iSelected As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(172))
            .Add(MDMessages.Combos(173))
            .Add(MDMessages.Combos(174))
        End With
        If iSelected > -1 And iSelected < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iSelected
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Same positional lookup as SetComboVPrimType but over 0..2, so a value matching the third
    ''' entry can also be selected.
    ''' </summary>
    Public Function SetComboVSecType(ByRef MyCombo As ComboBox, NominalVoltage As NOMINAL_VOLTAGE) As Boolean
        Dim i As Integer
        Dim bFound As Boolean = False
        Dim iLoop As Integer

        iLoop = 0
        For i = 0 To 2
            If i = NominalVoltage Then
                bFound = True
                Exit For
            Else
                iLoop += 1
            End If
        Next
        If bFound Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iLoop < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iLoop
                    End If
                End If
            End If
        End If
        Return bFound
    End Function
    ''' <summary>
    ''' Two entries, whose order is the numeric order SetComboCTType expects for CT_TYPE values 0
    ''' and 1.
    ''' </summary>
    Public Sub LoadComboCTType(ByRef MyCombo As ComboBox)
        Dim iSelected As Integer = MyCombo.SelectedIndex
        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(175))
            .Add(MDMessages.Combos(176))
        End With
        If iSelected > -1 And iSelected < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iSelected
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Selects position CTType when its value is 0 or 1, and returns False for anything else.
    ''' </summary>
    Public Function SetComboCTType(ByRef MyCombo As ComboBox, CTType As CT_TYPE) As Boolean
        Dim i As Integer
        Dim bFound As Boolean = False
        Dim iLoop As Integer

        iLoop = 0
        For i = 0 To 1
            If i = CTType Then
                bFound = True
                Exit For
            Else
                iLoop += 1
            End If
        Next
        If bFound Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iLoop < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iLoop
                    End If
                End If
            End If
        End If
        Return bFound
    End Function
    ''' <summary>
    ''' Rebuilds both the visible list and htMeasuringClass, which maps each combo position (key 0,
    ''' 1, 2, ...) to the class enum for the chosen standard. IEC_BS_ gives eight entries and the
    ''' ANSI standards give five. Other standards leave both the combo and the table empty.
    ''' </summary>
    Public Sub LoadComboMeasuringClasses(ByRef MyCombo As ComboBox, std As CT_EXT_STANDARD)
        Dim iSelected As Integer = MyCombo.SelectedIndex
        Dim iLoop As Integer

        ' Starting at -1 lets each increment produce the zero-based position of the item just
        ' added, which keeps the table keys equal to the combo indexes.
        iLoop = -1
        ' The table is cleared on every call, so it describes the most recently loaded measuring
        ' class combo.
        htMeasuringClass.Clear()
        With MyCombo.Items
            .Clear()
            Select Case std
                Case CT_EXT_STANDARD.IEC_BS_
                    .Add("0.1")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._01_)
                    .Add("0.2")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._02_)
                    .Add("0.2S")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._02S_)
                    .Add("0.5")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._05_)
                    .Add("0.5S")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._05S_)
                    .Add("1")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._1_)
                    .Add("3")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._3_)
                    .Add("5")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_IEC_MEASURING_CLASSES._5_)
                Case CT_EXT_STANDARD.ANSI30_, CT_EXT_STANDARD.ANSI45_
                    .Add("0.15")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_ANSI_MEASURING_CLASSES._015_)
                    .Add("0.15S")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_ANSI_MEASURING_CLASSES._015S_)
                    .Add("0.3")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_ANSI_MEASURING_CLASSES._03_)
                    .Add("0.6")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_ANSI_MEASURING_CLASSES._06_)
                    .Add("1.2")
                    iLoop += 1
                    htMeasuringClass.Add(iLoop, CT_ANSI_MEASURING_CLASSES._12_)
            End Select
        End With
        ' The Count check matters here because an unsupported standard leaves the list empty.
        If iSelected > -1 And iSelected < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = iSelected
        ElseIf MyCombo.Items.Count > 0 Then
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Finds the combo position whose table value, converted with CInt, equals MeasuringClassIdx,
    ''' and selects it. It relies on htMeasuringClass having been filled by
    ''' LoadComboMeasuringClasses for the same standard. Both std branches make the same comparison,
    ''' and any other std never matches. For example, after loading IEC_BS_, passing the numeric
    ''' value of _02S_ finds key 2 and selects "0.2S".
    ''' </summary>
    Public Function SetComboMeasuringClasses(ByRef MyCombo As ComboBox, std As CT_EXT_STANDARD, MeasuringClassIdx As Integer) As Boolean
        Dim i As Integer
        Dim bFound As Boolean = False
        Dim iLoop As Integer

        iLoop = 0
        ' Keys run from 0 to Count-1 with no gaps, so each i looked up here is a key that the Load
        ' routine added.
        For i = 0 To htMeasuringClass.Keys.Count - 1
            Select Case std
                Case CT_EXT_STANDARD.IEC_BS_
                    If CInt(htMeasuringClass(i)) = MeasuringClassIdx Then
                        bFound = True
                        Exit For
                    End If
                Case CT_EXT_STANDARD.ANSI30_, CT_EXT_STANDARD.ANSI45_
                    If CInt(htMeasuringClass(i)) = MeasuringClassIdx Then
                        bFound = True
                        Exit For
                    End If
            End Select
            ' On a match, Exit For skips this increment, so on success iLoop equals the matching
            ' key i.
            iLoop += 1
        Next
        If bFound Then
            If MyCombo IsNot Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If iLoop < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = iLoop
                    End If
                End If
            End If
        End If
        Return bFound
    End Function
End Module
End Namespace
