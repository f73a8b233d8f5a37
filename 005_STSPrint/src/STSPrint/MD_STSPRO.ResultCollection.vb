' Gathers stored test results into a flat list of typed arrays, one array per test-plan entry.
' LoadDBInCollection walks the CT, PT, VT, CB and GG test plans in that fixed order. For each plan
' entry, its testtype picks the matching result array in the database, and its OrdinalKey list
' decides which records are cloned into a new array and in what order. Only when no plan entry
' added an array does it fall back to copying up to four whole result arrays that have no plan.
' The caller's list is cleared first and is the only state written. The Boolean return reports
' whether an exception occurred.
Imports STSPrint.[structures]
Imports STSPrint.RESCO_FTP
Imports STSPrint.MDDatabase

Namespace STSPrint
Partial Public Module MD_STSPRO
    ''' <summary>
    ''' Rebuilds coll from mydb. It returns True when it runs to the end and False if any exception
    ''' is thrown; after a False, coll keeps whatever arrays were added before the failure. Every
    ''' element added is an array of a single record type, so a reader must cast each Object back to
    ''' its array type. Several cases share an element type (struct_TANDELTAAUTO, struct_MANMEASURE,
    ''' struct_RESISTANCE, struct_CT_WITHSTAND, struct_CT_WINDING, struct_POLARITY,
    ''' struct_VT_RATIO), so the type alone does not say which family or test produced an array.
    ''' coll is ByRef, but only its contents change and the reference is never reassigned.
    ''' </summary>
    Public Function LoadDBInCollection(ByVal mydb As structDatabase, ByRef coll As List(Of Object)) As Boolean
        Dim indexitem As Integer() = New Integer() {-1}
        Try
            ' Loop indices: i walks plan entries, k walks the current entry's requested keys, j
            ' walks the stored records being searched, and m is the next free slot in the array
            ' being filled.
            Dim i As Integer
            Dim k As Integer
            Dim j As Integer
            Dim m As Integer
            ' Clearing first means a repeated call replaces the previous contents instead of
            ' appending to them. Because the clear happens inside Try, a Nothing coll raises here
            ' and the method returns False with nothing collected.
            coll.Clear()
            m = 0
            ' A Nothing plan skips the whole CT family. Each family below is guarded the same way,
            ' so a database without CT results still goes on to PT, VT, CB and GG.
            If mydb.CT_TestPlan IsNot Nothing Then
                ' Plan entries are visited in stored order, so CT arrays appear in coll in plan
                ' order, and all of them come before any PT, VT, CB or GG array.
                For i = 0 To mydb.CT_TestPlan.Length - 1
                    ' m restarts at zero for every plan entry because each entry writes into its
                    ' own new array from index 0. If it carried over, the first match in the next
                    ' entry would index past that array's end and end the method with False.
                    m = 0
                    ' testtype chooses which result array to search. A testtype with no Case here
                    ' adds nothing, so positions in coll do not map one-to-one onto plan entries.
                    Select Case mydb.CT_TestPlan(i).testtype
                        ' Secondary-side burden entries. Every later case repeats this exact shape
                        ' and differs only in the source array and the element type.
                        Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE
                            ' When the source array is Nothing, this plan row contributes no entry
                            ' at all, not even an empty array, and every later array shifts one
                            ' position earlier in coll.
                            If mydb.CT_BurdenSS IsNot Nothing Then
                                ' The array is sized to the number of requested keys, not the
                                ' number found. An empty OrdinalKey gives a zero-length array that
                                ' is still added. A Nothing OrdinalKey throws on .Length and ends
                                ' the method with False.
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_BURDEN
                                ' The outer loop runs over the requested keys, so the output order
                                ' is the plan's key order, not the storage order of CT_BurdenSS.
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    ' A linear scan of all stored records for each key, so one
                                    ' plan entry costs keys × records comparisons.
                                    For j = 0 To mydb.CT_BurdenSS.Length - 1
                                        ' Example: requested keys {7, 3, 9} and stored OrdinalKeys
                                        ' {3, 5, 7}. Key 7 matches j=2 and goes into arr(0). Key 3
                                        ' matches j=0 and goes into arr(1). Key 9 matches nothing,
                                        ' so arr(2) is never assigned and keeps the element type's
                                        ' default value.
                                        If mydb.CT_BurdenSS(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            ' Each slot receives the value returned by the stored
                                            ' record's Clone(), not the array element itself.
                                            ' Every case in this method does the same.
                                            arr(m) = mydb.CT_BurdenSS(j).Clone()
                                            ' m advances only on a match, so found records are
                                            ' packed at the front with no gaps between them. Slots
                                            ' left unfilled by missing keys are always at the end
                                            ' of the array.
                                            m = m + 1
                                            ' Exit For leaves only the inner j loop. If two stored
                                            ' records share a key, the first one in storage order
                                            ' wins. If the plan lists the same key twice, the same
                                            ' record is cloned into two slots.
                                            Exit For
                                        End If
                                    Next
                                Next
                                ' One array per handled plan entry is appended even when no key
                                ' matched. In that case the array has its full length but no
                                ' assigned slots.
                                coll.Add(arr)
                            End If
                        ' Current-mode ratio entries read CT_RatioI into struct_CT_RATIOI arrays.
                        ' The matching and packing rules are the same as in the burden case.
                        Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE
                            If mydb.CT_RatioI IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_RATIOI
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_RatioI.Length - 1
                                        If mydb.CT_RatioI(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_RatioI(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Voltage-mode ratio entries read CT_RatioV, a different source from
                        ' CT_RatioI, so records of the two modes never mix within one array.
                        Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE
                            If mydb.CT_RatioV IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_RATIOV
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_RatioV.Length - 1
                                        If mydb.CT_RatioV(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_RatioV(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Excitation-curve entries select from CT_Excitation. A plan row of this
                        ' type adds nothing when CT_Excitation is Nothing.
                        Case MODULE_ID.CT_EXCITATION_CURVE
                            If mydb.CT_Excitation IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_EXCITATION
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_Excitation.Length - 1
                                        If mydb.CT_Excitation(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_Excitation(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' CT manual measurements are collected as struct_MANMEASURE. The PT, VT,
                        ' CB, GG and fallback manual-measure arrays use that same type, so the
                        ' family cannot be told from the element type.
                        Case MODULE_ID.CT_MANUAL_MEASURE
                            If mydb.CT_Man_Measure IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_MANMEASURE
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_Man_Measure.Length - 1
                                        If mydb.CT_Man_Measure(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_Man_Measure(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Impulse-polarity records from CT_Polarity become struct_POLARITY arrays.
                        ' The VT polarity case also produces this type.
                        Case MODULE_ID.CT_POLARITY_BY_IMPULSES
                            If mydb.CT_Polarity IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_POLARITY
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_Polarity.Length - 1
                                        If mydb.CT_Polarity(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_Polarity(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Low-power ratio entries search CT_LowPower by OrdinalKey and yield
                        ' struct_CT_LOWPOWER arrays in the plan's key order.
                        Case MODULE_ID.CT_LOW_POWER_RATIO
                            If mydb.CT_LowPower IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_LOWPOWER
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_LowPower.Length - 1
                                        If mydb.CT_LowPower(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_LowPower(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Entries of this testtype search CT_Rogowski and yield struct_CT_ROGOWSKI
                        ' arrays.
                        Case MODULE_ID.CT_ROGOWSKY_RATIO
                            If mydb.CT_Rogowski IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_ROGOWSKI
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_Rogowski.Length - 1
                                        If mydb.CT_Rogowski(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_Rogowski(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' ALF entries search CT_ALF and yield struct_CT_ALF arrays. Keys missing
                        ' from CT_ALF leave default slots at the array's end.
                        Case MODULE_ID.CT_ALF
                            If mydb.CT_ALF IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_ALF
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_ALF.Length - 1
                                        If mydb.CT_ALF(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_ALF(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' CT tan-delta entries produce struct_TANDELTAAUTO arrays, the same type
                        ' as the PT, VT, CB and fallback tan-delta arrays. Here they are
                        ' distinguished only by their position in coll, which follows plan order.
                        Case MODULE_ID.CT_TANGENT_DELTAAUTO
                            If mydb.CT_TAN_DELTAAUTO IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_TANDELTAAUTO
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_TAN_DELTAAUTO.Length - 1
                                        If mydb.CT_TAN_DELTAAUTO(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_TAN_DELTAAUTO(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Withstand entries from CT_Withstand become struct_CT_WITHSTAND arrays.
                        ' The PT and VT withstand cases build arrays of the same type.
                        Case MODULE_ID.CT_VOLTAGE_WITHSTAND
                            If mydb.CT_Withstand IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_WITHSTAND
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_Withstand.Length - 1
                                        If mydb.CT_Withstand(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_Withstand(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Winding or burden resistance entries read CT_Winding into
                        ' struct_CT_WINDING arrays. The PT winding case reuses this type.
                        Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE
                            If mydb.CT_Winding IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_WINDING
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_Winding.Length - 1
                                        If mydb.CT_Winding(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_Winding(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' This is the last CT case. IEC9 ratio-polarity records from CT_IEC9 go
                        ' into struct_CT_IEC9 arrays, a separate type from the VT IEC9 arrays.
                        Case MODULE_ID.CT_RATIO_POLARITY_IEC9
                            If mydb.CT_IEC9 IsNot Nothing Then
                                Dim arr(mydb.CT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_IEC9
                                For k = 0 To mydb.CT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CT_IEC9.Length - 1
                                        If mydb.CT_IEC9(j).OrdinalKey = mydb.CT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CT_IEC9(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                    End Select
                Next
            End If
            ' PT arrays follow every CT array in coll. The same pattern applies: per plan entry,
            ' testtype picks a PT_ source, and OrdinalKey selects and orders the clones.
            If mydb.PT_TestPlan IsNot Nothing Then
                For i = 0 To mydb.PT_TestPlan.Length - 1
                    ' This reset has the same purpose as in the CT loop: each entry fills a fresh
                    ' array starting from index 0.
                    m = 0
                    Select Case mydb.PT_TestPlan(i).testtype
                        ' PT ratio entries search PT_RatioTap and yield struct_PT_RATIO arrays.
                        Case MODULE_ID.PT_RATIO
                            If mydb.PT_RatioTap IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_PT_RATIO
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_RatioTap.Length - 1
                                        If mydb.PT_RatioTap(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_RatioTap(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Vector-group entries search PT_VectorGroup and yield
                        ' struct_PT_VECTORGROUP arrays.
                        Case MODULE_ID.PT_VECTORGROUP
                            If mydb.PT_VectorGroup IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_PT_VECTORGROUP
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_VectorGroup.Length - 1
                                        If mydb.PT_VectorGroup(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_VectorGroup(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Magnetic-unbalance entries search PT_MagneticUnbalance. A Nothing source
                        ' means this plan row adds no array.
                        Case MODULE_ID.PT_MAGNETICUNBALANCE
                            If mydb.PT_MagneticUnbalance IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_PT_MAGNETICUNBALANCE
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_MagneticUnbalance.Length - 1
                                        If mydb.PT_MagneticUnbalance(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_MagneticUnbalance(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' No-load current entries search PT_NoLoadI and yield struct_PT_NOLOADI
                        ' arrays in the plan's key order.
                        Case MODULE_ID.PT_NO_LOAD_CURRENT
                            If mydb.PT_NoLoadI IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_PT_NOLOADI
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_NoLoadI.Length - 1
                                        If mydb.PT_NoLoadI(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_NoLoadI(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Short-circuit impedance entries search PT_ShortZ and yield
                        ' struct_PT_SHORTZ arrays.
                        Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE
                            If mydb.PT_ShortZ IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_PT_SHORTZ
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_ShortZ.Length - 1
                                        If mydb.PT_ShortZ(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_ShortZ(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' PT tan-delta entries read PT_TAN_DELTAAUTO into the shared
                        ' struct_TANDELTAAUTO type.
                        Case MODULE_ID.PT_TANGENT_DELTAAUTO
                            If mydb.PT_TAN_DELTAAUTO IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_TANDELTAAUTO
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_TAN_DELTAAUTO.Length - 1
                                        If mydb.PT_TAN_DELTAAUTO(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_TAN_DELTAAUTO(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' PT withstand records from PT_Withstand are collected as
                        ' struct_CT_WITHSTAND. By element type alone they cannot be told apart
                        ' from CT or VT withstand arrays.
                        Case MODULE_ID.PT_VOLTAGE_WITHSTAND
                            If mydb.PT_Withstand IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_WITHSTAND
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_Withstand.Length - 1
                                        If mydb.PT_Withstand(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_Withstand(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' PT manual measurements read PT_Man_Measure into the shared
                        ' struct_MANMEASURE type.
                        Case MODULE_ID.PT_MANUAL_MEASURE
                            If mydb.PT_Man_Measure IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_MANMEASURE
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_Man_Measure.Length - 1
                                        If mydb.PT_Man_Measure(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_Man_Measure(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' PT_Winding results are likewise collected as struct_CT_WINDING arrays,
                        ' the same type as the CT winding case.
                        Case MODULE_ID.PT_WINDING_RESISTANCE
                            If mydb.PT_Winding IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_WINDING
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_Winding.Length - 1
                                        If mydb.PT_Winding(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_Winding(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Automatic winding resistance has its own source, PT_WindingAuto, and its
                        ' own type, struct_PT_WINDINGAUTO, separate from the PT_Winding case
                        ' above.
                        Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO
                            If mydb.PT_WindingAuto IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_PT_WINDINGAUTO
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_WindingAuto.Length - 1
                                        If mydb.PT_WindingAuto(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_WindingAuto(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' This is the last PT case. Demagnetizer entries read PT_Demagnetizer into
                        ' struct_PT_DEMAGNETIZER arrays.
                        Case MODULE_ID.PT_DEMAGNETIZER
                            If mydb.PT_Demagnetizer IsNot Nothing Then
                                Dim arr(mydb.PT_TestPlan(i).OrdinalKey.Length - 1) As struct_PT_DEMAGNETIZER
                                For k = 0 To mydb.PT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.PT_Demagnetizer.Length - 1
                                        If mydb.PT_Demagnetizer(j).OrdinalKey = mydb.PT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.PT_Demagnetizer(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                    End Select
                Next
            End If
            ' VT arrays are appended after all CT and PT arrays. A Nothing VT plan skips straight
            ' to CB.
            If mydb.VT_TestPlan IsNot Nothing Then
                For i = 0 To mydb.VT_TestPlan.Length - 1
                    ' Per-entry reset, so each VT array is filled from slot 0.
                    m = 0
                    Select Case mydb.VT_TestPlan(i).testtype
                        ' VT burden entries search VT_Burden and yield struct_VT_BURDEN arrays.
                        Case MODULE_ID.VT_BURDEN
                            If mydb.VT_Burden IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_VT_BURDEN
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_Burden.Length - 1
                                        If mydb.VT_Burden(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_Burden(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' VT polarity entries search VT_Polarity and produce the same
                        ' struct_POLARITY type as the CT polarity case.
                        Case MODULE_ID.VT_POLARITY_BY_IMPULSES
                            If mydb.VT_Polarity IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_POLARITY
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_Polarity.Length - 1
                                        If mydb.VT_Polarity(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_Polarity(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' VT ratio entries search VT_Ratio and yield struct_VT_RATIO arrays.
                        Case MODULE_ID.VT_RATIO
                            If mydb.VT_Ratio IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_VT_RATIO
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_Ratio.Length - 1
                                        If mydb.VT_Ratio(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_Ratio(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Electronics ratio results come from VT_RatioElec but share
                        ' struct_VT_RATIO with the VT_RATIO case. The two differ only in their
                        ' source and their position in coll.
                        Case MODULE_ID.VT_RATIO_ELECTRONICS
                            If mydb.VT_RatioElec IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_VT_RATIO
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_RatioElec.Length - 1
                                        If mydb.VT_RatioElec(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_RatioElec(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' VT IEC9 entries read VT_IEC9 into struct_VT_IEC9 arrays.
                        Case MODULE_ID.VT_RATIO_POLARITY_IEC9
                            If mydb.VT_IEC9 IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_VT_IEC9
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_IEC9.Length - 1
                                        If mydb.VT_IEC9(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_IEC9(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' VT tan-delta entries read VT_TAN_DELTAAUTO into the shared
                        ' struct_TANDELTAAUTO type.
                        Case MODULE_ID.VT_TANGENT_DELTAAUTO
                            If mydb.VT_TAN_DELTAAUTO IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_TANDELTAAUTO
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_TAN_DELTAAUTO.Length - 1
                                        If mydb.VT_TAN_DELTAAUTO(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_TAN_DELTAAUTO(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' VT withstand records from VT_Withstand also use struct_CT_WITHSTAND, the
                        ' third family to share that type.
                        Case MODULE_ID.VT_VOLTAGE_WITHSTAND
                            If mydb.VT_Withstand IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_CT_WITHSTAND
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_Withstand.Length - 1
                                        If mydb.VT_Withstand(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_Withstand(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' This is the last VT case. Manual measurements read VT_Man_Measure into
                        ' struct_MANMEASURE.
                        Case MODULE_ID.VT_MANUAL_MEASURE
                            If mydb.VT_Man_Measure IsNot Nothing Then
                                Dim arr(mydb.VT_TestPlan(i).OrdinalKey.Length - 1) As struct_MANMEASURE
                                For k = 0 To mydb.VT_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.VT_Man_Measure.Length - 1
                                        If mydb.VT_Man_Measure(j).OrdinalKey = mydb.VT_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.VT_Man_Measure(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                    End Select
                Next
            End If
            ' CB arrays come after every CT, PT and VT array. This family handles three test
            ' types.
            If mydb.CB_TestPlan IsNot Nothing Then
                For i = 0 To mydb.CB_TestPlan.Length - 1
                    ' The reset keeps each CB array's slots starting at index 0.
                    m = 0
                    Select Case mydb.CB_TestPlan(i).testtype
                        ' CB tan-delta entries read CB_TAN_DELTAAUTO into the shared
                        ' struct_TANDELTAAUTO type.
                        Case MODULE_ID.CB_TANGENT_DELTAAUTO
                            If mydb.CB_TAN_DELTAAUTO IsNot Nothing Then
                                Dim arr(mydb.CB_TestPlan(i).OrdinalKey.Length - 1) As struct_TANDELTAAUTO
                                For k = 0 To mydb.CB_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CB_TAN_DELTAAUTO.Length - 1
                                        If mydb.CB_TAN_DELTAAUTO(j).OrdinalKey = mydb.CB_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CB_TAN_DELTAAUTO(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' CB resistance entries read CB_Resistance into struct_RESISTANCE, the
                        ' same type the GG resistance case and the fallback produce.
                        Case MODULE_ID.CB_RESISTANCE
                            If mydb.CB_Resistance IsNot Nothing Then
                                Dim arr(mydb.CB_TestPlan(i).OrdinalKey.Length - 1) As struct_RESISTANCE
                                For k = 0 To mydb.CB_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CB_Resistance.Length - 1
                                        If mydb.CB_Resistance(j).OrdinalKey = mydb.CB_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CB_Resistance(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' CB manual measurements read CB_Man_Measure into struct_MANMEASURE.
                        Case MODULE_ID.CB_MANUAL_MEASURE
                            If mydb.CB_Man_Measure IsNot Nothing Then
                                Dim arr(mydb.CB_TestPlan(i).OrdinalKey.Length - 1) As struct_MANMEASURE
                                For k = 0 To mydb.CB_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.CB_Man_Measure.Length - 1
                                        If mydb.CB_Man_Measure(j).OrdinalKey = mydb.CB_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.CB_Man_Measure(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                    End Select
                Next
            End If
            ' GG plans are scanned last, so their arrays end the plan-driven part of coll.
            If mydb.GG_TestPlan IsNot Nothing Then
                For i = 0 To mydb.GG_TestPlan.Length - 1
                    ' The reset ensures each GG array is filled from slot 0.
                    m = 0
                    Select Case mydb.GG_TestPlan(i).testtype
                        ' GG manual measurements read GG_Man_Measure into struct_MANMEASURE.
                        Case MODULE_ID.GG_MANUAL_MEASURE
                            If mydb.GG_Man_Measure IsNot Nothing Then
                                Dim arr(mydb.GG_TestPlan(i).OrdinalKey.Length - 1) As struct_MANMEASURE
                                For k = 0 To mydb.GG_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.GG_Man_Measure.Length - 1
                                        If mydb.GG_Man_Measure(j).OrdinalKey = mydb.GG_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.GG_Man_Measure(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' GG resistance entries read GG_Resistance into struct_RESISTANCE.
                        Case MODULE_ID.GG_RESISTANCE
                            If mydb.GG_Resistance IsNot Nothing Then
                                Dim arr(mydb.GG_TestPlan(i).OrdinalKey.Length - 1) As struct_RESISTANCE
                                For k = 0 To mydb.GG_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.GG_Resistance.Length - 1
                                        If mydb.GG_Resistance(j).OrdinalKey = mydb.GG_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.GG_Resistance(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Soil-resistivity entries search GG_SoilResistivity and yield
                        ' struct_GGSOIL_RESISTIVITY arrays.
                        Case MODULE_ID.GG_SOILRESISTIVITY
                            If mydb.GG_SoilResistivity IsNot Nothing Then
                                Dim arr(mydb.GG_TestPlan(i).OrdinalKey.Length - 1) As struct_GGSOIL_RESISTIVITY
                                For k = 0 To mydb.GG_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.GG_SoilResistivity.Length - 1
                                        If mydb.GG_SoilResistivity(j).OrdinalKey = mydb.GG_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.GG_SoilResistivity(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' Earth-resistance entries search GG_EarthResistance and yield
                        ' struct_GGEARTH_RESISTANCE arrays.
                        Case MODULE_ID.GG_EARTHRESISTANCE
                            If mydb.GG_EarthResistance IsNot Nothing Then
                                Dim arr(mydb.GG_TestPlan(i).OrdinalKey.Length - 1) As struct_GGEARTH_RESISTANCE
                                For k = 0 To mydb.GG_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.GG_EarthResistance.Length - 1
                                        If mydb.GG_EarthResistance(j).OrdinalKey = mydb.GG_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.GG_EarthResistance(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' STEP_AND_TOUCH has no GG_ prefix in MODULE_ID, but it is matched only
                        ' inside the GG plan and reads GG_StepAndTouch.
                        Case MODULE_ID.STEP_AND_TOUCH
                            If mydb.GG_StepAndTouch IsNot Nothing Then
                                Dim arr(mydb.GG_TestPlan(i).OrdinalKey.Length - 1) As struct_STEPANDTOUCH
                                For k = 0 To mydb.GG_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.GG_StepAndTouch.Length - 1
                                        If mydb.GG_StepAndTouch(j).OrdinalKey = mydb.GG_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.GG_StepAndTouch(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                        ' LINE_IMPEDANCE is likewise matched only within the GG plan and reads
                        ' GG_LineImpedance into struct_LINEIMPEDANCE arrays.
                        Case MODULE_ID.LINE_IMPEDANCE
                            If mydb.GG_LineImpedance IsNot Nothing Then
                                Dim arr(mydb.GG_TestPlan(i).OrdinalKey.Length - 1) As struct_LINEIMPEDANCE
                                For k = 0 To mydb.GG_TestPlan(i).OrdinalKey.Length - 1
                                    For j = 0 To mydb.GG_LineImpedance.Length - 1
                                        If mydb.GG_LineImpedance(j).OrdinalKey = mydb.GG_TestPlan(i).OrdinalKey(k) Then
                                            arr(m) = mydb.GG_LineImpedance(j).Clone()
                                            m = m + 1
                                            Exit For
                                        End If
                                    Next
                                Next
                                coll.Add(arr)
                            End If
                    End Select
                Next
            End If

            ' The fallback runs only when no family added any array, which includes the case where
            ' every plan is Nothing. If a plan added even one zero-length array, coll.Count is 1
            ' and this block is skipped.
            If coll.Count = 0 Then
                ' Without a plan there are no keys to select or order by, so each non-Nothing
                ' source is copied whole, in storage order, as one array.
                If mydb.Man_Measure IsNot Nothing Then
                    ' The array is sized from the source's own length, so every slot gets filled.
                    ' A zero-length source yields an empty array that is still added.
                    Dim arr(mydb.Man_Measure.Length - 1) As struct_MANMEASURE
                    For i = 0 To mydb.Man_Measure.Length - 1
                        ' Slot i holds the clone of record i, a direct index copy rather than the
                        ' key-driven packing used above.
                        arr(i) = mydb.Man_Measure(i).Clone()
                    Next
                    coll.Add(arr)
                End If
                ' Each fallback source that exists adds one array, so coll ends with zero to four
                ' arrays in this fixed order: manual measure, tan-delta, reactor tan-delta,
                ' resistance.
                If mydb.TAN_DELTAAUTO IsNot Nothing Then
                    Dim arr(mydb.TAN_DELTAAUTO.Length - 1) As struct_TANDELTAAUTO
                    For i = 0 To mydb.TAN_DELTAAUTO.Length - 1
                        arr(i) = mydb.TAN_DELTAAUTO(i).Clone()
                    Next
                    coll.Add(arr)
                End If

                ' REACTOR_TAN_DELTAAUTO uses the same struct_TANDELTAAUTO type as TAN_DELTAAUTO.
                ' When both exist, only their order tells them apart: TAN_DELTAAUTO comes first.
                If mydb.REACTOR_TAN_DELTAAUTO IsNot Nothing Then
                    Dim arr(mydb.REACTOR_TAN_DELTAAUTO.Length - 1) As struct_TANDELTAAUTO
                    For i = 0 To mydb.REACTOR_TAN_DELTAAUTO.Length - 1
                        arr(i) = mydb.REACTOR_TAN_DELTAAUTO(i).Clone()
                    Next
                    coll.Add(arr)
                End If

                ' The resistance array, when present, is always the last array added by the
                ' fallback.
                If mydb.Resistance IsNot Nothing Then
                    Dim arr(mydb.Resistance.Length - 1) As struct_RESISTANCE
                    For i = 0 To mydb.Resistance.Length - 1
                        arr(i) = mydb.Resistance(i).Clone()
                    Next
                    coll.Add(arr)
                End If

            End If

            ' True means no exception occurred, not that anything was found. coll may be empty
            ' when neither the plans nor the fallback sources held data.
            Return True
        Catch ex As Exception
            ' The exception is discarded. The caller sees only False and a possibly partial coll,
            ' because arrays added before the failure are not removed.
            Return False
        End Try
    End Function
End Module
End Namespace
