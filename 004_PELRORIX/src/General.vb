' Provides two groups of helpers: removing one element from arrays of many different structure
' types, and correcting a measured resistance for temperature. Most RemoveArrayIndex overloads
' work the same way. They copy the array into a 1-based Collection, drop one position and rebuild
' a 0-based array, and they return Nothing when nothing is left. The struct_shortzmeasures
' overload instead picks the element by its rank among entries of one measurement type.
' RemoveArrayAtIndex does the same job for Object arrays by shifting elements and shrinking the
' array. CorrectResultsWithTemperature relies on GetResistanceCoefficient, which calls GetTempInC
' for Fahrenheit inputs; the two public fields are not touched by any method here.
Option Compare Text
Option Explicit On
Option Strict On

Imports STSPRO.structures
Imports STSPrint.structures
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32
Imports Resco.Data.CSV

Public Module General

    ''' <summary>
    ''' This value is resolved once, when the module is first used, from the executable's startup
    ''' folder. The trailing backslash lets a file name be appended directly to form a full path.
    ''' </summary>
    Public ReadOnly DIR_UNZIP_STB As String = Application.StartupPath & "\Templates\temp\"
    Public stbFileName As String = ""

#Region "Remove Array Index"

    ''' <summary>
    ''' Returns a new array without the element at zero-based idx, keeping the others in order. arr
    ''' must not be Nothing, because arr.Length is read, and idx must lie in 0..arr.Length-1, or the
    ''' Collection removal throws. Removing the only element yields Nothing rather than an empty
    ''' array, so callers must test for Nothing. Example: for three items and idx 1, the result
    ''' holds the original items 0 and 2.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_shortzcalcmeasures, ByVal idx As Integer) As struct_shortzcalcmeasures()
        ' A Visual Basic Collection is 1-based, which is why every position used below is offset
        ' by one.
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        ' Zero-based idx maps to Collection position idx + 1, so idx 0 removes the first element.
        col.Remove(idx + 1)

        ' The remainder is copied back only when it is non-empty; otherwise the caller receives
        ' Nothing.
        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_shortzcalcmeasures
            For i = 0 To col.Count - 1
                ' Item(i + 1) reads Collection position i + 1 into array slot i, and CType turns
                ' the stored Object back into the structure type.
                arr1(i) = CType(col.Item(i + 1), struct_shortzcalcmeasures)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Integer version of the same removal; for example, {5, 8, 9} with idx 2 gives {5, 8}, and {5}
    ''' with idx 0 gives Nothing.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As Integer, ByVal idx As Integer) As Integer()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As Integer
            For i = 0 To col.Count - 1
                ' CInt converts the Object held by the Collection back to Integer, as Option
                ' Strict requires an explicit conversion.
                arr1(i) = CInt(col.Item(i + 1))
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_GGEARTH entry by zero-based position; idx equal to arr.Length or higher
    ''' makes the Collection removal throw.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_GGEARTH, ByVal idx As Integer) As struct_GGEARTH()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_GGEARTH
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_GGEARTH)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_GGSOIL entry; for two entries and idx 0, the single remaining entry comes
    ''' back as a one-element array.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_GGSOIL, ByVal idx As Integer) As struct_GGSOIL()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_GGSOIL
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_GGSOIL)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same Collection-based removal for struct_PT_WINDINGAUTO arrays; a Nothing array throws when
    ''' its Length is read.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_PT_WINDINGAUTO, ByVal idx As Integer) As struct_PT_WINDINGAUTO()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_PT_WINDINGAUTO
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_PT_WINDINGAUTO)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes a struct_CT_ROGOWSKI entry at zero-based idx; a negative idx gives Collection
    ''' position 0 or less, which throws.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_ROGOWSKI, ByVal idx As Integer) As struct_CT_ROGOWSKI()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_ROGOWSKI
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_ROGOWSKI)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes a struct_PT_NOLOADI entry; the relative order of the survivors is kept because
    ''' positions are read back 1 to Count.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_PT_NOLOADI, ByVal idx As Integer) As struct_PT_NOLOADI()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_PT_NOLOADI
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_PT_NOLOADI)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Here idx counts only entries whose meastype equals the given type, not overall positions.
    ''' Example: with types A, B, A, B, meastype B and idx 1, the fourth entry matches and
    ''' Collection item 4 is removed. If there are fewer matching entries, nothing is removed and a
    ''' same-order copy is returned, or Nothing when arr is empty.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_shortzmeasures, ByVal idx As Integer, meastype As CommonEnums.PTSHORTZ_MEASTYPE) As struct_shortzmeasures()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next
        ' Both counters start at -1 so that the first increment yields position 0. number_meas
        ' therefore equals the loop index of the entry being examined.
        Dim number_meas As Integer = -1
        Dim number_meas_of_meastype As Integer = -1
        Dim measureFound As Boolean = False

        For i = 0 To arr.Length - 1
            number_meas = number_meas + 1

            If arr(i).meastype = meastype Then
                number_meas_of_meastype = number_meas_of_meastype + 1
                ' Exit For stops at the first match, so number_meas still holds that entry's
                ' overall zero-based position.
                If number_meas_of_meastype = idx Then
                    measureFound = True
                    Exit For
                End If
            End If
        Next


        ' Without a match the Collection stays whole, so an idx beyond the number of matching
        ' entries throws nothing here, unlike the other overloads.
        If measureFound = True Then
            col.Remove(number_meas + 1)
        End If

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_shortzmeasures
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_shortzmeasures)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Removes one struct_ShortZFrequencies entry by zero-based position; a one-entry array with
    ''' idx 0 yields Nothing.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_ShortZFrequencies, ByVal idx As Integer) As struct_ShortZFrequencies()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_ShortZFrequencies
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_ShortZFrequencies)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_CT_WITHSTAND entry; for four entries and idx 3, the first three come back
    ''' in order.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_WITHSTAND, ByVal idx As Integer) As struct_CT_WITHSTAND()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_WITHSTAND
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_WITHSTAND)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same removal for struct_TDFrequencies; the result is a new array, sized to the Collection
    ''' count after removal.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_TDFrequencies, ByVal idx As Integer) As struct_TDFrequencies()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_TDFrequencies
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_TDFrequencies)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Uses the fully qualified STSPrint type so that this overload resolves to that namespace's
    ''' struct_TDVoltages.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As STSPrint.structures.struct_TDVoltages, ByVal idx As Integer) As STSPrint.structures.struct_TDVoltages()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As STSPrint.structures.struct_TDVoltages
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), STSPrint.structures.struct_TDVoltages)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_TDTestsAuto entry at zero-based idx; out-of-range idx throws from the
    ''' Collection removal.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_TDTestsAuto, ByVal idx As Integer) As struct_TDTestsAuto()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_TDTestsAuto
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_TDTestsAuto)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_TDTestsAutoDetails entry; removing from a two-entry array leaves a
    ''' one-element array, not Nothing.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_TDTestsAutoDetails, ByVal idx As Integer) As struct_TDTestsAutoDetails()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_TDTestsAutoDetails
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_TDTestsAutoDetails)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same removal for struct_TANDELTAAUTO arrays; an empty input array throws because position
    ''' idx + 1 does not exist.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_TANDELTAAUTO, ByVal idx As Integer) As struct_TANDELTAAUTO()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_TANDELTAAUTO
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_TANDELTAAUTO)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_POLARITY entry; idx 0 on {P0, P1, P2} gives {P1, P2}.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_POLARITY, ByVal idx As Integer) As struct_POLARITY()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_POLARITY
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_POLARITY)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The STSPrint-qualified struct_RESISTANCE is named explicitly so that this overload binds to
    ''' that namespace's type.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As STSPrint.structures.struct_RESISTANCE, ByVal idx As Integer) As STSPrint.structures.struct_RESISTANCE()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As STSPrint.structures.struct_RESISTANCE
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), STSPrint.structures.struct_RESISTANCE)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Removes one struct_PT_RATIO entry by zero-based position, returning Nothing when it was the
    ''' last one.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_PT_RATIO, ByVal idx As Integer) As struct_PT_RATIO()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_PT_RATIO
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_PT_RATIO)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Same removal for struct_CT_LOWPOWER; for five entries and idx 4, the first four are kept.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_LOWPOWER, ByVal idx As Integer) As struct_CT_LOWPOWER()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_LOWPOWER
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_LOWPOWER)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_PT_SHORTZ entry; the caller's array variable is not resized, and only the
    ''' returned array lacks the element.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_PT_SHORTZ, ByVal idx As Integer) As struct_PT_SHORTZ()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_PT_SHORTZ
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_PT_SHORTZ)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_CT_EXCITATION entry at zero-based idx, keeping the order of the rest.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_EXCITATION, ByVal idx As Integer) As struct_CT_EXCITATION()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_EXCITATION
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_EXCITATION)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same removal for struct_CT_BURDEN; idx must be below arr.Length or the removal throws.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_BURDEN, ByVal idx As Integer) As struct_CT_BURDEN()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_BURDEN
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_BURDEN)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_CT_WINDING entry; idx 1 on three windings keeps the first and third.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_WINDING, ByVal idx As Integer) As struct_CT_WINDING()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_WINDING
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_WINDING)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_CT_RATIOV entry, returning Nothing if the input held exactly one.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_RATIOV, ByVal idx As Integer) As struct_CT_RATIOV()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_RATIOV
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_RATIOV)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same removal for struct_VT_RATIO arrays, with the result rebuilt from Collection positions 1
    ''' to Count.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_VT_RATIO, ByVal idx As Integer) As struct_VT_RATIO()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_VT_RATIO
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_VT_RATIO)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_CT_RATIOI entry by zero-based position; a Nothing array throws.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CT_RATIOI, ByVal idx As Integer) As struct_CT_RATIOI()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CT_RATIOI
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CT_RATIOI)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_VT_BURDEN entry; for two burdens and idx 1, only the first remains.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_VT_BURDEN, ByVal idx As Integer) As struct_VT_BURDEN()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_VT_BURDEN
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_VT_BURDEN)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same removal for struct_TDTests; a single test removed yields Nothing rather than an empty
    ''' array.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_TDTests, ByVal idx As Integer) As struct_TDTests()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_TDTests
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_TDTests)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_TDMeasures entry at zero-based idx, preserving the order of the remaining
    ''' measures.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_TDMeasures, ByVal idx As Integer) As struct_TDMeasures()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_TDMeasures
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_TDMeasures)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The STSPrint-qualified struct_CTTAP is named so that this overload binds to that namespace's
    ''' tap structure.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As STSPrint.structures.struct_CTTAP, ByVal idx As Integer) As STSPrint.structures.struct_CTTAP()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As STSPrint.structures.struct_CTTAP
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), STSPrint.structures.struct_CTTAP)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_measures entry; idx 2 on {M0, M1, M2, M3} gives {M0, M1, M3}.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_measures, ByVal idx As Integer) As struct_measures()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_measures
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_measures)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same removal for struct_cycles arrays; out-of-range idx throws from the Collection removal.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_cycles, ByVal idx As Integer) As struct_cycles()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_cycles
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_cycles)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_PTTAP entry, returning Nothing when the array held only that entry.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_PTTAP, ByVal idx As Integer) As struct_PTTAP()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_PTTAP
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_PTTAP)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes one struct_CTPOL entry by zero-based position, keeping the rest in order.
    ''' </summary>
    Public Function RemoveArrayIndex(ByVal arr() As struct_CTPOL, ByVal idx As Integer) As struct_CTPOL()
        Dim col As New Collection
        Dim i As Integer

        For i = 0 To arr.Length - 1
            col.Add(arr(i))
        Next

        col.Remove(idx + 1)

        If col.Count > 0 Then
            Dim arr1(col.Count - 1) As struct_CTPOL
            For i = 0 To col.Count - 1
                arr1(i) = CType(col.Item(i + 1), struct_CTPOL)
            Next
            Return arr1
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Unlike the overloads above, a Nothing array or an out-of-range idx returns without throwing.
    ''' The result is typed as Array, so callers convert it back to their element type.
    ''' </summary>
    Public Function RemoveArrayAtIndex(ByVal arr() As Object, ByVal idx As Integer) As Array
        If arr Is Nothing Then
            Return Nothing
        End If

        ' A negative or too-large idx returns the input array unchanged.
        If (idx >= 0 And idx <= arr.Length - 1) Then
            ' Removing the last slot needs no shifting; a single-element array becomes Nothing
            ' instead of an empty array.
            If (idx = arr.Length - 1) Then
                If (arr.Length = 1) Then
                    Return Nothing
                Else
                    ReDim Preserve arr(arr.Length - 2)
                    Return arr
                End If
            Else
                ' Each later element moves one slot left, writing into the array the caller
                ' passed. Example: [a, b, c] with idx 0 becomes [b, c, c] before shrinking.
                For i As Integer = (idx + 1) To arr.Length - 1
                    arr(i - 1) = arr(i)
                Next
                ' ReDim Preserve allocates an array one element shorter and copies the kept
                ' elements, dropping the duplicated last slot, so [b, c, c] becomes [b, c].
                ReDim Preserve arr(arr.Length - 2)
                Return arr
            End If


        Else
            Return arr
        End If
    End Function
