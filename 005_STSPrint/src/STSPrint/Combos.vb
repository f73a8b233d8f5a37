' Fills Windows Forms combo boxes with fixed choice lists and converts between a combo's position
' and an enumeration value. Each LoadCombo routine clears and refills the items, mostly with texts
' fetched by number from MDMessages.Combos, then restores the previous selection or falls back to
' the first item. The GetOutput functions map a position to an enum value. Each SetCombo function
' walks the positions, asks the matching mapper for each, and selects the first position whose
' value equals the one requested. A combo must be filled by its LoadCombo routine before its
' SetCombo function is called; otherwise there are no items to match and it returns False.
Option Compare Text

Imports STSPRO.structures
Imports STSPRO.CommonEnums

Namespace STSPrint
Partial Public Module Combos
    Private htComboPTShortZType As New Hashtable

    ''' <summary>
    ''' These tables live at module level, so one instance of each is shared by every caller for the
    ''' life of the program, and each starts empty.
    ''' </summary>
    Public htTDTestTypesCustom As New Collections.Hashtable
    Public htTDTestTypesVT As New Collections.Hashtable
    Public htTDTestTypesCT As New Collections.Hashtable
    Public htTDCapacitance As New Collections.Hashtable
    Public htTDTestTypesPT As New Collections.Hashtable
    Public htTDTestTypesCB As New Collections.Hashtable
    Public htTDTestTypesReactor As New Collections.Hashtable
    Public htTDCapacitanceReactor As New Collections.Hashtable
    Public htEarthYAxis As New Collections.Hashtable
    Public htTDMode As New Collections.Hashtable
    Public htMeasuringClass As New Collections.Hashtable
    Public htProtectionClass As New Collections.Hashtable
    Private htWindingSide As New Collections.Hashtable

    Private htTapChAutoTap As New Collections.Hashtable
    Private htTapChAutoPhase As New Collections.Hashtable

    ''' <summary>
    ''' Lists the three model names in ascending order, with STS 3000 at position 0 and STS 5000 at
    ''' position 2; SetComboSTSModel depends on this order through its 3 - i mapping.
    ''' </summary>
    Public Sub LoadComboSTSModel(ByRef MyCombo As ComboBox)
        Dim tmpIndex As Integer

        ' The index is read before Clear because clearing the items drops the selection to -1,
        ' which would lose the old position.
        tmpIndex = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add("STS 3000")
            .Add("STS 4000")
            .Add("STS 5000")
        End With

        ' An old position still inside the new list is kept, while an empty combo (-1) or a
        ' position past the end falls back to the first item; for example a previous index 2 stays
        ' 2, while 5 becomes 0.
        If tmpIndex > -1 And tmpIndex < MyCombo.Items.Count Then
            ' Il precedente indice va bene anche per il nuovo modello
            MyCombo.SelectedIndex = tmpIndex
        Else
            '  Seleziona il primo elemento della lista  
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Maps 1 to 6 onto models with 1 as STS5000_ and 3 as STS3000_, the reverse of the combo
    ''' order; any other number, 0 included, gives the enum value -1 through the cast.
    ''' </summary>
    Public Function GetOutputSTSModel(ByVal idx As Integer) As STSMODEL
        Select Case idx
            Case 1
                GetOutputSTSModel = STSMODEL.STS5000_
            Case 2
                GetOutputSTSModel = STSMODEL.STS4000_
            Case 3
                GetOutputSTSModel = STSMODEL.STS3000_
            Case 4
                GetOutputSTSModel = STSMODEL.STS3000LIGHT_
            Case 5
                GetOutputSTSModel = STSMODEL.EKAM_
            Case 6
                GetOutputSTSModel = STSMODEL.TDX_
            Case Else
                GetOutputSTSModel = CType(-1, STSMODEL)
        End Select
    End Function

    Public Function SetComboSTSModel(ByRef MyCombo As ComboBox, ByVal STSModel As STSMODEL) As Boolean
        Dim i As Integer
        Dim value As Boolean

        value = False

        If Not MyCombo Is Nothing Then
            If MyCombo.Items.Count <> 0 Then
                ' Check all items of the combo
                For i = 0 To MyCombo.Items.Count - 1
                    ' Position i is turned into 3 - i so the reversed mapping lines up with the
                    ' list: i = 0 checks 3 (STS3000_), i = 1 checks 2 (STS4000_), i = 2 checks 1
                    ' (STS5000_). STS3000LIGHT_, EKAM_ and TDX_ would need positions past the
                    ' three loaded items, so with this list they return False and leave the
                    ' selection unchanged.
                    If GetOutputSTSModel(3 - i) = STSModel Then
                        value = True
                        Exit For
                    End If
                Next
                If value Then
                    ' Exit For leaves i at the matching position; when nothing matches, the
                    ' selection is not touched and False is returned.
                    If i < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = i
                    End If
                End If
            End If
        End If

        SetComboSTSModel = value
    End Function

    ''' <summary>
    ''' Returns the single letters of the chosen notation's label by cutting its first three
    ''' characters; for example a label reading RST would give R, S and T.
    ''' </summary>
    Public Function GetComboPhaseNotationDesc(ByVal phaseNotation As CommonEnums.SWINFO_PHASE_NOTATION) As String()
        ' The upper bound is 3, so the array has four slots and the last one stays Nothing.
        Dim phaseNotationDsc(3) As String
        Dim phaseNotationDscTmp As String = String.Empty

        Select Case phaseNotation
            Case CommonEnums.SWINFO_PHASE_NOTATION.ABC_
                phaseNotationDscTmp = MDMessages.Combos(92)
            Case CommonEnums.SWINFO_PHASE_NOTATION.RST_
                phaseNotationDscTmp = MDMessages.Combos(93)
            Case CommonEnums.SWINFO_PHASE_NOTATION.RYB_
                phaseNotationDscTmp = MDMessages.Combos(94)
            Case CommonEnums.SWINFO_PHASE_NOTATION.UVW_
                phaseNotationDscTmp = MDMessages.Combos(95)
        End Select

        ' A notation outside the four cases leaves the text empty, and a label shorter than three
        ' characters is too short; in both cases Substring throws ArgumentOutOfRangeException.
        phaseNotationDsc(0) = phaseNotationDscTmp.Substring(0, 1)
        phaseNotationDsc(1) = phaseNotationDscTmp.Substring(1, 1)
        phaseNotationDsc(2) = phaseNotationDscTmp.Substring(2, 1)

        Return phaseNotationDsc
    End Function

    ''' <summary>
    ''' Uses the same message numbers 92 to 95 as GetComboPhaseNotationDesc, in the order
    ''' GetOutputPhaseNotation expects: position 0 for ABC_ through position 3 for UVW_.
    ''' </summary>
    Public Sub LoadComboPhaseNotation(ByRef MyCombo As ComboBox)
        Dim tmpIndex As Integer

        tmpIndex = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(92))
            .Add(MDMessages.Combos(93))
            .Add(MDMessages.Combos(94))
            .Add(MDMessages.Combos(95))
        End With

        If tmpIndex > -1 And tmpIndex < MyCombo.Items.Count Then
            ' Il precedente indice va bene anche per il nuovo modello
            MyCombo.SelectedIndex = tmpIndex
        Else
            '  Seleziona il primo elemento della lista  
            MyCombo.SelectedIndex = 0
        End If
    End Sub


    ''' <summary>
    ''' Six entries drawn from non-consecutive message numbers; only their order here fixes what
    ''' each position means to code that reads the selection.
    ''' </summary>
    Public Sub LoadComboBUX(ByRef MyCombo As ComboBox)
        Dim tmpIndex As Integer

        tmpIndex = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(132))
            .Add(MDMessages.Combos(53))
            .Add(MDMessages.Combos(234))
            .Add(MDMessages.Combos(246))
            .Add(MDMessages.Combos(247))
            .Add(MDMessages.Combos(235))
        End With

        If tmpIndex > -1 And tmpIndex < MyCombo.Items.Count Then
            ' Il precedente indice va bene anche per il nuovo modello
            MyCombo.SelectedIndex = tmpIndex
        Else
            '  Seleziona il primo elemento della lista  
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Six entries whose positions 0 to 5 must line up with GetInstrumentType, which
    ''' SetComboInstrumentType uses without any shift.
    ''' </summary>
    Public Sub LoadComboInstrumentType(ByRef MyCombo As ComboBox)
        Dim tmpIndex As Integer

        tmpIndex = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(249))
            .Add(MDMessages.Combos(250))
            .Add(MDMessages.Combos(251))
            .Add(MDMessages.Combos(252))
            .Add(MDMessages.Combos(253))
            .Add(MDMessages.Combos(254))
        End With

        If tmpIndex > -1 And tmpIndex < MyCombo.Items.Count Then
            ' Il precedente indice va bene anche per il nuovo modello
            MyCombo.SelectedIndex = tmpIndex
        Else
            '  Seleziona il primo elemento della lista  
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    Public Function SetComboInstrumentType(ByRef MyCombo As ComboBox, ByVal instrument As STSMODEL) As Boolean
        Dim i As Integer
        Dim value As Boolean

        value = False

        If Not MyCombo Is Nothing Then
            If MyCombo.Items.Count <> 0 Then
                ' Check all items of the combo
                For i = 0 To MyCombo.Items.Count - 1
                    ' Unlike the model combo, positions feed the mapper directly, so position 0 is
                    ' STS5000_ and position 5 is TDX_.
                    If GetInstrumentType(i) = instrument Then
                        value = True
                        Exit For
                    End If
                Next
                If value Then
                    If i < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = i
                    End If
                End If
            End If
        End If

        SetComboInstrumentType = value
    End Function

    ''' <summary>
    ''' Anything outside 0 to 5, negatives included, gives NOMODEL_ rather than the -1 cast used by
    ''' GetOutputSTSModel.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetInstrumentType(ByVal idx As Integer) As STSMODEL
        Select Case idx
            Case 0 : GetInstrumentType = STSMODEL.STS5000_
            Case 1 : GetInstrumentType = STSMODEL.STS4000_
            Case 2 : GetInstrumentType = STSMODEL.STS3000_
            Case 3 : GetInstrumentType = STSMODEL.STS3000LIGHT_
            Case 4 : GetInstrumentType = STSMODEL.EKAM_
            Case 5 : GetInstrumentType = STSMODEL.TDX_
            Case Else : GetInstrumentType = STSMODEL.NOMODEL_
        End Select
    End Function

    ''' <summary>
    ''' Converts a position in the list built by LoadComboPhaseNotation into a notation; outside 0
    ''' to 3 the result is the enum value -1.
    ''' </summary>
    Public Function GetOutputPhaseNotation(ByVal idx As Integer) As SWINFO_PHASE_NOTATION
        Select Case idx
            Case 0 : GetOutputPhaseNotation = SWINFO_PHASE_NOTATION.ABC_
            Case 1 : GetOutputPhaseNotation = SWINFO_PHASE_NOTATION.RST_
            Case 2 : GetOutputPhaseNotation = SWINFO_PHASE_NOTATION.RYB_
            Case 3 : GetOutputPhaseNotation = SWINFO_PHASE_NOTATION.UVW_
            Case Else : GetOutputPhaseNotation = CType(-1, SWINFO_PHASE_NOTATION)
        End Select
    End Function

    Public Function SetComboPhaseNotation(ByRef MyCombo As ComboBox, ByVal PhaseNotation As SWINFO_PHASE_NOTATION) As Boolean
        Dim i As Integer
        Dim value As Boolean

        value = False

        If Not MyCombo Is Nothing Then
            If MyCombo.Items.Count <> 0 Then
                ' Check all items of the combo
                For i = 0 To MyCombo.Items.Count - 1
                    If GetOutputPhaseNotation(i) = PhaseNotation Then
                        value = True
                        Exit For
                    End If
                Next
                If value Then
                    If i < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = i
                    End If
                End If
            End If
        End If

        SetComboPhaseNotation = value
    End Function

    ''' <summary>
    ''' Three entries in the order GetOutputPFNaming reads them: 0 is PF, 1 is DF and 2 is TANDELTA.
    ''' </summary>
    Public Sub LoadComboPFNaming(ByRef MyCombo As ComboBox)
        Dim tmpIndex As Integer

        tmpIndex = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(152))
            .Add(MDMessages.Combos(153))
            .Add(MDMessages.Combos(154))
        End With


        If tmpIndex > -1 And tmpIndex < MyCombo.Items.Count Then
            ' Il precedente indice va bene anche per il nuovo modello
            MyCombo.SelectedIndex = tmpIndex
        Else
            '  Seleziona il primo elemento della lista  
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Case Else assigns nothing, so an index outside 0 to 2 returns the enum's zero value.
    ''' </summary>
    Public Function GetOutputPFNaming(ByVal idx As Integer) As SWINFO_PF_NAMING
        Select Case idx
            Case 0 : GetOutputPFNaming = SWINFO_PF_NAMING.PF
            Case 1 : GetOutputPFNaming = SWINFO_PF_NAMING.DF
            Case 2 : GetOutputPFNaming = SWINFO_PF_NAMING.TANDELTA
            Case Else
        End Select
    End Function

    Public Function SetComboPFNaming(ByRef MyCombo As ComboBox, ByVal PFNaming As SWINFO_PF_NAMING) As Boolean
        Dim i As Integer
        Dim value As Boolean

        value = False

        If Not MyCombo Is Nothing Then
            If MyCombo.Items.Count <> 0 Then
                ' Check all items of the combo
                For i = 0 To MyCombo.Items.Count - 1
                    ' Positions are tried from 0 upward and the first match wins, so an item past
                    ' position 2, which maps to the zero value, is chosen only if no earlier
                    ' position already gave that value.
                    If GetOutputPFNaming(i) = PFNaming Then
                        value = True
                        Exit For
                    End If
                Next
                If value Then
                    If i < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = i
                    End If
                End If
            End If
        End If

        SetComboPFNaming = value
    End Function


    ''' <summary>
    ''' Two entries: position 0 is read as PERCENTAGE and position 1 as ABSOLUTE by
    ''' GetOutputPFValue.
    ''' </summary>
    Public Sub LoadComboPFValue(ByRef MyCombo As ComboBox)
        Dim tmpIndex As Integer

        tmpIndex = MyCombo.SelectedIndex

        With MyCombo.Items
            .Clear()
            .Add(MDMessages.Combos(15))
            .Add(MDMessages.Combos(16))
        End With


        If tmpIndex > -1 And tmpIndex < MyCombo.Items.Count Then
            ' Il precedente indice va bene anche per il nuovo modello
            MyCombo.SelectedIndex = tmpIndex
        Else
            '  Seleziona il primo elemento della lista  
            MyCombo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' As with PF naming, an unlisted index falls through to the enum's zero value because the
    ''' result is never assigned.
    ''' </summary>
    Public Function GetOutputPFValue(ByVal idx As Integer) As SWINFO_PF_VALUE
        Select Case idx
            Case 0 : GetOutputPFValue = SWINFO_PF_VALUE.PERCENTAGE
            Case 1 : GetOutputPFValue = SWINFO_PF_VALUE.ABSOLUTE
            Case Else
        End Select
    End Function

    Public Function SetComboPFValue(ByRef MyCombo As ComboBox, ByVal PFValue As SWINFO_PF_VALUE) As Boolean
        Dim i As Integer
        Dim value As Boolean

        value = False

        If Not MyCombo Is Nothing Then
            If MyCombo.Items.Count <> 0 Then
                ' Check all items of the combo
                For i = 0 To MyCombo.Items.Count - 1
                    If GetOutputPFValue(i) = PFValue Then
                        value = True
                        Exit For
                    End If
                Next
                If value Then
                    If i < MyCombo.Items.Count Then
                        MyCombo.SelectedIndex = i
                    End If
                End If
            End If
        End If

        SetComboPFValue = value
    End Function

    ''' <summary>
    ''' The same position means different measures depending on caso. For C_, position 1 is
    ''' TANDELTA_ and position 2 is QF_. For L_, which has no TANDELTA_ entry, position 1 is QF_ and
    ''' position 2 is COSFI_. Any other TDTYPE, or an index past its list, returns the zero value of
    ''' enum_TDMEASURE1.
    ''' </summary>
    Public Function GetOutputTDMeasures1(ByVal caso As TDTYPE, ByVal idx As Integer) As enum_TDMEASURE1
        Select Case caso
            Case TDTYPE.C_
                Select Case idx
                    Case 0 : GetOutputTDMeasures1 = enum_TDMEASURE1.NOTEST_
                    Case 1 : GetOutputTDMeasures1 = enum_TDMEASURE1.TANDELTA_
                    Case 2 : GetOutputTDMeasures1 = enum_TDMEASURE1.QF_
                    Case 3 : GetOutputTDMeasures1 = enum_TDMEASURE1.COSFI_
                End Select
            Case TDTYPE.L_
                Select Case idx
                    Case 0 : GetOutputTDMeasures1 = enum_TDMEASURE1.NOTEST_
                    Case 1 : GetOutputTDMeasures1 = enum_TDMEASURE1.QF_
                    Case 2 : GetOutputTDMeasures1 = enum_TDMEASURE1.COSFI_
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Indexes 0 to 2 map to NOTEST_, PTEST_ and PQ_10kV_; any other index returns the enum's zero
    ''' value.
    ''' </summary>
    Public Function GetOutputTDMeasures2(ByVal idx As Integer) As enum_TDMEASURE2
        Select Case idx
            Case 0 : GetOutputTDMeasures2 = enum_TDMEASURE2.NOTEST_
            Case 1 : GetOutputTDMeasures2 = enum_TDMEASURE2.PTEST_
            Case 2 : GetOutputTDMeasures2 = enum_TDMEASURE2.PQ_10kV_
            Case Else
        End Select
    End Function

    ''' <summary>
    ''' Indexes 0 to 2 map to NOTEST_, QTEST_STEST_ and Z_FI_; any other index returns the enum's
    ''' zero value, as in the other mappers without a Case Else assignment.
    ''' </summary>
    Public Function GetOutputTDDoubleMeasures(ByVal idx As Integer) As enum_TDDOUBLEMEASURE
        Select Case idx
            Case 0 : GetOutputTDDoubleMeasures = enum_TDDOUBLEMEASURE.NOTEST_
            Case 1 : GetOutputTDDoubleMeasures = enum_TDDOUBLEMEASURE.QTEST_STEST_
            Case 2 : GetOutputTDDoubleMeasures = enum_TDDOUBLEMEASURE.Z_FI_
            Case Else
        End Select
    End Function


    ''' <summary>
    ''' This works the other way round from the GetOutput index mappers, turning a stored setting
    ''' into a list position. A value other than the two listed returns 0, the same position as
    ''' CELSIUS.
    ''' </summary>
    Public Function GetOutputTemperatureIn(ByVal range As SWINFO_TEMPERATURE) As Integer
        Select Case range
            Case SWINFO_TEMPERATURE.CELSIUS
                Return 0
            Case SWINFO_TEMPERATURE.FAHRENHEIT
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Converts a setting into a position: 0 for year-month-day, 1 for month-day-year and 2 for
    ''' day-month-year. An unlisted value also returns 0, so callers cannot tell it apart from
    ''' YEAR_MONTH_DAY.
    ''' </summary>
    Public Function GetOutputDateTimeFormat(ByVal range As SWINFO_DATE_AND_TIME_FORMAT) As Integer
        Select Case range
            Case SWINFO_DATE_AND_TIME_FORMAT.YEAR_MONTH_DAY
                Return 0
            Case SWINFO_DATE_AND_TIME_FORMAT.MONTH_DAY_YEAR
                Return 1
            Case SWINFO_DATE_AND_TIME_FORMAT.DAY_MONTH_YEAR
                Return 2
        End Select
    End Function

    ''' <summary>
    ''' Covers positions 0 to 16, grouped by the enum prefixes IN, OUT and then FIN and FOUT, with
    ''' each AC voltage range followed by its DC variant. Any other index returns the enum's zero
    ''' value.
    ''' </summary>
    Public Function GetOutputMeasureManMeasure(ByVal idx As Integer) As MANMEASURE_MEASURE
        Select Case idx
            Case 0 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INVAC300V_
            Case 1 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INVAC300V_DC_
            Case 2 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INVAC3V_
            Case 3 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INVAC3V_DC_
            Case 4 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INIAC_
            Case 5 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INIDC_
            Case 6 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INVAC_
            Case 7 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.INVDC_
            Case 8 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.OUTVAC_
            Case 9 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.OUTIAC_
            Case 10 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.OUTIAC_2KV_
            Case 11 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.OUTIAC_3KA_
            Case 12 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.OUTIDC_
            Case 13 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.FIN_VAC300V_
            Case 14 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.FIN_VAC3V_
            Case 15 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.FIN_IAC_
            Case 16 : GetOutputMeasureManMeasure = MANMEASURE_MEASURE.FOUT_
        End Select
    End Function

End Module
End Namespace
