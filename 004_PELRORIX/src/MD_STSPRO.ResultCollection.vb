Option Compare Text

Imports System.Data.SqlClient
Imports STSPRO.MGRCABLE


Partial Public Module MD_STSPRO


    ''' <summary>
    ''' Load the database results, in test plan order, into a collection.
    ''' </summary>
    ''' <param name="mydb">The database class.</param>
    ''' <param name="coll">The output collection of result arrays.</param>
    ''' <returns>Returns true if the load is successful.</returns>
    Public Function LoadDBInCollection(ByVal mydb As STSPrint.MDDatabase.structDatabase, ByRef coll As List(Of Object)) As Boolean
        ' found is a one-slot Integer array that the Try sets up before any loading starts.
        Dim found() As Integer
        ' idx is the plan-entry index in all five plan loops and the row index in the generic
        ' copies at the end. Every For assigns it afresh, so no value carries over from one loop
        ' to the next.
        Dim idx As Integer
        ' i steps through the keys of the current plan entry in stored order, and that order
        ' decides where each matched row lands.
        Dim i As Integer
        ' j steps through the stored rows of the current result kind from index zero, so when
        ' several rows share a key, the lowest index is found first.
        Dim j As Integer
        ' retval starts as False, the Boolean default.
        Dim retval As Boolean
        ' r is the write position in the array for the current plan entry, and it equals the
        ' number of that entry's keys matched so far.
        Dim r As Integer

        ' Any exception ends in the Catch and the function returns False. That includes a Nothing
        ' coll and a plan entry whose OrdinalKey array is Nothing.
        Try

            ' ReDim gives found a single slot at index zero.
            ReDim found(0)
            ' idx has not been assigned yet, so it holds the Integer default of zero and this
            ' writes found(0).
            found(idx) = -1

            ' The list is emptied before loading, so arrays from an earlier load are never mixed
            ' in. If a later step throws, the list keeps the arrays already added, even though the
            ' function returns False.
            coll.Clear()
            r = 0
            ' Plans are walked in a fixed order: CT, PT, VT, CB, then GG. The list therefore holds
            ' CT arrays first and grounding grid arrays last, and within each group the arrays
            ' follow plan order. A Nothing plan adds nothing.
            If (mydb.CT_TestPlan IsNot Nothing) Then
                ' Example: a CT plan of three entries typed burden, a type with no Case, and
                ' polarity adds two arrays, at list positions 0 and 1. A zero-length plan makes
                ' this loop run zero times, because the upper bound is then -1.
                For idx = 0 To mydb.CT_TestPlan.Length - 1
                    ' r is the next free slot in the array for this plan entry and counts only its
                    ' matches. It must restart at zero for every entry, or the writes would run
                    ' past the end of the newly sized array.
                    r = 0
                    ' A test type with no Case below adds nothing. The list can therefore hold
                    ' fewer arrays than the plan has entries.
                    Select Case (mydb.CT_TestPlan(idx).testtype)
                        ' Select Case compares testtype with each Case value from the top and runs
                        ' the first block that equals it, so one plan entry adds at most one
                        ' array.
                        Case STSPrint.structures.MODULE_ID.CT_BURDEN
                            ' With no stored rows of this kind, the plan entry is skipped and no
                            ' array is added, not even an empty one. From then on, list positions
                            ' no longer line up with plan indices.
                            If (mydb.CT_BurdenSS Is Nothing) Then
                                ' Continue For leaves the Select and moves to the next idx, so
                                ' coll.Add below is not reached for this entry.
                                Continue For
                            End If

                            ' The array is sized to the plan's key count, not to the number of
                            ' matches. Matched rows are packed at the front in key order, and each
                            ' key with no row leaves a default slot at the end. Example: keys 5,
                            ' 7, 9 with rows only for 5 and 9 give [row 5, row 9, empty]. An empty
                            ' key list gives an empty array, and that array is still added.
                            Dim burden(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_BURDEN
                            ' When CT_BurdenSS is empty rather than Nothing, the inner loop runs
                            ' zero times for every key, so the array keeps only default slots and
                            ' is still added.
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                ' This is a linear search, so the cost for each plan entry is key
                                ' count times row count.
                                For j = 0 To mydb.CT_BurdenSS.Length - 1
                                    ' If OrdinalKey is a string, Option Compare Text makes this
                                    ' match ignore case.
                                    If (mydb.CT_BurdenSS(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        ' The slot receives the value returned by the row's Clone
                                        ' method. r stays within the array because at most one row
                                        ' is taken per key, so after k keys r is at most k.
                                        burden(r) = mydb.CT_BurdenSS(j).Clone
                                        ' After the key loop, r equals the number of keys that
                                        ' found a row. Example: five keys with three matches leave
                                        ' r = 3, so slots 0 to 2 are filled and slots 3 and 4 keep
                                        ' default values.
                                        r += 1
                                        ' Only the first row with a matching key is taken, and
                                        ' later rows with the same key are ignored. A key listed
                                        ' twice in the plan copies that same row into two slots.
                                        Exit For
                                    End If
                                Next j
                            Next i
                            ' Each list entry is a bare typed array with no test type stored
                            ' beside it. Several plan entries of the same type each add their own
                            ' array.
                            coll.Add(burden)

                        ' CT_RATIOI entries pair with the CT_RatioI rows and produce a
                        ' struct_CT_RATIOI array, by the same steps as the burden case above.
                        Case STSPrint.structures.MODULE_ID.CT_RATIOI
                            ' A Nothing CT_RatioI skips only this plan entry. Entries of other
                            ' types later in the same plan still load.
                            If (mydb.CT_RatioI Is Nothing) Then
                                Continue For
                            End If

                            ' The array is sized by this entry's key count even if CT_RatioI has
                            ' fewer rows than keys. Example: four keys against two stored rows
                            ' give at most two filled slots and at least two default slots.
                            Dim ratio(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_RATIOI
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_RatioI.Length - 1
                                    ' A row is read into the array only when its OrdinalKey equals
                                    ' one of this entry's keys. Rows with keys the entry does not
                                    ' list are never placed here.
                                    If (mydb.CT_RatioI(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        ratio(r) = mydb.CT_RatioI(j).Clone
                                        r += 1
                                        ' Exit For ends only the innermost loop, the search over
                                        ' j. The i loop then goes on to the next key.
                                        Exit For
                                    End If
                                Next j
                            Next i
                            ' This array is added even when no key matched, as long as CT_RatioI
                            ' is not Nothing.
                            coll.Add(ratio)

                        ' CT_RATIOV entries read the CT_RatioV rows into struct_CT_RATIOV arrays.
                        Case STSPrint.structures.MODULE_ID.CT_RATIOV
                            If (mydb.CT_RatioV Is Nothing) Then
                                Continue For
                            End If

                            ' The local name ratio is also declared in the CT_RATIOI block. Each
                            ' Case block is its own scope for Dim, so the two declarations are
                            ' separate arrays and do not clash.
                            Dim ratio(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_RATIOV
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_RatioV.Length - 1
                                    If (mydb.CT_RatioV(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        ratio(r) = mydb.CT_RatioV(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(ratio)

                        ' CT_EXCITATION entries pair with the CT_Excitation rows and
                        ' struct_CT_EXCITATION arrays.
                        Case STSPrint.structures.MODULE_ID.CT_EXCITATION
                            If (mydb.CT_Excitation Is Nothing) Then
                                ' Continue For here targets the For idx loop, the innermost For
                                ' around this line, not the key or row loops further down.
                                Continue For
                            End If

                            ' Example: one key whose matching row sits at index 4 of CT_Excitation
                            ' makes j run from 0 to 4. Slot 0 gets that row, and r ends at 1.
                            Dim excitation(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_EXCITATION
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_Excitation.Length - 1
                                    If (mydb.CT_Excitation(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        excitation(r) = mydb.CT_Excitation(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(excitation)

                        ' Manual measure arrays from the CT, PT, VT, CB and GG plans and from the
                        ' generic fallback all use struct_MANMEASURE. Only their place in the list
                        ' tells them apart.
                        Case STSPrint.structures.MODULE_ID.CT_MANUAL_MEASURE
                            ' CT manual measure entries read CT_Man_Measure. The PT, VT, CB and GG
                            ' plans each read their own manual measure field, and none of them
                            ' reads this one.
                            If (mydb.CT_Man_Measure Is Nothing) Then
                                Continue For
                            End If

                            Dim manual(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_MANMEASURE
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_Man_Measure.Length - 1
                                    If (mydb.CT_Man_Measure(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        manual(r) = mydb.CT_Man_Measure(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            ' The manual array goes into the list at its plan position among the
                            ' CT arrays, ahead of every PT, VT, CB or GG array.
                            coll.Add(manual)

                        ' CT and VT polarity arrays share struct_POLARITY, so their element type
                        ' alone does not show which plan they came from.
                        Case STSPrint.structures.MODULE_ID.CT_POLARITY
                            ' CT_Polarity is the source here. VT_Polarity is read only by the VT
                            ' plan further down.
                            If (mydb.CT_Polarity Is Nothing) Then
                                Continue For
                            End If

                            Dim polarity(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_POLARITY
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                ' Rows are matched per plan entry, so a row whose key is listed by
                                ' two CT polarity entries is placed in both of their arrays.
                                For j = 0 To mydb.CT_Polarity.Length - 1
                                    If (mydb.CT_Polarity(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        polarity(r) = mydb.CT_Polarity(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(polarity)

                        ' CT_LOWPOWER entries read CT_LowPower rows into struct_CT_LOWPOWER
                        ' arrays.
                        Case STSPrint.structures.MODULE_ID.CT_LOWPOWER
                            If (mydb.CT_LowPower Is Nothing) Then
                                Continue For
                            End If

                            Dim lowpower(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_LOWPOWER
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_LowPower.Length - 1
                                    If (mydb.CT_LowPower(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        lowpower(r) = mydb.CT_LowPower(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(lowpower)

                        ' CT_ROGOWSKI entries read CT_Rogowski rows into struct_CT_ROGOWSKI
                        ' arrays.
                        Case STSPrint.structures.MODULE_ID.CT_ROGOWSKI
                            If (mydb.CT_Rogowski Is Nothing) Then
                                Continue For
                            End If

                            Dim rogowski(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_ROGOWSKI
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_Rogowski.Length - 1
                                    If (mydb.CT_Rogowski(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        rogowski(r) = mydb.CT_Rogowski(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(rogowski)

                        ' CT_ALF entries read the CT_ALF rows into struct_CT_ALF arrays.
                        Case STSPrint.structures.MODULE_ID.CT_ALF
                            If (mydb.CT_ALF Is Nothing) Then
                                Continue For
                            End If

                            Dim Alf(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_ALF
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_ALF.Length - 1
                                    If (mydb.CT_ALF(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        Alf(r) = mydb.CT_ALF(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(Alf)

                        ' Tan delta arrays from the CT, PT, VT and CB plans and from the fallback
                        ' all use struct_TANDELTAAUTO.
                        Case STSPrint.structures.MODULE_ID.CT_TAN_DELTAAUTO
                            ' CT_TAN_DELTAAUTO is the only tan delta source read in the CT block.
                            ' The PT, VT and CB plans each read their own tan delta field.
                            If (mydb.CT_TAN_DELTAAUTO Is Nothing) Then
                                Continue For
                            End If

                            Dim tandeltaAUTO(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_TANDELTAAUTO
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_TAN_DELTAAUTO.Length - 1
                                    If (mydb.CT_TAN_DELTAAUTO(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        tandeltaAUTO(r) = mydb.CT_TAN_DELTAAUTO(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(tandeltaAUTO)

                        ' CT_WITHSTAND entries read CT_Withstand rows.
                        Case STSPrint.structures.MODULE_ID.CT_WITHSTAND
                            If (mydb.CT_Withstand Is Nothing) Then
                                Continue For
                            End If

                            Dim withstand(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_WITHSTAND
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_Withstand.Length - 1
                                    If (mydb.CT_Withstand(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        ' Example: if CT_Withstand holds rows with key 8 at
                                        ' indices 1 and 6, the search stops at index 1, and the
                                        ' row at index 6 is not placed.
                                        withstand(r) = mydb.CT_Withstand(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(withstand)

                        ' CT_WINDING entries read CT_Winding rows into struct_CT_WINDING arrays.
                        Case STSPrint.structures.MODULE_ID.CT_WINDING
                            If (mydb.CT_Winding Is Nothing) Then
                                Continue For
                            End If

                            Dim winding(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_WINDING
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_Winding.Length - 1
                                    If (mydb.CT_Winding(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        winding(r) = mydb.CT_Winding(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(winding)
                        ' IEC9 is the last CT case. Any other testtype in the CT plan, including a
                        ' PT, VT, CB or GG module value, matches no Case and adds nothing.
                        Case STSPrint.structures.MODULE_ID.CT_IEC9
                            If (mydb.CT_IEC9 Is Nothing) Then
                                Continue For
                            End If

                            Dim iec9(mydb.CT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_IEC9
                            For i = 0 To mydb.CT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CT_IEC9.Length - 1
                                    If (mydb.CT_IEC9(j).OrdinalKey = mydb.CT_TestPlan(idx).OrdinalKey(i)) Then
                                        iec9(r) = mydb.CT_IEC9(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            ' Once the CT loop ends, coll holds only CT arrays, and every later
                            ' Add appends after them.
                            coll.Add(iec9)

                    End Select
                Next idx
            End If

            ' PT arrays always follow every CT array. The matching rules are the same as above:
            ' one array per handled plan entry, sized by key count, holding the first matching row
            ' for each key.
            If (mydb.PT_TestPlan IsNot Nothing) Then
                ' Example of how positions shift: a CT plan of [burden, ratioI] and a PT plan of
                ' [shortz] give list positions 0, 1 and 2. If CT_RatioI is Nothing, the shortz
                ' array moves to position 1.
                For idx = 0 To mydb.PT_TestPlan.Length - 1
                    ' r is reset so that each PT plan entry fills its own array from slot zero.
                    r = 0
                    ' Only PT Case values are listed, so CT or VT module values placed in the PT
                    ' plan add nothing.
                    Select Case (mydb.PT_TestPlan(idx).testtype)
                        ' The PT_RATIO_LOW case value pairs with the PT_RatioTap rows and the
                        ' struct_PT_RATIO element type.
                        Case STSPrint.structures.MODULE_ID.PT_RATIO_LOW
                            ' A Nothing PT_RatioTap skips this entry only. Later PT entries still
                            ' run, each starting with r at zero.
                            If (mydb.PT_RatioTap Is Nothing) Then
                                Continue For
                            End If

                            ' idx here indexes PT_TestPlan only, so the size comes from this PT
                            ' entry's key list and has no tie to the CT entry that had the same
                            ' index.
                            Dim ratio(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_PT_RATIO
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_RatioTap.Length - 1
                                    ' The key comparison is the same as in the CT cases, so the
                                    ' same text-compare rule applies to PT keys.
                                    If (mydb.PT_RatioTap(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        ratio(r) = mydb.PT_RatioTap(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(ratio)

                        ' PT_VECTORGROUP entries read PT_VectorGroup rows into
                        ' struct_PT_VECTORGROUP arrays.
                        Case STSPrint.structures.MODULE_ID.PT_VECTORGROUP
                            If (mydb.PT_VectorGroup Is Nothing) Then
                                Continue For
                            End If

                            Dim vector(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_PT_VECTORGROUP
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_VectorGroup.Length - 1
                                    If (mydb.PT_VectorGroup(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        vector(r) = mydb.PT_VectorGroup(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(vector)

                        ' PT_MAGNETICUNBALANCE entries read PT_MagneticUnbalance rows into
                        ' struct_PT_MAGNETICUNBALANCE arrays.
                        Case STSPrint.structures.MODULE_ID.PT_MAGNETICUNBALANCE
                            If (mydb.PT_MagneticUnbalance Is Nothing) Then
                                Continue For
                            End If

                            Dim magneticunbalance(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_PT_MAGNETICUNBALANCE
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_MagneticUnbalance.Length - 1
                                    If (mydb.PT_MagneticUnbalance(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        magneticunbalance(r) = mydb.PT_MagneticUnbalance(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(magneticunbalance)

                        ' PT_NOLOADI entries read PT_NoLoadI rows. The local array is named
                        ' noloadlow and holds struct_PT_NOLOADI elements.
                        Case STSPrint.structures.MODULE_ID.PT_NOLOADI
                            If (mydb.PT_NoLoadI Is Nothing) Then
                                Continue For
                            End If

                            Dim noloadlow(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_PT_NOLOADI
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_NoLoadI.Length - 1
                                    If (mydb.PT_NoLoadI(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        noloadlow(r) = mydb.PT_NoLoadI(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(noloadlow)

                        ' PT_SHORTZ entries read PT_ShortZ rows into struct_PT_SHORTZ arrays.
                        Case STSPrint.structures.MODULE_ID.PT_SHORTZ
                            If (mydb.PT_ShortZ Is Nothing) Then
                                Continue For
                            End If

                            ' Example: keys 1, 2 and 3 where only key 3 has a row put that row in
                            ' slot 0, not slot 2, because r counts matches rather than key
                            ' positions.
                            Dim shortz(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_PT_SHORTZ
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_ShortZ.Length - 1
                                    If (mydb.PT_ShortZ(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        shortz(r) = mydb.PT_ShortZ(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(shortz)

                        ' PT tan delta rows use struct_TANDELTAAUTO like the CT ones, so a PT tan
                        ' delta array is told from a CT one only by its position after all CT
                        ' arrays.
                        Case STSPrint.structures.MODULE_ID.PT_TAN_DELTAAUTO
                            If (mydb.PT_TAN_DELTAAUTO Is Nothing) Then
                                Continue For
                            End If

                            Dim tandeltaAUTO(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_TANDELTAAUTO
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_TAN_DELTAAUTO.Length - 1
                                    If (mydb.PT_TAN_DELTAAUTO(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        tandeltaAUTO(r) = mydb.PT_TAN_DELTAAUTO(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(tandeltaAUTO)

                        ' PT_WITHSTAND entries read PT_Withstand rows.
                        Case STSPrint.structures.MODULE_ID.PT_WITHSTAND
                            If (mydb.PT_Withstand Is Nothing) Then
                                Continue For
                            End If

                            ' PT withstand rows use the CT withstand element type, as VT withstand
                            ' rows do. The three withstand kinds differ only by position in the
                            ' list.
                            Dim withstand(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_WITHSTAND
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_Withstand.Length - 1
                                    If (mydb.PT_Withstand(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        withstand(r) = mydb.PT_Withstand(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(withstand)

                        ' PT_MANUAL_MEASURE entries read PT_Man_Measure rows into
                        ' struct_MANMEASURE arrays.
                        Case STSPrint.structures.MODULE_ID.PT_MANUAL_MEASURE
                            If (mydb.PT_Man_Measure Is Nothing) Then
                                Continue For
                            End If

                            Dim manual(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_MANMEASURE
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_Man_Measure.Length - 1
                                    If (mydb.PT_Man_Measure(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        manual(r) = mydb.PT_Man_Measure(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(manual)

                        ' PT_WINDING entries read PT_Winding rows.
                        Case STSPrint.structures.MODULE_ID.PT_WINDING
                            If (mydb.PT_Winding Is Nothing) Then
                                Continue For
                            End If

                            ' PT winding rows use the CT winding element type, so the element type
                            ' alone does not separate them from CT winding arrays.
                            Dim winding(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_WINDING
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_Winding.Length - 1
                                    If (mydb.PT_Winding(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        winding(r) = mydb.PT_Winding(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(winding)

                        ' PT_WINDINGAUTO entries read PT_WindingAuto rows into
                        ' struct_PT_WINDINGAUTO, an element type no other case in this function
                        ' uses.
                        Case STSPrint.structures.MODULE_ID.PT_WINDINGAUTO
                            If (mydb.PT_WindingAuto Is Nothing) Then
                                Continue For
                            End If

                            Dim windingauto(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_PT_WINDINGAUTO
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_WindingAuto.Length - 1
                                    If (mydb.PT_WindingAuto(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        windingauto(r) = mydb.PT_WindingAuto(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(windingauto)

                        ' Demagnetizer is the last PT case, and struct_PT_DEMAGNETIZER appears in
                        ' no other case.
                        Case STSPrint.structures.MODULE_ID.PT_DEMAGNETIZER
                            If (mydb.PT_Demagnetizer Is Nothing) Then
                                Continue For
                            End If

                            Dim demagnetizer(mydb.PT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_PT_DEMAGNETIZER
                            For i = 0 To mydb.PT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.PT_Demagnetizer.Length - 1
                                    If (mydb.PT_Demagnetizer(j).OrdinalKey = mydb.PT_TestPlan(idx).OrdinalKey(i)) Then
                                        demagnetizer(r) = mydb.PT_Demagnetizer(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            ' When the PT loop ends, the list holds every CT array followed by
                            ' every PT array.
                            coll.Add(demagnetizer)

                    End Select
                Next idx
            End If


            ' VT arrays come after all CT and PT arrays.
            If (mydb.VT_TestPlan IsNot Nothing) Then
                ' The VT loop reuses idx, starting it again at zero for the first VT plan entry.
                For idx = 0 To mydb.VT_TestPlan.Length - 1
                    ' r is reset so that each VT plan entry fills its own array from slot zero.
                    r = 0
                    ' Only VT Case values are listed here, so any other testtype in the VT plan
                    ' adds nothing.
                    Select Case (mydb.VT_TestPlan(idx).testtype)

                        ' VT_BURDEN entries read VT_Burden rows into struct_VT_BURDEN arrays. CT
                        ' burden entries read CT_BurdenSS into a different element type.
                        Case STSPrint.structures.MODULE_ID.VT_BURDEN
                            If (mydb.VT_Burden Is Nothing) Then
                                Continue For
                            End If

                            Dim VT_burden(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_VT_BURDEN
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_Burden.Length - 1
                                    If (mydb.VT_Burden(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        VT_burden(r) = mydb.VT_Burden(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(VT_burden)

                        ' VT_POLARITY entries read VT_Polarity rows.
                        Case STSPrint.structures.MODULE_ID.VT_POLARITY
                            If (mydb.VT_Polarity Is Nothing) Then
                                Continue For
                            End If

                            Dim VT_polarity(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_POLARITY
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_Polarity.Length - 1
                                    If (mydb.VT_Polarity(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        VT_polarity(r) = mydb.VT_Polarity(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(VT_polarity)

                        ' VT_RATIO entries read VT_Ratio rows into struct_VT_RATIO arrays.
                        Case STSPrint.structures.MODULE_ID.VT_RATIO
                            If (mydb.VT_Ratio Is Nothing) Then
                                Continue For
                            End If

                            ' The name VT_ratio is declared again in the electronic ratio and IEC9
                            ' blocks. Each Case block has its own scope, so each declaration is a
                            ' separate array.
                            Dim VT_ratio(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_VT_RATIO
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_Ratio.Length - 1
                                    If (mydb.VT_Ratio(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        VT_ratio(r) = mydb.VT_Ratio(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(VT_ratio)

                        ' VT_RATIO_ELECTRO entries read VT_RatioElec, not VT_Ratio, even though
                        ' both fill the same element type.
                        Case STSPrint.structures.MODULE_ID.VT_RATIO_ELECTRO
                            If (mydb.VT_RatioElec Is Nothing) Then
                                Continue For
                            End If

                            ' Electronic ratio rows use the same element type as VT_RATIO rows.
                            ' The two arrays differ only by position in the list.
                            Dim VT_ratio(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_VT_RATIO
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_RatioElec.Length - 1
                                    If (mydb.VT_RatioElec(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        VT_ratio(r) = mydb.VT_RatioElec(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(VT_ratio)

                        ' VT_IEC9 entries read VT_IEC9 rows.
                        Case STSPrint.structures.MODULE_ID.VT_IEC9
                            If (mydb.VT_IEC9 Is Nothing) Then
                                Continue For
                            End If

                            ' This array holds IEC9 rows despite its name; its element type is
                            ' struct_VT_IEC9.
                            Dim VT_ratio(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_VT_IEC9
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_IEC9.Length - 1
                                    If (mydb.VT_IEC9(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        VT_ratio(r) = mydb.VT_IEC9(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(VT_ratio)

                        ' VT tan delta entries read VT_TAN_DELTAAUTO rows.
                        Case STSPrint.structures.MODULE_ID.VT_TAN_DELTAAUTO
                            If (mydb.VT_TAN_DELTAAUTO Is Nothing) Then
                                Continue For
                            End If

                            Dim tandeltaAUTO(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_TANDELTAAUTO
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_TAN_DELTAAUTO.Length - 1
                                    If (mydb.VT_TAN_DELTAAUTO(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        tandeltaAUTO(r) = mydb.VT_TAN_DELTAAUTO(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(tandeltaAUTO)

                        ' VT_WITHSTAND entries read VT_Withstand rows.
                        Case STSPrint.structures.MODULE_ID.VT_WITHSTAND
                            If (mydb.VT_Withstand Is Nothing) Then
                                Continue For
                            End If

                            Dim withstand(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_CT_WITHSTAND
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_Withstand.Length - 1
                                    If (mydb.VT_Withstand(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        withstand(r) = mydb.VT_Withstand(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(withstand)

                        ' VT_MANUAL_MEASURE entries read VT_Man_Measure rows.
                        Case STSPrint.structures.MODULE_ID.VT_MANUAL_MEASURE
                            If (mydb.VT_Man_Measure Is Nothing) Then
                                Continue For
                            End If

                            Dim manual(mydb.VT_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_MANMEASURE
                            For i = 0 To mydb.VT_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.VT_Man_Measure.Length - 1
                                    If (mydb.VT_Man_Measure(j).OrdinalKey = mydb.VT_TestPlan(idx).OrdinalKey(i)) Then
                                        manual(r) = mydb.VT_Man_Measure(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            ' When the VT loop ends, the list holds the CT, PT and VT arrays in
                            ' that order.
                            coll.Add(manual)


                    End Select
                Next idx
            End If

            ' CB arrays come after all CT, PT and VT arrays.
            If (mydb.CB_TestPlan IsNot Nothing) Then
                ' idx starts again at zero and indexes CB_TestPlan only.
                For idx = 0 To mydb.CB_TestPlan.Length - 1
                    ' r is reset so that each CB plan entry fills its own array from slot zero.
                    r = 0
                    ' The CB Select handles three test types, and any other CB testtype adds
                    ' nothing.
                    Select Case (mydb.CB_TestPlan(idx).testtype)

                        ' CB tan delta entries read CB_TAN_DELTAAUTO rows.
                        Case STSPrint.structures.MODULE_ID.CB_TAN_DELTAAUTO
                            If (mydb.CB_TAN_DELTAAUTO Is Nothing) Then
                                Continue For
                            End If

                            Dim tandeltaAUTO(mydb.CB_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_TANDELTAAUTO
                            For i = 0 To mydb.CB_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CB_TAN_DELTAAUTO.Length - 1
                                    If (mydb.CB_TAN_DELTAAUTO(j).OrdinalKey = mydb.CB_TestPlan(idx).OrdinalKey(i)) Then
                                        tandeltaAUTO(r) = mydb.CB_TAN_DELTAAUTO(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(tandeltaAUTO)

                        ' CB resistance arrays share struct_RESISTANCE with GG resistance and with
                        ' the fallback resistance array.
                        Case STSPrint.structures.MODULE_ID.CB_RESISTANCE
                            ' CB_RESISTANCE entries read CB_Resistance rows.
                            If (mydb.CB_Resistance Is Nothing) Then
                                Continue For
                            End If

                            ' Example: keys 10 and 20, with CB_Resistance holding the row for 20
                            ' before the row for 10, give [row 10, row 20], since the outer loop
                            ' follows key order, not row order.
                            Dim resistance(mydb.CB_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_RESISTANCE
                            For i = 0 To mydb.CB_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CB_Resistance.Length - 1
                                    If (mydb.CB_Resistance(j).OrdinalKey = mydb.CB_TestPlan(idx).OrdinalKey(i)) Then
                                        resistance(r) = mydb.CB_Resistance(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(resistance)

                        ' CB_MANUAL_MEASURE entries read CB_Man_Measure rows.
                        Case STSPrint.structures.MODULE_ID.CB_MANUAL_MEASURE
                            If (mydb.CB_Man_Measure Is Nothing) Then
                                Continue For
                            End If

                            Dim manual(mydb.CB_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_MANMEASURE
                            For i = 0 To mydb.CB_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.CB_Man_Measure.Length - 1
                                    If (mydb.CB_Man_Measure(j).OrdinalKey = mydb.CB_TestPlan(idx).OrdinalKey(i)) Then
                                        manual(r) = mydb.CB_Man_Measure(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(manual)

                    End Select
                Next idx
            End If

            ' GG arrays come last among the plan-driven arrays.
            If (mydb.GG_TestPlan IsNot Nothing) Then
                ' idx starts again at zero and indexes GG_TestPlan only.
                For idx = 0 To mydb.GG_TestPlan.Length - 1
                    ' r is reset so that each GG plan entry fills its own array from slot zero.
                    r = 0
                    ' The GG Select handles six test types, and any other GG testtype adds
                    ' nothing.
                    Select Case (mydb.GG_TestPlan(idx).testtype)

                        ' GG manual measure entries read GG_Man_Measure rows.
                        Case STSPrint.structures.MODULE_ID.GG_MANUAL_MEASURE
                            If (mydb.GG_Man_Measure Is Nothing) Then
                                Continue For
                            End If

                            Dim manual(mydb.GG_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_MANMEASURE
                            For i = 0 To mydb.GG_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.GG_Man_Measure.Length - 1
                                    If (mydb.GG_Man_Measure(j).OrdinalKey = mydb.GG_TestPlan(idx).OrdinalKey(i)) Then
                                        manual(r) = mydb.GG_Man_Measure(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(manual)

                        ' GG_RESISTANCE entries read GG_Resistance rows.
                        Case STSPrint.structures.MODULE_ID.GG_RESISTANCE
                            If (mydb.GG_Resistance Is Nothing) Then
                                Continue For
                            End If

                            Dim resistance(mydb.GG_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_RESISTANCE
                            For i = 0 To mydb.GG_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.GG_Resistance.Length - 1
                                    If (mydb.GG_Resistance(j).OrdinalKey = mydb.GG_TestPlan(idx).OrdinalKey(i)) Then
                                        resistance(r) = mydb.GG_Resistance(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(resistance)

                        ' The GG_SOILRESISTANCE case value pairs with the GG_SoilResistivity rows
                        ' and struct_GGSOIL_RESISTIVITY arrays.
                        Case STSPrint.structures.MODULE_ID.GG_SOILRESISTANCE
                            If (mydb.GG_SoilResistivity Is Nothing) Then
                                Continue For
                            End If

                            Dim soilresistivity(mydb.GG_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_GGSOIL_RESISTIVITY
                            For i = 0 To mydb.GG_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.GG_SoilResistivity.Length - 1
                                    If (mydb.GG_SoilResistivity(j).OrdinalKey = mydb.GG_TestPlan(idx).OrdinalKey(i)) Then
                                        soilresistivity(r) = mydb.GG_SoilResistivity(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(soilresistivity)

                        ' GG_EARTHRESISTANCE entries read GG_EarthResistance rows into
                        ' struct_GGEARTH_RESISTANCE arrays.
                        Case STSPrint.structures.MODULE_ID.GG_EARTHRESISTANCE
                            If (mydb.GG_EarthResistance Is Nothing) Then
                                Continue For
                            End If

                            Dim earthresistance(mydb.GG_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_GGEARTH_RESISTANCE
                            For i = 0 To mydb.GG_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.GG_EarthResistance.Length - 1
                                    If (mydb.GG_EarthResistance(j).OrdinalKey = mydb.GG_TestPlan(idx).OrdinalKey(i)) Then
                                        earthresistance(r) = mydb.GG_EarthResistance(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(earthresistance)

                        ' GG_STEPTOUCH entries read GG_StepAndTouch rows into struct_STEPANDTOUCH
                        ' arrays.
                        Case STSPrint.structures.MODULE_ID.GG_STEPTOUCH
                            If (mydb.GG_StepAndTouch Is Nothing) Then
                                Continue For
                            End If

                            Dim steptouch(mydb.GG_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_STEPANDTOUCH
                            For i = 0 To mydb.GG_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.GG_StepAndTouch.Length - 1
                                    If (mydb.GG_StepAndTouch(j).OrdinalKey = mydb.GG_TestPlan(idx).OrdinalKey(i)) Then
                                        steptouch(r) = mydb.GG_StepAndTouch(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            coll.Add(steptouch)

                        ' GG_LINEIMPEDANCE entries read GG_LineImpedance rows. This is the last
                        ' plan-driven case.
                        Case STSPrint.structures.MODULE_ID.GG_LINEIMPEDANCE
                            If (mydb.GG_LineImpedance Is Nothing) Then
                                Continue For
                            End If

                            Dim lineimpedance(mydb.GG_TestPlan(idx).OrdinalKey.Length - 1) As STSPrint.structures.struct_LINEIMPEDANCE
                            For i = 0 To mydb.GG_TestPlan(idx).OrdinalKey.Length - 1
                                For j = 0 To mydb.GG_LineImpedance.Length - 1
                                    If (mydb.GG_LineImpedance(j).OrdinalKey = mydb.GG_TestPlan(idx).OrdinalKey(i)) Then
                                        lineimpedance(r) = mydb.GG_LineImpedance(j).Clone
                                        r += 1
                                        Exit For
                                    End If
                                Next j
                            Next i
                            ' Whether coll is still empty once every plan loop has finished
                            ' decides if the generic arrays below are loaded at all.
                            coll.Add(lineimpedance)

                    End Select
                Next idx
            End If

            ' No monitor present, used only for maintenance isolation load
            If (coll.Count = 0) Then
                ' This is reached only when no plan entry added an array, either because there are
                ' no plans or because every entry was skipped. A plan entry with an empty key list
                ' still adds an empty array, and that alone keeps this block from running.
                If (mydb.Man_Measure IsNot Nothing) Then
                    ' Rows are copied whole here, in stored order and with no key matching, so
                    ' every slot is filled.
                    Dim manual(mydb.Man_Measure.Length - 1) As STSPrint.structures.struct_MANMEASURE
                    ' The same index addresses both the source and the new array, so row k lands
                    ' in slot k. An empty Man_Measure declares manual(-1), a zero-length array
                    ' that is still added.
                    For idx = 0 To mydb.Man_Measure.Length - 1
                        ' The slot receives the row's Clone result.
                        manual(idx) = mydb.Man_Measure(idx).Clone
                    Next idx
                    ' This array, when present, is first in the list, since coll was empty when
                    ' this block began.
                    coll.Add(manual)
                End If
                ' Each generic array is added independently, in the fixed order manual, tan delta,
                ' reactor tan delta, resistance. A Nothing array is left out, which shifts the
                ' positions of those after it.
                If (mydb.TAN_DELTAAUTO IsNot Nothing) Then
                    ' The array is sized to the full row count, and all rows are taken whatever
                    ' their OrdinalKey.
                    Dim tandeltaAUTO(mydb.TAN_DELTAAUTO.Length - 1) As STSPrint.structures.struct_TANDELTAAUTO
                    For idx = 0 To mydb.TAN_DELTAAUTO.Length - 1
                        tandeltaAUTO(idx) = mydb.TAN_DELTAAUTO(idx).Clone
                    Next idx
                    ' Example: a Nothing Man_Measure with TAN_DELTAAUTO present places this array
                    ' at position 0 instead of 1.
                    coll.Add(tandeltaAUTO)
                End If
                ' Reactor tan delta rows share the tan delta element type, so only their place in
                ' the list tells them apart from the main tan delta rows.
                If (mydb.REACTOR_TAN_DELTAAUTO IsNot Nothing) Then
                    Dim tandeltaAUTO(mydb.REACTOR_TAN_DELTAAUTO.Length - 1) As STSPrint.structures.struct_TANDELTAAUTO
                    For idx = 0 To mydb.REACTOR_TAN_DELTAAUTO.Length - 1
                        tandeltaAUTO(idx) = mydb.REACTOR_TAN_DELTAAUTO(idx).Clone
                    Next idx
                    coll.Add(tandeltaAUTO)
                End If
                ' Resistance rows go last. With all four generic fields present, the list ends up
                ' holding exactly four arrays.
                If (mydb.Resistance IsNot Nothing) Then
                    Dim resistance(mydb.Resistance.Length - 1) As STSPrint.structures.struct_RESISTANCE
                    For idx = 0 To mydb.Resistance.Length - 1
                        resistance(idx) = mydb.Resistance(idx).Clone
                    Next idx
                    coll.Add(resistance)
                End If

            End If

            ' Reaching this line counts as success even when the list is empty, for example when
            ' there are no plans and no generic rows.
            Return True

        Catch ex As Exception
            ' Nothing is logged or shown. The caller sees only False, and coll may already hold
            ' part of the results.
            retval = False
        End Try

        ' retval is set only in the Catch, so this line always returns False.
        Return retval

    End Function


End Module