#End Region

#Region "Resistance calc"
    ''' <summary>
    ''' Scales a reading by the correction factor. Example: copper measured at 20 and referenced to
    ''' 75 degrees Celsius turns a reading of 10 into 10 * 1.21615 = 12.1615.
    ''' </summary>
    Public Function CorrectResultsWithTemperature(ByVal measval As Double, ByVal material As PT_MATERIAL_, ByVal tmeas As Double, ByVal tref As Double, ByVal tempUM As TEMP_TYPE) As Double
        Return measval * GetResistanceCoefficient(material, tmeas, tref, tempUM)
    End Function

    ''' <summary>
    ''' Computes 1 + alpha * (tref - tmeas), with alpha 0.00393 for CU_ and 0.004 for ALU_, so the
    ''' factor exceeds 1 when the reference temperature is above the measurement temperature. Any
    ''' material or unit not handled falls through to the end and returns the Double default 0,
    ''' which also makes the corrected result 0.
    ''' </summary>
    Public Function GetResistanceCoefficient(ByVal material As PT_MATERIAL_, ByVal tmeas As Double, _
ByVal tref As Double, ByVal tempUM As TEMP_TYPE) As Double
        Select Case material
            Case PT_MATERIAL_.CU_
                Select Case tempUM
                    Case TEMP_TYPE.CELSIUS_
                        ' Example: tmeas 20 and tref 75 give 1 + 0.00393 * 55 = 1.21615.
                        Return 1.0 + 0.393E-2 * (tref - tmeas)
                    Case TEMP_TYPE.FAHRENHEIT_
                        ' Both temperatures are converted to Celsius before taking the difference,
                        ' so 68 and 167 Fahrenheit (20 and 75 Celsius) give the same 1.21615.
                        Return 1.0 + 0.393E-2 * (GetTempInC(tref) - GetTempInC(tmeas))
                End Select
            Case PT_MATERIAL_.ALU_
                Select Case tempUM
                    Case TEMP_TYPE.CELSIUS_
                        ' For the same 20 to 75 Celsius case, aluminium gives 1 + 0.004 * 55 =
                        ' 1.22.
                        Return 1.0 + 0.4E-2 * (tref - tmeas)
                    Case TEMP_TYPE.FAHRENHEIT_
                        ' Converts both Fahrenheit temperatures to Celsius, as for copper; 68 and
                        ' 167 Fahrenheit give 1.22.
                        Return 1.0 + 0.4E-2 * (GetTempInC(tref) - GetTempInC(tmeas))
                End Select
        End Select
    End Function

    Public Function GetTempInC(ByVal tempInF As Double) As Double
        ' Because tempInF is Double, the whole expression is evaluated in Double; 212 gives 180 *
        ' 5 / 9 = 100, and 32 gives 0.
        Return (tempInF - 32) * 5 / 9
    End Function
#End Region

End Module
