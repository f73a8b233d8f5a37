Option Strict Off
Option Explicit On

Imports STSPRO.CommonEnums
Imports STSPRO.ConstantsModule
Imports Resources

Namespace STSPrint
Partial Public Module Combos
    ''' <summary>
    ''' Seleziona l'item corretto in base al tipo dell'uscita
    ''' della pinza selezionata come registrata 
    ''' dal SW. Se non la trova non modifica lo stato della combo
    ''' </summary>
    ''' <param name="MyCombo">combo da gestire</param>
    ''' <param name="ClampOutput">uscita della pinza selezionata</param>
    ''' <returns>TRUE se riesce a settare l'item, FALSE altrimenti</returns>
    Public Function SetComboClampOutput(ByRef MyCombo As ComboBox, ByVal ClampOutput As structures.CLAMP_OUTPUT) As Boolean
        Dim Res As Boolean = False
        Dim ItemIndex As Integer = 0
        ' With Option Strict Off the enum is compared to the loop counter as a number, so
        ' ItemIndex ends equal to ClampOutput. For example, ClampOutput = 2 gives item 2. Values
        ' outside 0 to 2 return False and leave the combo untouched.
        For i As Integer = 0 To 2
            If i = ClampOutput Then
                Res = True
                Exit For
            Else
                ItemIndex += 1
            End If
        Next i
        If Res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    ' True is still returned when the combo is Nothing, empty or too short. The
                    ' result only says the value maps to an item.
                    If ItemIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = ItemIndex
                    End If
                End If
            End If
        End If
        Return Res
    End Function
    ''' <summary>
    ''' Carica le voci di selezione delle fasi
    ''' </summary>
    ''' <param name="MyCombo">combo da caricare</param>
    Public Sub LoadComboManMeasure(ByRef MyCombo As ComboBox)
        ' The selection is read before Items.Clear(), because clearing resets SelectedIndex to -1.
        ' MyCombo must not be Nothing, since it is used without a check.
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        With MyCombo
            .Items.Clear()
            .Items.Add(MDMessages.Combos(22))
            .Items.Add(MDMessages.Combos(23))
            .Items.Add(MDMessages.Combos(24))
            ' Message 237 sits in fourth position. The item's position in the list, not its
            ' message number, is the index that SetComboManMeasure matches.
            .Items.Add(MDMessages.Combos(237))
            .Items.Add(MDMessages.Combos(25))
            .Items.Add(MDMessages.Combos(26))
            .Items.Add(MDMessages.Combos(27))
            .Items.Add(MDMessages.Combos(28))
            .Items.Add(MDMessages.Combos(29))
            .Items.Add(MDMessages.Combos(30))
            .Items.Add(MDMessages.Combos(31))
            .Items.Add(MDMessages.Combos(32))
            .Items.Add(MDMessages.Combos(33))
        End With

        ' The previous choice is restored only if it still fits the new list. Otherwise the first
        ' item is selected, so the combo always ends with a selection.
        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Seleziona l'item corretto corrispondente al tipo di fase di prova
    ''' </summary>
    ''' <param name="MyCombo">COMBO da gestire</param>
    ''' <param name="ManMeasure">tipo della fase da seleezionare</param>
    ''' <returns>TRUE se trova il tipo</returns>
    Public Function SetComboManMeasure(ByRef MyCombo As ComboBox, ByVal ManMeasure As CommonEnums.MANMEASURE_MEASURE) As Boolean
        Dim Res As Boolean = False
        Dim i As Integer
        ' A missing or empty combo returns False here. This differs from the other Set functions,
        ' which can return True without selecting anything.
        If MyCombo Is Nothing Then Return Res
        If MyCombo.Items.Count = 0 Then Return Res

        ' Each item index is passed to GetOutputMeasureManMeasure, and the first index whose value
        ' equals ManMeasure is selected. The item order in LoadComboManMeasure must therefore line
        ' up with that index mapping.
        For i = 0 To MyCombo.Items.Count - 1
            If GetOutputMeasureManMeasure(i) = ManMeasure Then
                Res = True
                Exit For
            End If
        Next
        If Res Then
            If i < MyCombo.Items.Count Then
                MyCombo.SelectedIndex = i
            End If
        End If

        Return Res
    End Function
    ''' <summary>
    ''' Carica le voci relative al numero di fasi configurare nel TC/VT
    ''' </summary>
    ''' <param name="MyCombo">combo da aggiornare</param>
    Public Sub LoadComboTrasfoNumPhases(ByRef MyCombo As ComboBox)
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        With MyCombo
            .Items.Clear()
            .Items.Add(MDMessages.Combos(74))
            .Items.Add(MDMessages.Combos(75))
        End With

        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Seleziona l'item corretto corrispondente al numero di fasi
    ''' </summary>
    ''' <param name="MyCombo">COMBO da gestire</param>
    ''' <param name="NumPhases">numero di fasi da seleezionare</param>
    ''' <returns>TRUE se trova il tipo</returns>
    Public Function SetComboTrasfoNumPhases(ByRef MyCombo As ComboBox, ByVal NumPhases As structures.PT_PHASES) As Boolean
        Dim Res As Boolean = False
        Dim i As Integer

        ' The order ONE_ = 0, THREE_ = 1 must match the order in which LoadComboTrasfoNumPhases
        ' adds its two items.
        Select Case NumPhases
            Case structures.PT_PHASES.ONE_
                i = 0
            Case structures.PT_PHASES.THREE_
                i = 1
            Case Else
                i = -1
        End Select
        If i <> -1 Then Res = True
        If Res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If i < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = i
                    End If
                End If
            End If
        End If

        Return Res
    End Function
    ''' <summary>
    ''' Carica le voci di selezione delle fasi
    ''' </summary>
    ''' <param name="MyCombo">combo da caricare</param>
    Public Sub LoadComboPhases(ByRef MyCombo As ComboBox)
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        With MyCombo
            .Items.Clear()
            ' Every item shares the message 73 prefix. Items are added in the order of indexes 0,
            ' 1, 2 used by GetOutputComboPhases and SetComboPhases.
            .Items.Add(MDMessages.Combos(73) & " " & MDMessages.Combos(120))
            .Items.Add(MDMessages.Combos(73) & " " & MDMessages.Combos(121))
            .Items.Add(MDMessages.Combos(73) & " " & MDMessages.Combos(124))
        End With

        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Resituisce la fase associata al tipo di item selezionato
    ''' </summary>
    ''' <param name="MyCombo">combo da elaborare</param>
    ''' <returns>la fase</returns>
    Public Function GetOutputComboPhases(ByRef MyCombo As ComboBox) As structures.PT_PHASE_
        ' The six cases cover more than the three items LoadComboPhases adds. When no case
        ' matches, for example SelectedIndex = -1 on an empty combo, the function returns the
        ' enum's zero value.
        Select Case MyCombo.SelectedIndex
            Case 0
                Return structures.PT_PHASE_.PHASE_A
            Case 1
                Return structures.PT_PHASE_.PHASE_B
            Case 2
                Return structures.PT_PHASE_.PHASE_C
            Case 3
                Return structures.PT_PHASE_.PHASE_AB
            Case 4
                Return structures.PT_PHASE_.PHASE_BC
            Case 5
                Return structures.PT_PHASE_.PHASE_CA
        End Select
    End Function
    ''' <summary>
    ''' Seleziona l'item corretto corrispondente al tipo di fase
    ''' </summary>
    ''' <param name="MyCombo">COMBO da gestire</param>
    ''' <param name="Phase">fase da seleezionare</param>
    ''' <returns>TRUE se trova il tipo</returns>
    Public Function SetComboPhases(ByRef MyCombo As ComboBox, ByVal Phase As structures.PT_PHASE_) As Boolean
        Dim Res As Boolean = False
        Dim i As Integer = 0

        ' PHASE_AB, PHASE_BC and PHASE_CA map to indexes 3 to 5. A combo filled by LoadComboPhases
        ' has only three items, so these return True but the selection stays as it was.
        Select Case Phase
            Case structures.PT_PHASE_.PHASE_A
                i = 0
            Case structures.PT_PHASE_.PHASE_B
                i = 1
            Case structures.PT_PHASE_.PHASE_C
                i = 2
            Case structures.PT_PHASE_.PHASE_AB
                i = 3
            Case structures.PT_PHASE_.PHASE_BC
                i = 4
            Case structures.PT_PHASE_.PHASE_CA
                i = 5
            Case Else
                i = -1
        End Select
        If i <> -1 Then Res = True
        If Res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If i < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = i
                    End If
                End If
            End If
        End If

        Return Res
    End Function
    ''' <summary>
    ''' Carica le voci disponibili per la scelta del livello nominale automatico 
    ''' </summary>
    ''' <param name="MyCombo">combo da caricare</param>
    Public Sub LoadComboAutomatic(ByRef MyCombo As ComboBox)
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(164))
            .Add(MDMessages.Combos(165))
        End With

        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Carica le voci disponibili per la scelta della normativa utilizzata per il calcolo della classe
    ''' </summary>
    ''' <param name="MyCombo">combo da caricare</param>
    Public Sub LoadComboNomMethod(ByRef MyCombo As ComboBox)
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(70))
            .Add(MDMessages.Combos(71))
            .Add(MDMessages.Combos(72))
        End With

        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Restituisce il metodo corrispondente all'attuale voce in combo
    ''' </summary>
    ''' <param name="MyCombo">combo da gestire</param>
    ''' <returns>metodo associato, anche se nullo</returns>
    Public Function GetOutputNomMethod(ByRef MyCombo As ComboBox) As CommonEnums.CT_EXT_STANDARD
        ' If SelectedIndex is not 0, 1 or 2, the function returns the zero value of
        ' CT_EXT_STANDARD rather than raising an error.
        Select Case MyCombo.SelectedIndex
            Case 0
                Return CommonEnums.CT_EXT_STANDARD.ANSI30_
            Case 1
                Return CommonEnums.CT_EXT_STANDARD.ANSI45_
            Case 2
                Return CommonEnums.CT_EXT_STANDARD.IEC_BS_
        End Select
    End Function
    ''' <summary>
    ''' Seleziona l'item corretto in base al livello di norma selezionato
    ''' Se non la trova non modifica lo stato della combo
    ''' </summary>
    ''' <param name="MyCombo">combo da gestire</param>
    ''' <param name="ExtStandard">entità da gestire</param>
    ''' <returns>TRUE se riesce a settare l'item, FALSE altrimenti</returns>
    Public Function SetComboNomMethod(ByRef MyCombo As ComboBox, ByVal ExtStandard As CommonEnums.CT_EXT_STANDARD) As Boolean
        Dim Res As Boolean = False
        Dim ItemIndex As Integer
        ' The indexes 0, 1, 2 follow the order of the three items added by LoadComboNomMethod and
        ' returned by GetOutputNomMethod.
        Select Case ExtStandard
            Case CommonEnums.CT_EXT_STANDARD.ANSI30_
                ItemIndex = 0
            Case CommonEnums.CT_EXT_STANDARD.ANSI45_
                ItemIndex = 1
            Case CommonEnums.CT_EXT_STANDARD.IEC_BS_
                ItemIndex = 2
            Case Else
                ItemIndex = -1
        End Select
        If ItemIndex <> -1 Then Res = True

        If Res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If ItemIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = ItemIndex
                    End If
                End If
            End If
        End If

        Return Res
    End Function
    ''' <summary>
    ''' Carica le voci disponibili per il trigger di misura
    ''' in base al modulo in uso
    ''' </summary>
    ''' <param name="MyCombo">combo da caricare</param>
    ''' <param name="ModuleID">modulo in uso</param>
    Public Sub LoadComboManMeasTrigger(ByRef MyCombo As ComboBox, ByVal ModuleID As structures.MODULE_ID)
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        ' The six manual-measure modules get a six-item list and every other module gets seven
        ' items. The index meaning differs between the two lists, so SetComboManMeasTrigger must
        ' be called with the same ModuleID used here.
        If ModuleID = structures.MODULE_ID.MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.GG_MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.CT_MANUAL_MEASURE Or
                ModuleID = structures.MODULE_ID.PT_MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.VT_MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.CB_MANUAL_MEASURE Then
            With MyCombo.Items
                .Clear()
                .Add(MDMessages.Combos(34))
                .Add(MDMessages.Combos(59))
                .Add(MDMessages.Combos(229))
                .Add(MDMessages.Combos(230))
                .Add(MDMessages.Combos(231))
                .Add(MDMessages.Combos(232))
            End With
        Else
            With MyCombo.Items
                .Clear()
                .Add(MDMessages.Combos(34))
                .Add(MDMessages.Combos(59))
                .Add(MDMessages.Combos(60))
                .Add(MDMessages.Combos(61))
                .Add(MDMessages.Combos(62))
                .Add(MDMessages.Combos(63))
                .Add(MDMessages.Combos(64))
            End With
        End If

        ' When the list switches from seven to six items, a previous index of 6 is out of range
        ' and falls back to 0. Indexes 0 to 5 are kept even though they may now name a different
        ' trigger.
        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Seleziona l'item corretto in base al tipo del trigger di misura
    ''' della fase selezionata come registrata 
    ''' dal SW. Se non la trova non modifica lo stato della combo
    ''' </summary>
    ''' <param name="MyCombo">combo da gestire</param>
    ''' <param name="MeasureTrigger">entità da gestire</param>
    ''' <returns>TRUE se riesce a settare l'item, FALSE altrimenti</returns>
    Public Function SetComboManMeasTrigger(ByVal ModuleID As structures.MODULE_ID, ByRef MyCombo As ComboBox, ByVal MeasureTrigger As CommonEnums.MANMEASURE_TRIGGER) As Boolean
        ' Res starts False by default. It only reports whether the trigger maps to an index, not
        ' whether the combo selection changed.
        Dim Res As Boolean
        Dim ItemIndex As Integer

        If ModuleID = structures.MODULE_ID.MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.GG_MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.CT_MANUAL_MEASURE Or
                ModuleID = structures.MODULE_ID.PT_MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.VT_MANUAL_MEASURE Or ModuleID = structures.MODULE_ID.CB_MANUAL_MEASURE Then
            Res = True
            ' The order of these indexes must match the six items added for manual-measure modules
            ' in LoadComboManMeasTrigger.
            Select Case MeasureTrigger
                Case CommonEnums.MANMEASURE_TRIGGER.OFF_
                    ItemIndex = 0
                Case CommonEnums.MANMEASURE_TRIGGER.BINARY_
                    ItemIndex = 1
                Case CommonEnums.MANMEASURE_TRIGGER.SEL300V_MORETHAN_
                    ItemIndex = 2
                Case CommonEnums.MANMEASURE_TRIGGER.SEL300V_LESSTHAN_
                    ItemIndex = 3
                Case CommonEnums.MANMEASURE_TRIGGER.SEL10V_MORETHAN_
                    ItemIndex = 4
                Case CommonEnums.MANMEASURE_TRIGGER.SEL10V_LESSTHAN_
                    ItemIndex = 5
                Case Else
                    Res = False
            End Select
        Else
            Res = False
            ItemIndex = 0
            ' For modules outside the manual-measure group the item index equals the trigger's
            ' numeric value, so values 0 to 14 all return True. Only 0 to 6 exist in the
            ' seven-item list from LoadComboManMeasTrigger, so values 7 to 14 return True and
            ' leave the selection unchanged.
            For i As Integer = 0 To 14
                If i = MeasureTrigger Then
                    Res = True
                    Exit For
                Else
                    ItemIndex += 1
                End If
            Next i
        End If
        If Res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If ItemIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = ItemIndex
                    End If
                End If
            End If
        End If
        Return Res
    End Function
    ''' <summary>
    ''' Carica le voci effettive dello stato della misura
    ''' </summary>
    ''' <param name="MyCombo">combo da caricare</param>
    Public Sub LoadComboManMeasBinStatus(ByRef MyCombo As ComboBox)
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(1))
            .Add(MDMessages.Combos(2))
        End With

        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Seleziona l'item corretto in base al dello stato di una binaria
    ''' della fase selezionata come registrata 
    ''' dal SW. Se non la trova non modifica lo stato della combo
    ''' </summary>
    ''' <param name="MyCombo">combo da gestire</param>
    ''' <param name="MyBinStatus">entità da gestire</param>
    ''' <returns>TRUE se riesce a settare l'item, FALSE altrimenti</returns>
    Public Function SetComboManMeasBinStatus(ByRef MyCombo As ComboBox, ByVal MyBinStatus As CommonEnums.BINARY_STATUS) As Boolean
        Dim Res As Boolean = False
        Dim ItemIndex As Integer = 0

        ' Only status values 0 and 1 map to items, matching the two entries added by
        ' LoadComboManMeasBinStatus. Any other value returns False.
        For i As Integer = 0 To 1
            If i = MyBinStatus Then
                Res = True
                Exit For
            Else
                ItemIndex += 1
            End If
        Next i

        If Res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If ItemIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = ItemIndex
                    End If
                End If
            End If
        End If

        Return Res
    End Function
    ''' <summary>
    ''' Carica le voci effettive del tipo della misura
    ''' </summary>
    ''' <param name="MyCombo">combo da caricare</param>
    Public Sub LoadComboManMeasBinType(ByRef MyCombo As ComboBox)
        Dim CurIndex As Integer = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(3))
            .Add(MDMessages.Combos(4))
            .Add(MDMessages.Combos(5))
            .Add(MDMessages.Combos(6))
            .Add(MDMessages.Combos(7))
        End With

        If CurIndex > -1 And CurIndex < MyCombo.Items.Count Then
            MyCombo.SelectedIndex = CurIndex
        Else
            MyCombo.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Seleziona l'item corretto in base al tipo di una binaria
    ''' della fase selezionata come registrata 
    ''' dal SW. Se non la trova non modifica lo stato della combo
    ''' </summary>
    ''' <param name="MyCombo">combo da gestire</param>
    ''' <param name="MyBinType">entità da gestire</param>
    ''' <returns>TRUE se riesce a settare l'item, FALSE altrimenti</returns>
    Public Function SetComboManMeasBinType(ByRef MyCombo As ComboBox, ByVal MyBinType As CommonEnums.BINARY_TYPE) As Boolean
        Dim Res As Boolean = False
        Dim ItemIndex As Integer = 0

        ' The item index equals the binary type's numeric value, 0 to 4, matching the five entries
        ' added by LoadComboManMeasBinType.
        For i As Integer = 0 To 4
            If i = MyBinType Then
                Res = True
                Exit For
            Else
                ItemIndex += 1
            End If
        Next i
        If Res Then
            If Not MyCombo Is Nothing Then
                If MyCombo.Items.Count > 0 Then
                    If ItemIndex < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = ItemIndex
                    End If
                End If
            End If
        End If

        Return Res
    End Function

End Module
End Namespace
