' Fills a test plan grid with one summary row for each entry of a list of test result arrays.
' LoadTestList walks the list and finds each entry's test kind by comparing its runtime type with
' that of a module-level array variable. It stores the entry into that variable, then counts how
' many of its measures were executed and how they were evaluated. From those counts it derives an
' execution status and an overall result, picks an image for each from the two supplied image
' lists, and adds a row. The procedure name is pushed onto gcNomProc on entry and removed at exit.
' Runtime errors go to GestError, whose return code chooses between retrying, skipping and
' leaving.
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Math

Imports Resco.Zip
Imports GSM
Imports GTR
Imports structures
Imports MDDatabase
Imports Utilities


Namespace STSPrint
Partial Public Module MD_STSPRO


    
    ''' <summary>
    ''' Each element of coll must be one of the result array types tested below. imgExecuted must
    ''' hold at least three images and imgPassFail at least four, in the order used when the images
    ''' are picked. CallingObject only changes the tap text of CT winding results. database is only
    ''' passed on to DecodeExecutedTaps. Module arrays such as CTRatioI or PTRatio are overwritten
    ''' as a side effect, so after the call each one holds the last entry of its kind.
    ''' </summary>
    Public Sub LoadTestList(ByRef griTestplan As DataGridView, ByVal coll As List(Of Object), ByVal CallingObject As OBJECT_TYPE, ByVal imgExecuted As ImageList, ByVal imgPassFail As ImageList, ByVal database As structDatabase)
        Dim i, j, cnt As Integer
        ' Pairs with the removal at exit_; every way out, including an empty list and handled
        ' errors, passes through that label, so the entry is always removed again.
        gcNomProc.Add("MD_STSPRO:LoadTestList")

        ' From here on, any runtime error jumps to err_, where the GestError return code decides
        ' whether execution resumes or the procedure ends.
        On Error GoTo err_ 


        ' Rows are cleared before the empty-list check, so each call rebuilds the grid from
        ' scratch and an empty list leaves an empty grid.
        With griTestplan
            .Rows.Clear()
        End With

        ' An empty list jumps straight to exit_, skipping all row building but still removing the
        ' gcNomProc entry.
        If coll.Count = 0 Then GoTo exit_

        ' These bitmaps are built fresh for every row from an image list entry. Because the status
        ' and result are always set to a value handled below, every row gets its own images.
        Dim src1 As Bitmap = Nothing
        Dim src2 As Bitmap = Nothing

        ' Tap(0) holds the test caption, Tap(1) the comma-separated taps, Tap(2) the decoded taps,
        ' Tap(3) the execution status and Tap(4) the result. Both status and result are stored as
        ' the enum value converted to a string.
        Dim Tap() As String = New String(4) {}
        Dim measNum As Integer
        Dim totMeasures, Executed, PassedMeasures, MiddleMeasures, FailedMeasures, UndeterminedMeasures As Integer
        Dim tempTaps As String

        Executed = 0
        PassedMeasures = 0
        MiddleMeasures = 0
        FailedMeasures = 0
        UndeterminedMeasures = 0
        ' One grid row per list element; the row number shown is i + 1, so numbering starts at 1.
        For i = 0 To coll.Count - 1

            ' Counters and Tap slots restart for every element so no totals carry over between
            ' rows. totMeasures is not reset here; each matching branch sets it.
            Executed = 0
            PassedMeasures = 0
            MiddleMeasures = 0
            FailedMeasures = 0
            UndeterminedMeasures = 0
            Tap(0) = ""
            Tap(1) = ""
            Tap(2) = ""
            Tap(3) = ""
            Tap(4) = ""

            ' The test kind is recognised by comparing the element's runtime array type with the
            ' runtime type of a module variable. The checks are separate If blocks rather than an
            ' ElseIf chain, so only the type match decides which block runs. The matched array is
            ' then stored back into that module variable.
            If coll(i).GetType Is ManMeasure.GetType Then
                ManMeasure = DirectCast(coll(i), struct_MANMEASURE())
                totMeasures = ManMeasure.Length
                ' Tap(0) takes its caption from the Messages table. Every branch counts measures
                ' the same way. Only measures whose execution is EXECUTED_ are counted, and each
                ' adds one to exactly one of the four evaluation counters when its evaluated value
                ' is one of those four. A measure with any other evaluated value adds to Executed
                ' only.
                Tap(0) = Messages(288)
                For j = 0 To ManMeasure.Length - 1
                    ' Clearing on every pass means manual measures never contribute tap text.
                    Tap(1) = ""
                    If ManMeasure(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(ManMeasure(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(ManMeasure(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(ManMeasure(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(ManMeasure(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If


            If coll(i).GetType Is CTRatioI.GetType Then
                CTRatioI = DirectCast(coll(i), struct_CT_RATIOI())
                totMeasures = CTRatioI.Length
                Tap(0) = Messages(289)
                For j = 0 To CTRatioI.Length - 1
                    ' Taps are joined with commas, with no comma before the first. For example,
                    ' taps 1, 2 and 3 give "1,2,3". Taps are collected for every element, executed
                    ' or not.
                    Tap(1) = Tap(1) & IIf(j = 0, "", ",") & CTRatioI(j).Tap
                    If CTRatioI(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTRatioI(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTRatioI(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTRatioI(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTRatioI(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Same counting and tap joining as the current ratio branch, applied to burden
            ' results.
            If coll(i).GetType Is CTbss.GetType Then
                CTbss = DirectCast(coll(i), struct_CT_BURDEN())
                totMeasures = CTbss.Length
                Tap(0) = Messages(290)
                For j = 0 To CTbss.Length - 1
                    Tap(1) = Tap(1) & IIf(j = 0, "", ",") & CTbss(j).Tap
                    If CTbss(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTbss(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTbss(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTbss(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTbss(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Same pattern again: total is the array length and taps are joined for every element.
            If coll(i).GetType Is CTExc.GetType Then
                CTExc = DirectCast(coll(i), struct_CT_EXCITATION())
                totMeasures = CTExc.Length
                Tap(0) = Messages(291)
                For j = 0 To CTExc.Length - 1
                    Tap(1) = Tap(1) & IIf(j = 0, "", ",") & CTExc(j).Tap
                    If CTExc(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTExc(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTExc(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTExc(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTExc(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            If coll(i).GetType Is CTWind.GetType Then
                CTWind = DirectCast(coll(i), struct_CT_WINDING())
                totMeasures = CTWind.Length
                Tap(0) = Messages(292)
                For j = 0 To CTWind.Length - 1
                    ' When called for a PT object the tap text is cleared on every pass, so it
                    ' ends empty; otherwise taps are joined as in the other CT branches.
                    Select Case CallingObject
                        Case OBJECT_TYPE.PT_
                            Tap(1) = ""
                        Case Else
                            Tap(1) = Tap(1) & IIf(j = 0, "", ",") & CTWind(j).Tap
                    End Select
                    If CTWind(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTWind(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTWind(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTWind(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTWind(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Withstand results carry no tap text; the single-case Select below acts like an If,
            ' so measures not executed are simply skipped.
            If coll(i).GetType Is CTWith.GetType Then
                CTWith = DirectCast(coll(i), struct_CT_WITHSTAND())
                totMeasures = CTWith.Length
                Tap(0) = Messages(293)
                For j = 0 To CTWith.Length - 1
                    Tap(1) = ""
                    ' Any execution value other than EXECUTED_ falls through without touching a
                    ' counter.
                    Select Case CTWith(j).Evaluation.execution
                        Case EXECUTION_.EXECUTED_
                            Executed += 1
                            PassedMeasures += IIf(CTWith(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(CTWith(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(CTWith(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(CTWith(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End Select
                Next
            End If

            ' Same single-case Select pattern as the withstand branch, with its own Messages
            ' caption.
            If coll(i).GetType Is CTALF.GetType Then
                CTALF = DirectCast(coll(i), struct_CT_ALF())
                totMeasures = CTALF.Length
                Tap(0) = Messages(533)
                For j = 0 To CTALF.Length - 1
                    Tap(1) = ""
                    Select Case CTALF(j).Evaluation.execution
                        Case EXECUTION_.EXECUTED_
                            Executed += 1
                            PassedMeasures += IIf(CTALF(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(CTALF(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(CTALF(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(CTALF(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End Select
                Next
            End If

            If coll(i).GetType Is CTPolarity.GetType Then
                CTPolarity = DirectCast(coll(i), struct_POLARITY())

                ' Here the total is the sum of the test point counts, not the number of array
                ' elements. For example, three elements holding 2, Nothing and 4 test points give
                ' a total of 6.
                totMeasures = 0
                Tap(0) = Messages(294)
                For k = 0 To CTPolarity.Length - 1
                    ' An element without test points adds nothing to the total and is skipped.
                    If CTPolarity(k).TestPoints Is Nothing Then Continue For

                    totMeasures = totMeasures + CTPolarity(k).TestPoints.Length
                    For j = 0 To CTPolarity(k).TestPoints.Length - 1
                        ' Polarity test points keep their state in a field named Evaluate rather
                        ' than Evaluation.
                        If CTPolarity(k).TestPoints(j).Evaluate.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(CTPolarity(k).TestPoints(j).Evaluate.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(CTPolarity(k).TestPoints(j).Evaluate.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(CTPolarity(k).TestPoints(j).Evaluate.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(CTPolarity(k).TestPoints(j).Evaluate.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            If coll(i).GetType Is CTRatioV.GetType Then
                CTRatioV = DirectCast(coll(i), struct_CT_RATIOV())
                totMeasures = CTRatioV.Length
                Tap(0) = Messages(295)
                For j = 0 To CTRatioV.Length - 1
                    Tap(1) = Tap(1) & IIf(j = 0, "", ",") & CTRatioV(j).Tap
                    If CTRatioV(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTRatioV(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTRatioV(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTRatioV(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTRatioV(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Rogowski results carry no tap text; total equals the array length.
            If coll(i).GetType Is CTRogowski.GetType Then
                CTRogowski = DirectCast(coll(i), struct_CT_ROGOWSKI())
                totMeasures = CTRogowski.Length
                Tap(0) = Messages(296)
                For j = 0 To CTRogowski.Length - 1
                    Tap(1) = ""
                    If CTRogowski(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTRogowski(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTRogowski(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTRogowski(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTRogowski(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Low power results follow the same one-level pattern with no tap text.
            If coll(i).GetType Is CTLowPower.GetType Then
                CTLowPower = DirectCast(coll(i), struct_CT_LOWPOWER())
                totMeasures = CTLowPower.Length
                Tap(0) = Messages(297)
                For j = 0 To CTLowPower.Length - 1
                    Tap(1) = ""
                    If CTLowPower(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTLowPower(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTLowPower(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTLowPower(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTLowPower(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Total equals the array length; the caption comes from the same Messages entry used
            ' for the VT IEC9 branch, so both kinds show the same caption.
            If coll(i).GetType Is CTRatioIEC9.GetType Then
                CTRatioIEC9 = DirectCast(coll(i), struct_CT_IEC9())
                totMeasures = CTRatioIEC9.Length
                Tap(0) = Messages(400)
                For j = 0 To CTRatioIEC9.Length - 1
                    Tap(1) = ""
                    If CTRatioIEC9(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(CTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(CTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(CTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(CTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Tap(1) is cleared once before the loop here, since this branch never adds tap text.
            If coll(i).GetType Is TanDeltaAuto.GetType Then
                TanDeltaAuto = DirectCast(coll(i), struct_TANDELTAAUTO())

                totMeasures = 0
                Tap(0) = Messages(298)
                Tap(1) = ""
                For k = 0 To TanDeltaAuto.Length - 1
                    If TanDeltaAuto(k).Tests Is Nothing Then Continue For

                    ' The total is the sum of each element's Tests length; elements whose Tests is
                    ' Nothing add nothing.
                    totMeasures = totMeasures + TanDeltaAuto(k).Tests.Length
                    For j = 0 To TanDeltaAuto(k).Tests.Length - 1
                        If TanDeltaAuto(k).Tests(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(TanDeltaAuto(k).Tests(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(TanDeltaAuto(k).Tests(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(TanDeltaAuto(k).Tests(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(TanDeltaAuto(k).Tests(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            If coll(i).GetType Is VTRatio.GetType Then
                ' The ratio type of element 0 alone decides which branch and caption the whole
                ' array gets, so the array must have at least one element here.
                If DirectCast(coll(i), struct_VT_RATIO())(0).RatioType = CommonEnums.RATIO_TYPE.RATIOV_ Then
                    VTRatio = DirectCast(coll(i), struct_VT_RATIO())
                    totMeasures = VTRatio.Length
                    Tap(0) = Messages(299)
                    For j = 0 To VTRatio.Length - 1
                        Tap(1) = ""
                        If VTRatio(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(VTRatio(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(VTRatio(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(VTRatio(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(VTRatio(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Else
                    ' Any ratio type other than RATIOV_ is stored into VTRatioElectronics and
                    ' shown with a different caption, with the same counting.
                    VTRatioElectronics = DirectCast(coll(i), struct_VT_RATIO())
                    totMeasures = VTRatioElectronics.Length
                    Tap(0) = Messages(300)
                    For j = 0 To VTRatioElectronics.Length - 1
                        Tap(1) = ""
                        If VTRatioElectronics(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(VTRatioElectronics(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(VTRatioElectronics(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(VTRatioElectronics(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(VTRatioElectronics(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                End If
            End If

            ' VT IEC9 results: total equals the array length and no taps are shown.
            If coll(i).GetType Is VTRatioIEC9.GetType Then
                VTRatioIEC9 = DirectCast(coll(i), struct_VT_IEC9())
                totMeasures = VTRatioIEC9.Length
                Tap(0) = Messages(400)
                For j = 0 To VTRatioIEC9.Length - 1
                    Tap(1) = ""
                    If VTRatioIEC9(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(VTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(VTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(VTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(VTRatioIEC9(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' VT burden results follow the same one-level pattern.
            If coll(i).GetType Is VTBurden.GetType Then
                VTBurden = DirectCast(coll(i), struct_VT_BURDEN())
                totMeasures = VTBurden.Length
                Tap(0) = Messages(301)
                For j = 0 To VTBurden.Length - 1
                    Tap(1) = ""
                    If VTBurden(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(VTBurden(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(VTBurden(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(VTBurden(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(VTBurden(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            If coll(i).GetType Is PTRatio.GetType Then
                PTRatio = DirectCast(coll(i), struct_PT_RATIO())

                ' PT ratio totals sum the Measures length of each element, skipping elements whose
                ' Measures is Nothing.
                totMeasures = 0
                Tap(0) = Messages(302)
                For k = 0 To PTRatio.Length - 1
                    Tap(1) = ""
                    If PTRatio(k).Measures Is Nothing Then Continue For

                    totMeasures = totMeasures + PTRatio(k).Measures.Length
                    For j = 0 To PTRatio(k).Measures.Length - 1
                        If PTRatio(k).Measures(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(PTRatio(k).Measures(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(PTRatio(k).Measures(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(PTRatio(k).Measures(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(PTRatio(k).Measures(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            ' Same nested pattern as PT ratio; its measures keep their state in the Evaluate
            ' field.
            If coll(i).GetType Is PTWindingAuto.GetType Then
                PTWindingAuto = DirectCast(coll(i), struct_PT_WINDINGAUTO())

                totMeasures = 0
                Tap(0) = Messages(303)
                For k = 0 To PTWindingAuto.Length - 1
                    Tap(1) = ""
                    If PTWindingAuto(k).Measures Is Nothing Then Continue For

                    totMeasures = totMeasures + PTWindingAuto(k).Measures.Length
                    For j = 0 To PTWindingAuto(k).Measures.Length - 1
                        If PTWindingAuto(k).Measures(j).Evaluate.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(PTWindingAuto(k).Measures(j).Evaluate.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(PTWindingAuto(k).Measures(j).Evaluate.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(PTWindingAuto(k).Measures(j).Evaluate.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(PTWindingAuto(k).Measures(j).Evaluate.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            If coll(i).GetType Is PTShortZ.GetType Then
                PTShortZ = DirectCast(coll(i), struct_PT_SHORTZ())

                totMeasures = 0
                Tap(0) = Messages(304)
                ' Short impedance elements hold two measure arrays, Measures and CalcMeasures, and
                ' both add to the total and the counters.
                For k = 0 To PTShortZ.Length - 1
                    Tap(1) = ""
                    If PTShortZ(k).Measures Is Nothing Then Continue For

                    totMeasures = totMeasures + PTShortZ(k).Measures.Length
                    For j = 0 To PTShortZ(k).Measures.Length - 1
                        If PTShortZ(k).Measures(j).evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(PTShortZ(k).Measures(j).evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(PTShortZ(k).Measures(j).evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(PTShortZ(k).Measures(j).evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(PTShortZ(k).Measures(j).evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next

                    ' The Continue For above, taken when Measures is Nothing, also skips
                    ' CalcMeasures of that element. If only CalcMeasures is Nothing, the plain
                    ' measures still count. For example, 3 measures plus 2 calculated ones give a
                    ' total of 5.
                    If PTShortZ(k).CalcMeasures Is Nothing Then Continue For

                    totMeasures = totMeasures + PTShortZ(k).CalcMeasures.Length
                    For j = 0 To PTShortZ(k).CalcMeasures.Length - 1
                        If PTShortZ(k).CalcMeasures(j).evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(PTShortZ(k).CalcMeasures(j).evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(PTShortZ(k).CalcMeasures(j).evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(PTShortZ(k).CalcMeasures(j).evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(PTShortZ(k).CalcMeasures(j).evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            ' No-load current totals sum each element's Measures length, skipping elements whose
            ' Measures is Nothing.
            If coll(i).GetType Is PTNoLoadI.GetType Then
                PTNoLoadI = DirectCast(coll(i), struct_PT_NOLOADI())

                totMeasures = 0
                Tap(0) = Messages(305)
                For k = 0 To PTNoLoadI.Length - 1
                    Tap(1) = ""
                    If PTNoLoadI(k).Measures Is Nothing Then Continue For

                    totMeasures = totMeasures + PTNoLoadI(k).Measures.Length
                    For j = 0 To PTNoLoadI(k).Measures.Length - 1
                        If PTNoLoadI(k).Measures(j).evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(PTNoLoadI(k).Measures(j).evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(PTNoLoadI(k).Measures(j).evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(PTNoLoadI(k).Measures(j).evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(PTNoLoadI(k).Measures(j).evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            If coll(i).GetType Is PTDemagnetizer.GetType Then
                PTDemagnetizer = DirectCast(coll(i), struct_PT_DEMAGNETIZER())
                totMeasures = 0
                Tap(0) = Messages(432)
                ' Each element counts as one measure, so the total ends equal to the array length.
                For j = 0 To PTDemagnetizer.Length - 1
                    Tap(1) = ""
                    totMeasures = totMeasures + 1
                    If PTDemagnetizer(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(PTDemagnetizer(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(PTDemagnetizer(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(PTDemagnetizer(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(PTDemagnetizer(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Same per-element counting as the demagnetizer branch: one measure per element.
            If coll(i).GetType Is PTVectorGroup.GetType Then
                PTVectorGroup = DirectCast(coll(i), struct_PT_VECTORGROUP())
                totMeasures = 0
                Tap(0) = Messages(534)
                For j = 0 To PTVectorGroup.Length - 1
                    Tap(1) = ""
                    totMeasures = totMeasures + 1
                    If PTVectorGroup(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(PTVectorGroup(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(PTVectorGroup(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(PTVectorGroup(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(PTVectorGroup(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            If coll(i).GetType Is PTMagneticUnbalance.GetType Then
                PTMagneticUnbalance = DirectCast(coll(i), struct_PT_MAGNETICUNBALANCE())
                totMeasures = 0
                ' This caption is a fixed literal rather than an entry from the Messages table.
                Tap(0) = "Magnetic Unbalance"
                For j = 0 To PTMagneticUnbalance.Length - 1
                    Tap(1) = ""
                    If PTMagneticUnbalance(j).Measures Is Nothing Then Continue For

                    totMeasures = totMeasures + PTMagneticUnbalance(j).Measures.Length
                    For k = 0 To PTMagneticUnbalance(j).Measures.Length - 1
                        ' A measure counts as executed only when both of its execution states are
                        ' EXECUTED_. VB's And evaluates both sides. A measure with only one
                        ' executed state adds to the total but not to Executed, which makes the
                        ' status partial.
                        If PTMagneticUnbalance(j).Measures(k).execution1.execution = EXECUTION_.EXECUTED_ And _
                           PTMagneticUnbalance(j).Measures(k).execution2.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            ' The evaluation result comes from a separate evaluation field, not
                            ' from either execution state.
                            PassedMeasures += IIf(PTMagneticUnbalance(j).Measures(k).evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(PTMagneticUnbalance(j).Measures(k).evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(PTMagneticUnbalance(j).Measures(k).evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(PTMagneticUnbalance(j).Measures(k).evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            ' Resistance results follow the one-level pattern: total equals the array length.
            If coll(i).GetType Is RESresistance.GetType Then
                RESresistance = DirectCast(coll(i), struct_RESISTANCE())
                totMeasures = RESresistance.Length
                Tap(0) = Messages(306)
                For j = 0 To RESresistance.Length - 1
                    Tap(1) = ""
                    If RESresistance(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(RESresistance(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(RESresistance(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(RESresistance(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(RESresistance(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Soil resistivity results use the same one-level counting.
            If coll(i).GetType Is GGSoil.GetType Then
                GGSoil = DirectCast(coll(i), struct_GGSOIL_RESISTIVITY())
                totMeasures = GGSoil.Length
                Tap(0) = Messages(377)
                For j = 0 To GGSoil.Length - 1
                    Tap(1) = ""
                    If GGSoil(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(GGSoil(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(GGSoil(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(GGSoil(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(GGSoil(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Earth resistance results use the same one-level counting.
            If coll(i).GetType Is GGEarth.GetType Then
                GGEarth = DirectCast(coll(i), struct_GGEARTH_RESISTANCE())
                totMeasures = GGEarth.Length
                Tap(0) = Messages(371)
                For j = 0 To GGEarth.Length - 1
                    Tap(1) = ""
                    If GGEarth(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(GGEarth(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(GGEarth(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(GGEarth(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(GGEarth(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            ' Step and touch results use the same one-level counting.
            If coll(i).GetType Is GGStepAndTouch.GetType Then
                GGStepAndTouch = DirectCast(coll(i), struct_STEPANDTOUCH())
                totMeasures = GGStepAndTouch.Length
                Tap(0) = Messages(399)
                For j = 0 To GGStepAndTouch.Length - 1
                    Tap(1) = ""
                    If GGStepAndTouch(j).Evaluation.execution = EXECUTION_.EXECUTED_ Then
                        Executed += 1
                        PassedMeasures += IIf(GGStepAndTouch(j).Evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                        MiddleMeasures += IIf(GGStepAndTouch(j).Evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                        FailedMeasures += IIf(GGStepAndTouch(j).Evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                        UndeterminedMeasures += IIf(GGStepAndTouch(j).Evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                    End If
                Next
            End If

            If coll(i).GetType Is GGLineImpedance.GetType Then
                GGLineImpedance = DirectCast(coll(i), struct_LINEIMPEDANCE())
                totMeasures = 0
                Tap(0) = Messages(526)
                ' The outer index is j and the inner index is k here, the reverse of the other
                ' nested branches; the total sums each element's Measures length.
                For j = 0 To GGLineImpedance.Length - 1
                    Tap(1) = ""
                    If GGLineImpedance(j).Measures Is Nothing Then Continue For

                    totMeasures = totMeasures + GGLineImpedance(j).Measures.Length
                    For k = 0 To GGLineImpedance(j).Measures.Length - 1
                        If GGLineImpedance(j).Measures(k).evaluation.execution = EXECUTION_.EXECUTED_ Then
                            Executed += 1
                            PassedMeasures += IIf(GGLineImpedance(j).Measures(k).evaluation.evaluated = EVALUATED_.OK_, 1, 0)
                            MiddleMeasures += IIf(GGLineImpedance(j).Measures(k).evaluation.evaluated = EVALUATED_.MIDDLE_, 1, 0)
                            FailedMeasures += IIf(GGLineImpedance(j).Measures(k).evaluation.evaluated = EVALUATED_.KO_, 1, 0)
                            UndeterminedMeasures += IIf(GGLineImpedance(j).Measures(k).evaluation.evaluated = EVALUATED_.UNDETERMINED_, 1, 0)
                        End If
                    Next
                Next
            End If

            ' The joined tap text is first reworked by SetExecutedTaps using the comma separator.
            ' The decoded column is then built from that reworked text with the database, so this
            ' order must be kept.
            Tap(1) = SetExecutedTaps(Tap(1), ",")
            Tap(2) = DecodeExecutedTaps(Tap(1), database)
            
            ' The zero case is tested first, so an element with no measures at all (total 0,
            ' executed 0) is shown as not executed. For example, 5 measures with 3 executed give
            ' PARTIAL_, and 5 of 5 give EXECUTED_.
            Select Case Executed
                Case Is = 0
                    Tap(3) = CStr(TEST_STATUS_TYPE.NO_EXECUTION_)
                Case Is = totMeasures
                    Tap(3) = CStr(TEST_STATUS_TYPE.EXECUTED_)
                Case Else
                    Tap(3) = CStr(TEST_STATUS_TYPE.PARTIAL_)

            End Select

            ' Select Case True takes the first true case, so undetermined outranks failed, and
            ' failed outranks middle. For example, 4 executed measures with one KO_ and one
            ' UNDETERMINED_ give NOTAVAL_. Only when none of the three counts is above zero does
            ' the PASS_ set above remain.
            If Executed > 0 Then
                Tap(4) = CStr(TEST_RESULT_TYPE.PASS_)
                Select Case True
                    Case UndeterminedMeasures > 0
                        Tap(4) = CStr(TEST_RESULT_TYPE.NOTAVAL_)
                    Case FailedMeasures > 0
                        Tap(4) = CStr(TEST_RESULT_TYPE.FAIL_)
                    Case MiddleMeasures > 0
                        Tap(4) = CStr(TEST_RESULT_TYPE.LIMIT_)
                End Select
            Else
                ' With nothing executed there is no result to show, whatever the total.
                Tap(4) = CStr(TEST_RESULT_TYPE.NOTAVAL_)
            End If

            ' imgExecuted is indexed by status: 0 executed, 1 not executed, 2 partial. The
            ' comparison is between strings made from the enum values.
            Select Case Tap(3)
                Case CStr(TEST_STATUS_TYPE.EXECUTED_)
                    src1 = New Bitmap(imgExecuted.Images(0))
                Case CStr(TEST_STATUS_TYPE.NO_EXECUTION_)
                    src1 = New Bitmap(imgExecuted.Images(1))
                Case CStr(TEST_STATUS_TYPE.PARTIAL_)
                    src1 = New Bitmap(imgExecuted.Images(2))
            End Select

            ' imgPassFail is indexed by result: 0 not available, 1 pass, 2 limit, 3 fail.
            Select Case Tap(4)
                Case CStr(TEST_RESULT_TYPE.NOTAVAL_)
                    src2 = New Bitmap(imgPassFail.Images(0))
                Case CStr(TEST_RESULT_TYPE.PASS_)
                    src2 = New Bitmap(imgPassFail.Images(1))
                Case CStr(TEST_RESULT_TYPE.LIMIT_)
                    src2 = New Bitmap(imgPassFail.Images(2))
                Case CStr(TEST_RESULT_TYPE.FAIL_)
                    src2 = New Bitmap(imgPassFail.Images(3))
            End Select

            ' The grid needs at least six columns in this order: row number, caption, taps,
            ' decoded taps, status image, result image.
            griTestplan.Rows.Add(i + 1, Tap(0), Tap(1), Tap(2), src1, src2)
        Next i


        ' The normal path jumps over the handler so err_ only runs after an error.
        GoTo exit_
err_:
        ' GestError's return code picks the recovery: 1 retries the failing statement and 2
        ' continues with the statement after it. 0 leaves through exit_, and so does any other
        ' value, because control falls out of the Select into exit_.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                GoTo exit_
        End Select
exit_:
        ' Removes the item at position Count, which pairs with the Add made on entry.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    


End Module
End Namespace
