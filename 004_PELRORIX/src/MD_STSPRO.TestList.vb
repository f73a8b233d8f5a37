' Fills the test-plan grid with one summary row for each item of the supplied list, where each
' item is an array of measurement structures of one test kind (CT, VT, PT, resistance, grounding
' and others). LoadTestList finds each item's kind by comparing its exact runtime type with the
' type of a shared module-level variable, then stores the item in that variable, so after the call
' each such variable refers to the last item of its kind. For each item it counts the
' measurements, the manually executed ones and their evaluation outcomes, and builds a tap list
' for some CT kinds. It then turns these counts into an execution code and a pass/fail code, and
' those codes choose icons from the two image lists. Errors go to a shared handler through
' GestError, and the procedure name is pushed onto gcNomProc on entry and removed at ExitProc.
' Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports STSPrint.MDDatabase
Imports System.Windows.Forms
Imports STSPrint.structures
Imports STSPrint.CommonEnums

Partial Public Module MD_STSPRO
#Region "NEW STSMan"

    ''' <summary>
    ''' Read test plan (Manmetar, CT, PT VT, ...) and load it into CTEST (Creator of testplans)
    ''' </summary>
    ''' <param name="griTestplan">grid with the tests</param>
    ''' <param name="coll">collection with the tests to read</param>
    Public Sub LoadTestList(ByRef griTestplan As DataGridView, coll As List(Of Object), CallingObject As structures.OBJECT_TYPE, imgExecuted As ImageList, imgPassFail As ImageList, database As structDatabase)
        ' Pushes this procedure's name onto the shared gcNomProc trace. Every way out of the Sub
        ' passes through ExitProc, which removes the entry at position Count, so the trace stays
        ' balanced: the empty-list jump, the normal end of the loop, and an error the handler does
        ' not resume.
        gcNomProc.Add("MD_STSPRO:LoadTestList")
        'On error
        On Error GoTo GiErr
        ' Both bitmaps are declared outside the loop and replaced for every row. Each code the
        ' Select blocks below can produce has a matching Case, so every row gets freshly assigned
        ' images.
        Dim bImage1 As Bitmap = Nothing
        Dim bImage2 As Bitmap = Nothing
        ' Denominator for the "all executed" test. It is not reset for each item. That is
        ' harmless: an item that matches no branch keeps cExecuted at 0, and Case 0 is tested
        ' before Case iMeasures, so a leftover value from the previous item is never compared.
        Dim iMeasures As Integer

        ' Row text for one item: 0 = test label, 1 = comma-separated tap list, 2 = tap list
        ' decoded against the database, 3 = execution code, 4 = pass/fail code. Slots 3 and 4 hold
        ' numbers stored as strings.
        Dim sLine(4) As String
        ' Per-item tallies, reset at the top of every iteration. cExecuted counts measurements
        ' whose execution is MANUAL_EXECUTION. The other four split those same executed
        ' measurements by their evaluated state.
        Dim cExecuted As Integer = 0
        Dim cPassed As Integer = 0
        Dim cFailed As Integer = 0
        Dim cNotEvaluated As Integer = 0
        Dim cNotExecuted As Integer = 0
        ' The grid is always cleared first, so an empty list leaves an empty grid rather than
        ' stale rows.
        griTestplan.Rows.Clear()
        ' An empty list jumps straight to ExitProc, which still pops the gcNomProc entry.
        If coll.Count = 0 Then GoTo ExitProc
        ' Each list item produces exactly one grid row, numbered i + 1, so the first row shows 1.
        For i As Integer = 0 To coll.Count - 1
            'For every register
            cExecuted = 0
            cPassed = 0
            cFailed = 0
            cNotEvaluated = 0
            cNotExecuted = 0
            ' Clears the text slots so that no label or taps from the previous item leak into this
            ' row. This matters for an item that matches no branch: it is added with an empty
            ' label and "not executed" codes.
            sLine(0) = ""
            sLine(1) = ""
            sLine(2) = ""
            sLine(3) = ""
            sLine(4) = ""
            ' GetType Is compares Type objects by identity, so only the exact runtime type of the
            ' shared variable matches. The branches are separate If blocks, not ElseIf, so each
            ' item is tested against every kind in turn.
            If coll(i).GetType Is ManMeasure.GetType Then
                ' The item is stored in the shared module variable. Other code that reads
                ' ManMeasure afterwards sees this list item, not its previous contents.
                ManMeasure = coll(i)
                ' For flat kinds like this one, the number of measurements is the array length.
                ' For example, 4 entries give iMeasures = 4.
                iMeasures = ManMeasure.Length
                sLine(0) = MDMessages.Messages(288) 'Magnetization measurement
                ' Magnetization entries carry no taps, so slot 1 stays empty for every entry.
                For index As Integer = 0 To ManMeasure.Length - 1
                    sLine(1) = ""
                    ' Only entries marked MANUAL_EXECUTION are counted. Entries with any other
                    ' execution value add to none of the tallies, but still count in iMeasures,
                    ' which makes the row read as partly executed.
                    If ManMeasure(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        ' Each IIf adds 1 or 0, so exactly one of the four outcome counters grows
                        ' for a recognised evaluated state. An executed entry with some other
                        ' evaluated value raises cExecuted only.
                        cPassed = cPassed + IIf(ManMeasure(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(ManMeasure(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(ManMeasure(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        ' An executed entry whose evaluated state is UNKNOWN goes to cNotExecuted.
                        ' Any such entry later forces pass/fail code 0.
                        cNotExecuted = cNotExecuted + IIf(ManMeasure(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTRatioI.GetType Then
                CTRatioI = coll(i)
                iMeasures = CTRatioI.Length
                sLine(0) = MDMessages.Messages(289) 'CT Ratio Intensity
                For index As Integer = 0 To CTRatioI.Length - 1
                    ' Builds the tap list by putting a comma before every tap except the first.
                    ' Taps "1", "2", "3" give "1,2,3", and an empty array leaves the slot as "".
                    sLine(1) = sLine(1) & IIf(index = 0, "", ",") & CTRatioI(index).Tap
                    If CTRatioI(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTRatioI(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTRatioI(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTRatioI(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTRatioI(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTbss.GetType Then
                CTbss = coll(i)
                iMeasures = CTbss.Length
                sLine(0) = MDMessages.Messages(290) 'CT Burden
                For index As Integer = 0 To CTbss.Length - 1
                    ' Same comma-joined tap list as the intensity ratio branch, built from each
                    ' burden entry's Tap.
                    sLine(1) = sLine(1) & IIf(index = 0, "", ",") & CTbss(index).Tap
                    If CTbss(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTbss(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTbss(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTbss(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTbss(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTExc.GetType Then
                CTExc = coll(i)
                iMeasures = CTExc.Length
                sLine(0) = MDMessages.Messages(291) 'CT Excitation
                For index As Integer = 0 To CTExc.Length - 1
                    ' Excitation entries also add their taps to the comma-separated list.
                    sLine(1) = sLine(1) & IIf(index = 0, "", ",") & CTExc(index).Tap
                    If CTExc(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTExc(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTExc(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTExc(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTExc(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTWind.GetType Then
                CTWind = coll(i)
                iMeasures = CTWind.Length
                sLine(0) = MDMessages.Messages(292) 'CT Winding
                For index As Integer = 0 To CTWind.Length - 1
                    ' The tap list depends on the caller. When the grid is loaded for a PT_
                    ' object, the slot is blanked on every pass and stays empty. Any other caller
                    ' gets the comma-joined taps.
                    Select Case CallingObject
                        Case structures.OBJECT_TYPE.PT_
                            sLine(1) = ""
                        Case Else
                            sLine(1) = sLine(1) & IIf(index = 0, "", ",") & CTWind(index).Tap
                    End Select
                    If CTWind(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTWind(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTWind(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTWind(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTWind(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTWith.GetType Then
                CTWith = coll(i)
                iMeasures = CTWith.Length
                sLine(0) = MDMessages.Messages(293) 'CT Withstand
                For index As Integer = 0 To CTWith.Length - 1
                    ' Withstand entries have no taps shown. The slot is cleared on each pass, so
                    ' only the counts matter for this kind.
                    sLine(1) = ""
                    If CTWith(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTWith(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTWith(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTWith(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTWith(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTALF.GetType Then
                CTALF = coll(i)
                iMeasures = CTALF.Length
                ' ALF entries, like withstand, show no taps and are counted one per array element.
                sLine(0) = MDMessages.Messages(533) 'CT ALF
                For index As Integer = 0 To CTALF.Length - 1
                    sLine(1) = ""
                    If CTALF(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTALF(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTALF(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTALF(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTALF(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTPolarity.GetType Then
                CTPolarity = coll(i)
                ' Polarity counts measurements at the test-point level, so iMeasures starts at 0
                ' and adds the length of each entry's TestPoints. For example, entries with 3 and
                ' 2 points give 5.
                iMeasures = 0
                sLine(0) = MDMessages.Messages(294) 'CT Polarity
                For index As Integer = 0 To CTPolarity.Length - 1
                    ' Entries without a TestPoints array add nothing, either to iMeasures or to
                    ' the tallies. This structure exposes its outcome through Evaluate rather than
                    ' Evaluation.
                    If CTPolarity(index).TestPoints IsNot Nothing Then
                        iMeasures = iMeasures + CTPolarity(index).TestPoints.Length
                        For index2 As Integer = 0 To CTPolarity(index).TestPoints.Length - 1
                            If CTPolarity(index).TestPoints(index2).Evaluate.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(CTPolarity(index).TestPoints(index2).Evaluate.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(CTPolarity(index).TestPoints(index2).Evaluate.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(CTPolarity(index).TestPoints(index2).Evaluate.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(CTPolarity(index).TestPoints(index2).Evaluate.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                    End If
                Next
            End If
            If coll(i).GetType Is CTRatioV.GetType Then
                CTRatioV = coll(i)
                ' Voltage-ratio entries join their taps into slot 1, like the intensity ratio
                ' branch.
                iMeasures = CTRatioV.Length
                sLine(0) = MDMessages.Messages(295) 'CT Ratio Voltage
                For index As Integer = 0 To CTRatioV.Length - 1
                    sLine(1) = sLine(1) & IIf(index = 0, "", ",") & CTRatioV(index).Tap
                    If CTRatioV(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTRatioV(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTRatioV(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTRatioV(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTRatioV(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            ' Rogowski entries are flat: one measurement per array element, and no taps.
            If coll(i).GetType Is CTRogowski.GetType Then
                CTRogowski = coll(i)
                iMeasures = CTRogowski.Length
                sLine(0) = MDMessages.Messages(296) 'CT Rogowski
                For index As Integer = 0 To CTRogowski.Length - 1
                    sLine(1) = ""
                    If CTRogowski(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTRogowski(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTRogowski(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTRogowski(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTRogowski(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTLowPower.GetType Then
                CTLowPower = coll(i)
                ' Low-power CT entries are also counted one per element, with an empty tap slot.
                iMeasures = CTLowPower.Length
                sLine(0) = MDMessages.Messages(297) 'CT Low Power
                For index As Integer = 0 To CTLowPower.Length - 1
                    sLine(1) = ""
                    If CTLowPower(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTLowPower(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTLowPower(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTLowPower(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTLowPower(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is CTRatioIEC9.GetType Then
                CTRatioIEC9 = coll(i)
                iMeasures = CTRatioIEC9.Length
                ' The IEC 61850 sampled-values ratio uses message 400, which the VT sampled-values
                ' branch also uses, so both kinds show the same label.
                sLine(0) = MDMessages.Messages(400) 'CT Ratio Iec61850 sampled values
                For index As Integer = 0 To CTRatioIEC9.Length - 1
                    sLine(1) = ""
                    If CTRatioIEC9(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(CTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(CTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(CTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(CTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is TanDeltaAuto.GetType Then
                TanDeltaAuto = coll(i)
                ' Tan delta counts its nested Tests, not the outer entries. Slot 1 is cleared once
                ' before the loop because nothing in the loop writes to it.
                iMeasures = 0
                sLine(0) = MDMessages.Messages(298) 'TanDeltaAuto
                sLine(1) = ""
                For index As Integer = 0 To TanDeltaAuto.Length - 1
                    ' Outer entries with no Tests array contribute no measurements.
                    If TanDeltaAuto(index).Tests IsNot Nothing Then
                        iMeasures = iMeasures + TanDeltaAuto(index).Tests.Length
                        For index2 As Integer = 0 To TanDeltaAuto(index).Tests.Length - 1
                            If TanDeltaAuto(index).Tests(index2).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(TanDeltaAuto(index).Tests(index2).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(TanDeltaAuto(index).Tests(index2).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(TanDeltaAuto(index).Tests(index2).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(TanDeltaAuto(index).Tests(index2).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                    End If
                Next
            End If
            If coll(i).GetType Is VTRatio.GetType Then
                ' Both voltage-ratio variants arrive with the runtime type of VTRatio. The first
                ' element's RatioType decides which variable and label are used, so the whole
                ' array is classified by element 0. An empty array makes this index raise an
                ' error, which goes to GiErr.
                If CType(coll(i), struct_VT_RATIO())(0).RatioType = RATIO_TYPE.INDUCTIVE Then
                    VTRatio = coll(i)
                    iMeasures = VTRatio.Length
                    sLine(0) = MDMessages.Messages(299) 'VT Ratio
                    For index As Integer = 0 To VTRatio.Length - 1
                        sLine(1) = ""
                        If VTRatio(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                            cExecuted = cExecuted + 1
                            cPassed = cPassed + IIf(VTRatio(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                            cFailed = cFailed + IIf(VTRatio(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                            cNotEvaluated = cNotEvaluated + IIf(VTRatio(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                            cNotExecuted = cNotExecuted + IIf(VTRatio(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                        End If
                    Next
                Else
                    ' Any RatioType other than INDUCTIVE is stored in VTRatioElectronics and
                    ' labelled with message 300 instead of 299.
                    VTRatioElectronics = coll(i)
                    iMeasures = VTRatioElectronics.Length
                    sLine(0) = MDMessages.Messages(300) 'VT Ratio
                    For index As Integer = 0 To VTRatioElectronics.Length - 1
                        sLine(1) = ""
                        If VTRatioElectronics(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                            cExecuted = cExecuted + 1
                            cPassed = cPassed + IIf(VTRatioElectronics(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                            cFailed = cFailed + IIf(VTRatioElectronics(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                            cNotEvaluated = cNotEvaluated + IIf(VTRatioElectronics(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                            cNotExecuted = cNotExecuted + IIf(VTRatioElectronics(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                        End If
                    Next
                End If

            End If
            If coll(i).GetType Is VTRatioIEC9.GetType Then
                VTRatioIEC9 = coll(i)
                iMeasures = VTRatioIEC9.Length
                ' Message 400 again, shared with the CT sampled-values branch above.
                sLine(0) = MDMessages.Messages(400) 'VT Ratio IEC61850 sampled values
                For index As Integer = 0 To VTRatioIEC9.Length - 1
                    sLine(1) = ""
                    If VTRatioIEC9(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(VTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(VTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(VTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(VTRatioIEC9(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is VTBurden.GetType Then
                VTBurden = coll(i)
                iMeasures = VTBurden.Length
                ' VT burden entries are flat, one measurement per element, with no taps.
                sLine(0) = MDMessages.Messages(301) 'VT Burden
                For index As Integer = 0 To VTBurden.Length - 1
                    sLine(1) = ""
                    If VTBurden(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(VTBurden(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(VTBurden(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(VTBurden(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(VTBurden(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is PTRatio.GetType Then
                PTRatio = coll(i)
                ' PT ratio counts the nested Measures of every entry, and skips entries whose
                ' Measures is Nothing.
                iMeasures = 0
                sLine(0) = MDMessages.Messages(302) 'PT Ratio voltage
                For index As Integer = 0 To PTRatio.Length - 1
                    sLine(1) = ""
                    If PTRatio(index).Measures IsNot Nothing Then
                        iMeasures = iMeasures + PTRatio(index).Measures.Length
                        For index2 As Integer = 0 To PTRatio(index).Measures.Length - 1
                            If PTRatio(index).Measures(index2).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(PTRatio(index).Measures(index2).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(PTRatio(index).Measures(index2).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(PTRatio(index).Measures(index2).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(PTRatio(index).Measures(index2).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                    End If
                Next
            End If
            If coll(i).GetType Is PTWindingAuto.GetType Then
                PTWindingAuto = coll(i)
                ' Auto-transformer winding measurements are summed per entry the same way. Their
                ' outcome is read from Evaluate.
                iMeasures = 0
                sLine(0) = MDMessages.Messages(303) 'Auto transformer
                For index As Integer = 0 To PTWindingAuto.Length - 1
                    sLine(1) = ""
                    If PTWindingAuto(index).Measures IsNot Nothing Then
                        iMeasures = iMeasures + PTWindingAuto(index).Measures.Length
                        For index2 As Integer = 0 To PTWindingAuto(index).Measures.Length - 1
                            If PTWindingAuto(index).Measures(index2).Evaluate.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(PTWindingAuto(index).Measures(index2).Evaluate.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(PTWindingAuto(index).Measures(index2).Evaluate.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(PTWindingAuto(index).Measures(index2).Evaluate.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(PTWindingAuto(index).Measures(index2).Evaluate.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                    End If
                Next
            End If
            If coll(i).GetType Is PTShortZ.GetType Then
                PTShortZ = coll(i)
                ' Short-circuit impedance counts both the raw Measures and the CalcMeasures of
                ' each entry toward iMeasures and the tallies.
                iMeasures = 0
                sLine(0) = MDMessages.Messages(304) 'ShortZ
                For index As Integer = 0 To PTShortZ.Length - 1
                    sLine(1) = ""
                    If PTShortZ(index).Measures IsNot Nothing Then
                        iMeasures = iMeasures + PTShortZ(index).Measures.Length
                        For index2 As Integer = 0 To PTShortZ(index).Measures.Length - 1
                            If PTShortZ(index).Measures(index2).evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(PTShortZ(index).Measures(index2).evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(PTShortZ(index).Measures(index2).evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(PTShortZ(index).Measures(index2).evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(PTShortZ(index).Measures(index2).evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                        ' CalcMeasures is checked only inside the Measures check. An entry with
                        ' calculated results but no Measures array contributes nothing.
                        If PTShortZ(index).CalcMeasures IsNot Nothing Then
                            iMeasures = iMeasures + PTShortZ(index).CalcMeasures.Length
                            For index2 As Integer = 0 To PTShortZ(index).CalcMeasures.Length - 1
                                If PTShortZ(index).CalcMeasures(index2).evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                                    cExecuted = cExecuted + 1
                                    cPassed = cPassed + IIf(PTShortZ(index).CalcMeasures(index2).evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                                    cFailed = cFailed + IIf(PTShortZ(index).CalcMeasures(index2).evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                                    cNotEvaluated = cNotEvaluated + IIf(PTShortZ(index).CalcMeasures(index2).evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                    cNotExecuted = cNotExecuted + IIf(PTShortZ(index).CalcMeasures(index2).evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            If coll(i).GetType Is PTNoLoadI.GetType Then
                PTNoLoadI = coll(i)
                ' No-load current counts nested Measures per entry. An entry without Measures adds
                ' nothing.
                iMeasures = 0
                sLine(0) = MDMessages.Messages(305) 'NoLoadI
                For index As Integer = 0 To PTNoLoadI.Length - 1
                    sLine(1) = ""
                    If PTNoLoadI(index).Measures IsNot Nothing Then
                        iMeasures = iMeasures + PTNoLoadI(index).Measures.Length
                        For index2 As Integer = 0 To PTNoLoadI(index).Measures.Length - 1
                            If PTNoLoadI(index).Measures(index2).evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(PTNoLoadI(index).Measures(index2).evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(PTNoLoadI(index).Measures(index2).evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(PTNoLoadI(index).Measures(index2).evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(PTNoLoadI(index).Measures(index2).evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                    End If
                Next
            End If
            If coll(i).GetType Is PTDemagnetizer.GetType Then
                PTDemagnetizer = coll(i)
                iMeasures = 0
                sLine(0) = MDMessages.Messages(432) 'Demagnetizer
                For index As Integer = 0 To PTDemagnetizer.Length - 1
                    sLine(1) = ""
                    ' The demagnetizer adds one measurement per element, so iMeasures ends equal
                    ' to the array length.
                    iMeasures = iMeasures + 1
                    If PTDemagnetizer(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(PTDemagnetizer(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(PTDemagnetizer(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(PTDemagnetizer(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(PTDemagnetizer(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is PTVectorGroup.GetType Then
                PTVectorGroup = coll(i)
                iMeasures = 0
                sLine(0) = MDMessages.Messages(534) 'PT Vector Group
                For index As Integer = 0 To PTVectorGroup.Length - 1
                    sLine(1) = ""
                    ' Vector group entries also count as one measurement each.
                    iMeasures = iMeasures + 1
                    If PTVectorGroup(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(PTVectorGroup(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(PTVectorGroup(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(PTVectorGroup(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(PTVectorGroup(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is PTMagneticUnbalance.GetType Then
                PTMagneticUnbalance = coll(i)
                iMeasures = 0
                ' This label is a fixed literal, not a MDMessages entry, so unlike every other row
                ' it is not looked up in the message table.
                sLine(0) = "Magnetic Unbalance"

                For index As Integer = 0 To PTMagneticUnbalance.Length - 1
                    sLine(1) = ""
                    If PTMagneticUnbalance(index).Measures IsNot Nothing Then
                        iMeasures = iMeasures + PTMagneticUnbalance(index).Measures.Length
                        For index2 As Integer = 0 To PTMagneticUnbalance(index).Measures.Length - 1
                            ' A magnetic-unbalance measurement counts as executed only when both
                            ' execution1 and execution2 are MANUAL_EXECUTION. The outcome is then
                            ' read from its separate evaluation field.
                            If PTMagneticUnbalance(index).Measures(index2).execution1.execution = EXECUTION_.MANUAL_EXECUTION And PTMagneticUnbalance(index).Measures(index2).execution2.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(PTMagneticUnbalance(index).Measures(index2).evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(PTMagneticUnbalance(index).Measures(index2).evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(PTMagneticUnbalance(index).Measures(index2).evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(PTMagneticUnbalance(index).Measures(index2).evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                    End If
                Next
            End If
            If coll(i).GetType Is RESresistance.GetType Then
                RESresistance = coll(i)
                ' Resistance entries are flat: one measurement per element, with no taps shown.
                iMeasures = RESresistance.Length
                sLine(0) = MDMessages.Messages(306) 'Resistance
                For index As Integer = 0 To RESresistance.Length - 1
                    sLine(1) = ""
                    If RESresistance(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(RESresistance(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(RESresistance(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(RESresistance(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(RESresistance(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            'ggsoil
            If coll(i).GetType Is GGSoil.GetType Then
                GGSoil = coll(i)
                ' Soil resistivity entries are counted one per element.
                iMeasures = GGSoil.Length
                sLine(0) = MDMessages.Messages(377) 'SOIL RESISTIVITY
                For index As Integer = 0 To GGSoil.Length - 1
                    sLine(1) = ""
                    If GGSoil(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(GGSoil(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(GGSoil(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(GGSoil(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(GGSoil(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            'ggEarth
            If coll(i).GetType Is GGEarth.GetType Then
                GGEarth = coll(i)
                ' The earth branch is counted one per element, labelled by message 371.
                iMeasures = GGEarth.Length
                sLine(0) = MDMessages.Messages(371)
                For index As Integer = 0 To GGEarth.Length - 1
                    sLine(1) = ""
                    If GGEarth(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(GGEarth(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(GGEarth(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(GGEarth(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(GGEarth(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            'ggStepAndTouch
            If coll(i).GetType Is GGStepAndTouch.GetType Then
                GGStepAndTouch = coll(i)
                ' Step-and-touch entries are counted one per element, labelled by message 399.
                iMeasures = GGStepAndTouch.Length
                sLine(0) = MDMessages.Messages(399)
                For index As Integer = 0 To GGStepAndTouch.Length - 1
                    sLine(1) = ""
                    If GGStepAndTouch(index).Evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                        cExecuted = cExecuted + 1
                        cPassed = cPassed + IIf(GGStepAndTouch(index).Evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                        cFailed = cFailed + IIf(GGStepAndTouch(index).Evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                        cNotEvaluated = cNotEvaluated + IIf(GGStepAndTouch(index).Evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                        cNotExecuted = cNotExecuted + IIf(GGStepAndTouch(index).Evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                    End If
                Next
            End If
            If coll(i).GetType Is GGLineImpedance.GetType Then
                GGLineImpedance = coll(i)
                ' Line impedance sums the nested Measures of each entry, and skips entries without
                ' them.
                iMeasures = 0
                sLine(0) = MDMessages.Messages(526)
                For index As Integer = 0 To GGLineImpedance.Length - 1
                    sLine(1) = ""
                    If GGLineImpedance(index).Measures IsNot Nothing Then
                        iMeasures = iMeasures + GGLineImpedance(index).Measures.Length
                        For index2 As Integer = 0 To GGLineImpedance(index).Measures.Length - 1
                            If GGLineImpedance(index).Measures(index2).evaluation.execution = EXECUTION_.MANUAL_EXECUTION Then
                                cExecuted = cExecuted + 1
                                cPassed = cPassed + IIf(GGLineImpedance(index).Measures(index2).evaluation.evaluated = EVALUATED_.PASSED, 1, 0)
                                cFailed = cFailed + IIf(GGLineImpedance(index).Measures(index2).evaluation.evaluated = EVALUATED_.FAILED, 1, 0)
                                cNotEvaluated = cNotEvaluated + IIf(GGLineImpedance(index).Measures(index2).evaluation.evaluated = EVALUATED_.NOT_EVALUATED, 1, 0)
                                cNotExecuted = cNotExecuted + IIf(GGLineImpedance(index).Measures(index2).evaluation.evaluated = EVALUATED_.UNKNOWN, 1, 0)
                            End If
                        Next
                    End If
                Next
            End If
            ' The raw tap list passes through SetExecutedTaps with "," as separator. The result
            ' replaces slot 1 and is then the input to the decode step, so the order of these two
            ' lines matters.
            sLine(1) = SetExecutedTaps(sLine(1), ",")
            ' Slot 2 is derived from the processed tap list together with the database argument.
            ' It is always recomputed here, even when slot 1 is empty.
            sLine(2) = DecodeExecutedTaps(sLine(1), database)
            ' Execution code: 0 when nothing ran, 2 when every measurement ran, 3 when some ran.
            ' With 5 measurements, 3 executed gives 3 and 5 executed gives 2. Case 0 is tested
            ' first, so an item with no measurements gives 0, not 2.
            Select Case cExecuted
                Case 0 : sLine(3) = 0
                ' Compares the executed count with the measurement total collected by whichever
                ' branch matched this item.
                Case iMeasures : sLine(3) = 2
                Case Else : sLine(3) = 3
            End Select
            ' Pass/fail code, by priority: any UNKNOWN gives 0, otherwise any NOT_EVALUATED gives
            ' 3, otherwise any FAILED gives 2, otherwise 1. For example, 4 passed and 1 failed
            ' gives 2, and adding one UNKNOWN turns it into 0.
            If cExecuted > 0 Then
                sLine(4) = 1
                If cNotExecuted > 0 Then
                    sLine(4) = 0
                ElseIf cNotEvaluated > 0 Then
                    sLine(4) = 3
                ElseIf cFailed > 0 Then
                    sLine(4) = 2
                End If
            Else
                ' When nothing was executed, the row gets the same pass/fail code 0 as an UNKNOWN
                ' outcome.
                sLine(4) = 0
            End If
            'Assign Images
            Select Case sLine(3)
                ' The codes are stored as strings and converted back for these numeric cases.
                ' Execution codes map to imgExecuted as 2 -> image 0, 0 -> image 1, 3 -> image 2,
                ' so the list's order must match that mapping.
                Case 2 : bImage1 = New Bitmap(imgExecuted.Images(0))
                Case 0 : bImage1 = New Bitmap(imgExecuted.Images(1))
                Case 3 : bImage1 = New Bitmap(imgExecuted.Images(2))
            End Select
            Select Case sLine(4)
                ' Pass/fail codes 0 to 3 map directly to the same index in imgPassFail, which
                ' therefore needs at least four images.
                Case 0 : bImage2 = New Bitmap(imgPassFail.Images(0))
                Case 1 : bImage2 = New Bitmap(imgPassFail.Images(1))
                Case 2 : bImage2 = New Bitmap(imgPassFail.Images(2))
                Case 3 : bImage2 = New Bitmap(imgPassFail.Images(3))
            End Select
            ' Adds the row as number, label, tap list, decoded taps, execution icon and pass/fail
            ' icon. The grid must have six columns in this order.
            griTestplan.Rows.Add(i + 1, sLine(0), sLine(1), sLine(2), bImage1, bImage2)
        Next
        ' The normal path skips the error handler and goes straight to the cleanup at ExitProc.
        GoTo ExitProc
GiErr:
        ' GestError(False) returns the action for the error that occurred. The cases below turn
        ' that code into the resume behaviour.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                ' Code 1 runs the failing statement again.
                Resume
            Case 2
                ' Code 2 continues with the statement after the one that failed, so the current
                ' row may be built from partial data.
                Resume Next
            ' Code 0, and any code not listed, drops through to ExitProc, which ends the load with
            ' the rows added so far.
            Case 0
        End Select
ExitProc:
        ' Removes the gcNomProc entry pushed on entry, at position Count, which keeps the trace
        ' balanced on every exit path.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

End Module
