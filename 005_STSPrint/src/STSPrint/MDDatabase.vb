Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Xml.Serialization
Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPrint.ErrorEnums
Imports STSPrint.MD_STSPRO

''' <summary>
''' The result database of one test object (headers, test plan rows and the results of every test
''' module), kept by the result windows and saved/loaded as XML (.sts files).
''' A plan row (struct_Testplan) lists the OrdinalKey of each of its results; the results of a
''' module live in the array that TestArray maps its MODULE_ID to.
''' </summary>
Namespace STSPrint
Public Module MDDatabase

    Public Const RSLT_DB_VER As Integer = 1

    Public Enum OLTCGraphTypes
        Up
        Down
    End Enum

    Public Enum TestType
        Standard = 0
        BushingCTs
    End Enum

    Public Structure struct_TestProtocol
        Dim testType_ As TestType
    End Structure

    Public Structure st_FileHeader
        Dim FileName As String
        Dim FileDate As String
        Dim FileIdx As Integer
        Dim FileLength As Integer
        Dim FileVersion As Integer
        Dim FileSelected As Boolean
        Dim ReadOnly_ As Boolean
    End Structure

#Region "Plant tree (.stb)"
    Public Class structDatabaseTree
        Public Substations() As structSubstation
    End Class

    Public Class structSubstation
        Public SubstationName As String
        Public Lines() As structLine
    End Class

    Public Class structLine
        Public LineName As String
        Public HeadersCB() As structHeader
        Public HeadersCT() As structHeader
        Public HeadersVT() As structHeader
        Public HeadersPT() As structHeader
        Public HeadersGG() As structHeader
    End Class

    Public Class structHeader
        Public HeaderName As String
        Public Dates() As structDate
    End Class

    Public Class structDate
        Public DateResult As String
        Public FileNames() As String
    End Class
#End Region

    ''' <summary>Last key handed out by GenerateOrdinalKey, for every database in the program.</summary>
    Private m_LastOrdinalKey As Integer
    Private m_Serializer As XmlSerializer

    Private ReadOnly Property Serializer() As XmlSerializer
        Get
            If m_Serializer Is Nothing Then m_Serializer = New XmlSerializer(GetType(structDatabase))
            Return m_Serializer
        End Get
    End Property

    ''' <summary>
    ''' A structure like the ones it holds: a variable set to Nothing is an empty database whose
    ''' arrays are all Nothing, and assigning it copies the fields (Clone copies deeply).
    ''' </summary>
    Public Structure structDatabase
        ''' <summary>
        ''' Written and read like every other public field by the shared XmlSerializer, so a loaded
        ''' database gets back the header, identity and instrument information that were saved with
        ''' it.
        ''' </summary>
        Dim FileHeader As st_FileHeader
        Dim Identity As String
        Dim SwInfo As struct_SWInfo
        Dim HwInfo As struct_HWINFO
        Dim HwDiag As struct_HWDIAG
        Dim TestProtocol As struct_TestProtocol

        ''' <summary>
        ''' The five header arrays and the five plan arrays are split by equipment kind (CT, VT, PT,
        ''' CB, GG); AddTestPlan chooses the plan array from its RESULT_TYPE argument.
        ''' </summary>
        Dim CT_Header() As struct_CT_HEADER
        Dim VT_Header() As struct_VT_HEADER
        Dim PT_Header() As struct_PT_HEADER
        Dim CB_Header() As struct_CB_HEADER
        Dim GG_Header() As struct_GG_HEADER
        Dim CT_TestPlan() As struct_Testplan
        Dim VT_TestPlan() As struct_Testplan
        Dim PT_TestPlan() As struct_Testplan
        Dim CB_TestPlan() As struct_Testplan
        Dim GG_TestPlan() As struct_Testplan
        ''' <summary>
        ''' Each result array below except REACTOR_TAN_DELTAAUTO is reached through TestArray by a
        ''' MODULE_ID. Its items are read and written by reflection through their public OrdinalKey
        ''' field and the other named fields.
        ''' </summary>
        Dim Man_Measure() As struct_MANMEASURE
        Dim Resistance() As struct_RESISTANCE
        Dim TAN_DELTAAUTO() As struct_TANDELTAAUTO
        ''' <summary>
        ''' No MODULE_ID maps to this array in TestArray. MaxOrdinalKey therefore scans it
        ''' separately, and FixZeroOrdinalKey, IndexOfKey and the plan-row helpers never see it;
        ''' SaveTanDeltaGeneric writes it directly.
        ''' </summary>
        Dim REACTOR_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Dim CT_Man_Measure() As struct_MANMEASURE
        Dim CT_RatioI() As struct_CT_RATIOI
        Dim CT_BurdenSS() As struct_CT_BURDEN
        Dim CT_Excitation() As struct_CT_EXCITATION
        Dim CT_Winding() As struct_CT_WINDING
        Dim CT_Withstand() As struct_CT_WITHSTAND
        Dim CT_Polarity() As struct_POLARITY
        Dim CT_RatioV() As struct_CT_RATIOV
        Dim CT_Rogowski() As struct_CT_ROGOWSKI
        Dim CT_LowPower() As struct_CT_LOWPOWER
        Dim CT_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Dim CT_IEC9() As struct_CT_IEC9
        Dim CT_ALF() As struct_CT_ALF
        Dim VT_Man_Measure() As struct_MANMEASURE
        Dim VT_Ratio() As struct_VT_RATIO
        Dim VT_Burden() As struct_VT_BURDEN
        Dim VT_RatioElec() As struct_VT_RATIO
        Dim VT_Withstand() As struct_CT_WITHSTAND
        Dim VT_Polarity() As struct_POLARITY
        Dim VT_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Dim VT_IEC9() As struct_VT_IEC9
        Dim PT_Man_Measure() As struct_MANMEASURE
        Dim PT_RatioTap() As struct_PT_RATIO
        Dim PT_Winding() As struct_CT_WINDING
        Dim PT_WindingAuto() As struct_PT_WINDINGAUTO
        Dim PT_Withstand() As struct_CT_WITHSTAND
        Dim PT_ShortZ() As struct_PT_SHORTZ
        Dim PT_NoLoadI() As struct_PT_NOLOADI
        Dim PT_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Dim PT_VectorGroup() As struct_PT_VECTORGROUP
        Dim PT_Demagnetizer() As struct_PT_DEMAGNETIZER
        Dim PT_MagneticUnbalance() As struct_PT_MAGNETICUNBALANCE
        Dim CB_Man_Measure() As struct_MANMEASURE
        Dim CB_Resistance() As struct_RESISTANCE
        Dim CB_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Dim GG_Man_Measure() As struct_MANMEASURE
        Dim GG_Resistance() As struct_RESISTANCE
        Dim GG_EarthResistance() As struct_GGEARTH_RESISTANCE
        Dim GG_SoilResistivity() As struct_GGSOIL_RESISTIVITY
        Dim GG_StepAndTouch() As struct_STEPANDTOUCH
        Dim GG_LineImpedance() As struct_LINEIMPEDANCE
#Region "Whole database"
        ''' <summary>Deep copy through an XML round trip.</summary>
        Public Function Clone() As Object
            ' The copy is made through serialization so that every nested array is rebuilt.
            ' Assigning the structure would leave the original and the copy sharing their arrays.
            Dim ms As New MemoryStream
            ' Me is boxed here, and the serializer writes the public fields of that boxed copy.
            Serializer.Serialize(ms, Me)
            ' The stream is rewound before reading; otherwise Deserialize would start at the end
            ' of the written XML and find nothing.
            ms.Position = 0
            ' Returns a boxed structDatabase whose arrays are new, so the caller has to CType it
            ' back to structDatabase.
            Return Serializer.Deserialize(ms)
        End Function

        ''' <summary>Gives the database a GUID identity, once.</summary>
        Public Sub GenerateIdentity()
            ' A database that already has an identity keeps it. CreateDummyTest copies the
            ' identity, so a single-test database sent from here carries the same one.
            If String.IsNullOrEmpty(Identity) Then Identity = Guid.NewGuid.ToString
        End Sub

        ''' <summary>A key above every key of this database and every key handed out before.</summary>
        Public Function GenerateOrdinalKey() As Integer
            ' The counter is moved past both itself and this database's largest key. Example:
            ' counter 10 and largest key 25 give 26, and the counter becomes 26. Counter 30 and
            ' largest key 12 give 31. Because the counter is module-level, keys keep rising across
            ' every database used in the same run.
            m_LastOrdinalKey = Math.Max(m_LastOrdinalKey, MaxOrdinalKey()) + 1
            Return m_LastOrdinalKey
        End Function

        ''' <summary>Gives each result stored with key 0 a new key, also in the plan row listing it.</summary>
        Public Sub FixZeroOrdinalKey()
            ' Every MODULE_ID value is visited; a value that has no result array gets Nothing from
            ' TestArray and is skipped.
            For Each t As MODULE_ID In [Enum].GetValues(GetType(MODULE_ID))
                Dim a As Array = TestArray(t)
                If a Is Nothing Then Continue For
                For i As Integer = 0 To a.Length - 1
                    Dim item As Object = a.GetValue(i)
                    ' Only results stored with key 0 are renumbered; every other result keeps its
                    ' key.
                    If KeyOf(item) <> 0 Then Continue For
                    Dim key As Integer = GenerateOrdinalKey()
                    ' GetValue returned a boxed copy of the element. SetField changes only that
                    ' box, so the SetValue on the next line is what puts the new key into the
                    ' array.
                    SetField(item, "OrdinalKey", key)
                    a.SetValue(item, i)
                    ' The key must also replace a 0 in the key list of a plan row of the same
                    ' module, so all five plan arrays are searched.
                    For Each plans As struct_Testplan() In New struct_Testplan()() {CT_TestPlan, VT_TestPlan, PT_TestPlan, CB_TestPlan, GG_TestPlan}
                        If plans Is Nothing Then Continue For
                        For Each p As struct_Testplan In plans
                            ' Rows for other modules, and rows without a key list, cannot hold
                            ' this result.
                            If p.testtype <> t OrElse p.OrdinalKey Is Nothing Then Continue For
                            ' The first 0 in the row's list takes the new key. Exit For leaves
                            ' only the loop over this plan array's rows. Example: a row listing
                            ' {5,0,0} with two zero-key results becomes {5,k1,0} after the first
                            ' and {5,k1,k2} after the second.
                            Dim k As Integer = Array.IndexOf(p.OrdinalKey, 0)
                            ' p is a copy of the row, but OrdinalKey is an array shared with the
                            ' stored row, so this write reaches the database.
                            If k >= 0 Then p.OrdinalKey(k) = key : Exit For
                        Next
                    Next
                Next
            Next
        End Sub

        ''' <summary>Moves the key counter past the keys of this database.</summary>
        Public Sub ResetOrdinalKey()
            ' Unlike GenerateOrdinalKey, this only raises the counter, by at most up to this
            ' database's largest key, and never lowers it; the next GenerateOrdinalKey then
            ' returns one above.
            m_LastOrdinalKey = Math.Max(m_LastOrdinalKey, MaxOrdinalKey())
        End Sub

        Private Function MaxOrdinalKey() As Integer
            ' Starting at 0 means a database with no results gives 0, and GenerateOrdinalKey then
            ' returns the counter plus one.
            Dim max As Integer = 0
            For Each t As MODULE_ID In [Enum].GetValues(GetType(MODULE_ID))
                Dim a As Array = TestArray(t)
                If a IsNot Nothing Then
                    For Each item As Object In a
                        max = Math.Max(max, KeyOf(item))
                    Next
                End If
            Next
            ' This scan is needed because TestArray has no case for the reactor array, so the loop
            ' above misses its keys.
            If REACTOR_TAN_DELTAAUTO IsNot Nothing Then
                For Each item As struct_TANDELTAAUTO In REACTOR_TAN_DELTAAUTO
                    max = Math.Max(max, item.OrdinalKey)
                Next
            End If
            Return max
        End Function

        ''' <summary>
        ''' A database for sending one test: the headers and instrument information of this one,
        ''' and data as the only element of the array of testtype.
        ''' </summary>
        Public Function CreateDummyTest(ByVal testtype As MODULE_ID, ByVal data As Object) As structDatabase
            ' A new structDatabase has every array set to Nothing; only the fields copied below
            ' and the one appended result are filled.
            Dim db As New structDatabase
            ' These assignments copy structures, but the header arrays further down are copied as
            ' references. Changing an element of db.CT_Header, for example, also changes it in
            ' this database.
            db.FileHeader = FileHeader
            db.Identity = Identity
            db.SwInfo = SwInfo
            db.HwInfo = HwInfo
            db.HwDiag = HwDiag
            db.TestProtocol = TestProtocol
            db.CT_Header = CT_Header
            db.VT_Header = VT_Header
            db.PT_Header = PT_Header
            db.CB_Header = CB_Header
            db.GG_Header = GG_Header
            ' Append creates db's array for testtype from data's own type, because that array is
            ' still Nothing; data keeps whatever OrdinalKey it already has.
            db.Append(testtype, data)
            Return db
        End Function
#End Region

#Region "Test plan rows"
        ''' <summary>Appends an empty plan row for moduleId to the plan of resultType.</summary>
        Public Sub AddTestPlan(ByVal moduleId As MODULE_ID, ByVal resultType As RESULT_TYPE)
            ' The new row gets an empty key list rather than Nothing, so the plan helpers treat it
            ' as a row with no results.
            Dim row As New struct_Testplan
            row.testtype = moduleId
            row.OrdinalKey = New Integer() {}
            ' A RESULT_TYPE value not listed here adds no row, and the new row is dropped.
            Select Case resultType
                Case RESULT_TYPE.CURRENT_TRANSFORMER : CT_TestPlan = AppendRow(CT_TestPlan, row)
                Case RESULT_TYPE.VOLTAGE_TRANSFORMER : VT_TestPlan = AppendRow(VT_TestPlan, row)
                Case RESULT_TYPE.POWER_TRANSFORMER : PT_TestPlan = AppendRow(PT_TestPlan, row)
                Case RESULT_TYPE.CIRCUIT_BREAKER : CB_TestPlan = AppendRow(CB_TestPlan, row)
                Case RESULT_TYPE.GROUND_GRID : GG_TestPlan = AppendRow(GG_TestPlan, row)
            End Select
        End Sub

        ''' <summary>
        ''' rows is passed ByVal and ReDim Preserve makes a new array, so each caller stores the
        ''' returned array back into its plan field.
        ''' </summary>
        Private Shared Function AppendRow(ByVal rows() As struct_Testplan, ByVal row As struct_Testplan) As struct_Testplan()
            If rows Is Nothing Then rows = New struct_Testplan() {}
            ' rowid is the index the row will have. Example: with rows 0 to 2 present, the new row
            ' gets rowid 3 and is stored at index 3.
            row.rowid = rows.Length
            ' ReDim takes an upper bound, so using the old Length as the bound grows the array by
            ' exactly one.
            ReDim Preserve rows(rows.Length)
            rows(rows.Length - 1) = row
            Return rows
        End Function

        ''' <summary>Removes every result of the plan row and empties its key list.</summary>
        Public Sub ClearTestPlan(ByRef plan As struct_Testplan)
            ' Passing Nothing as the field list makes FindInPlan match the row's first result.
            ' Each RemoveFromPlan rebuilds the array, so the index is searched again on every pass
            ' until -1 comes back.
            Dim i As Integer = FindInPlan(plan, Nothing)
            While i >= 0
                RemoveFromPlan(plan, i)
                i = FindInPlan(plan, Nothing)
            End While
            ' The list is emptied even if it still holds keys whose results were not in the array.
            plan.OrdinalKey = New Integer() {}
        End Sub
#End Region

#Region "Results by key"
        ''' <summary>The result of testtype with this key, or Nothing.</summary>
        Public Function GetTest(ByVal testtype As MODULE_ID, ByVal key As Integer) As Object
            ' IndexOfKey returns the first result with this key; if several share a key, the later
            ' ones are never returned.
            Dim i As Integer = IndexOfKey(testtype, key)
            If i < 0 Then Return Nothing
            ' The value is a boxed copy; changing it does not change the database until it is
            ' passed to SaveTest.
            Return TestArray(testtype).GetValue(i)
        End Function

        ''' <summary>The first result of testtype (the one a database from the instrument carries), or Nothing.</summary>
        Public Function GetFirstTest(ByVal testtype As MODULE_ID) As Object
            Dim a As Array = TestArray(testtype)
            ' Nothing for a module without an array, and also for an empty one.
            If a Is Nothing OrElse a.Length = 0 Then Return Nothing
            Return a.GetValue(0)
        End Function

        ''' <summary>Replaces the result of testtype that has the key of data; nothing happens without one.</summary>
        Public Sub SaveTest(ByVal testtype As MODULE_ID, ByVal data As Object)
            ' The match is made on data's own OrdinalKey. data must therefore carry a key taken
            ' from a stored result, such as one returned by GetTest or FindTest.
            Dim i As Integer = IndexOfKey(testtype, KeyOf(data))
            If i >= 0 Then TestArray(testtype).SetValue(data, i)
        End Sub

        ''' <summary>Stores data in the array of moduleId outside any plan: replaces the result with its key, or appends it.</summary>
        Public Sub AddTestNotTestPlan(ByVal moduleId As MODULE_ID, ByVal data As Object)
            ' data with key 0 replaces the first stored result with key 0, if there is one.
            Dim i As Integer = IndexOfKey(moduleId, KeyOf(data))
            If i >= 0 Then
                TestArray(moduleId).SetValue(data, i)
            Else
                ' No result has this key, so the array grows by one and data becomes its last
                ' element; no plan row lists it.
                Append(moduleId, data)
            End If
        End Sub

        ''' <summary>Adds data to a plan row holding a single result: data gets a new key.</summary>
        Public Sub AddTestNoTap(ByRef plan As struct_Testplan, ByRef data As Object)
            ' AddToPlan replaces any key data already had. Because data is ByRef, the caller's
            ' variable gets the new key as well.
            AddToPlan(plan, data)
        End Sub

        ''' <summary>Removes the result of a plan row holding a single result.</summary>
        Public Sub RemoveTestNoTap(ByRef plan As struct_Testplan)
            ' Same as ClearTestPlan: every result of the row is removed and the row's key list is
            ' emptied.
            ClearTestPlan(plan)
        End Sub
#End Region

#Region "Results by tap (CT)"
        ''' <summary>Lists the taps of the plan row's results; a last tap without a result moves to the first listed one.</summary>
        Public Sub FillTapsArray(ByVal plan As struct_Testplan, ByRef taps() As Integer, ByRef lastSelectedTap As Integer)
            ' The list is rebuilt from scratch, so taps that no longer have a result disappear
            ' from it.
            taps = New Integer() {}
            For Each item As Object In PlanItems(plan)
                ' The Tap field is read by reflection; CInt accepts whatever numeric type the
                ' field has.
                AddDistinct(taps, CInt(GetField(item, "Tap")))
            Next
            ' Example: taps {2,4} with lastSelectedTap 3 gives 2. When no taps remain,
            ' lastSelectedTap is left as it was.
            If taps.Length > 0 AndAlso Array.IndexOf(taps, lastSelectedTap) < 0 Then lastSelectedTap = taps(0)
        End Sub

        ''' <summary>The plan row's result for tap; found tells whether there is one.</summary>
        Public Function GetTestMultiTap(ByVal plan As struct_Testplan, ByVal tap As Integer, ByRef found As Boolean) As Object
            ' When the tap has no result, FindTest returns a blank result of the array's type and
            ' found is False.
            Return FindTest(plan, found, "Tap", tap)
        End Function

        ''' <summary>Adds data as the result for tap, unless the tap has one already.</summary>
        Public Function AddTestMultiTap(ByRef plan As struct_Testplan, ByRef data As Object, ByRef taps() As Integer, ByVal tap As Integer, ByRef lastSelectedTap As Integer) As Boolean
            ' Each tap holds at most one result. Example: if tap 2 already has one, False is
            ' returned and data, taps and the selection stay unchanged.
            If FindInPlan(plan, {"Tap"}, tap) >= 0 Then Return False
            ' The tap is set before AddToPlan because Append stores a copy of the box; a field set
            ' afterwards would not reach the array.
            SetField(data, "Tap", tap)
            AddToPlan(plan, data)
            ' A new tap goes to the end of taps, so the list keeps insertion order, not numeric
            ' order.
            AddDistinct(taps, tap)
            lastSelectedTap = tap
            Return True
        End Function

        ''' <summary>Removes the result for tap, if there is one.</summary>
        Public Function RemoveTestMultiTap(ByRef plan As struct_Testplan, ByRef taps() As Integer, ByVal tap As Integer, ByRef lastSelectedTap As Integer) As Boolean
            Dim i As Integer = FindInPlan(plan, {"Tap"}, tap)
            If i < 0 Then Return False
            RemoveFromPlan(plan, i)
            ' taps is rebuilt from the remaining results. lastSelectedTap is then set to the
            ' removed tap on the next line, whatever FillTapsArray chose.
            FillTapsArray(plan, taps, lastSelectedTap)
            lastSelectedTap = tap
            Return True
        End Function
#End Region

#Region "Results by winding side and tap (PT no-load current, winding auto)"
        ''' <summary>
        ''' Marks keys(side, tap) = 1 for each result of the plan row (0 elsewhere); a last side and
        ''' tap without a result move to the first result.
        ''' </summary>
        Public Sub FillKeysArray(ByVal plan As struct_Testplan, ByRef keys(,) As Integer, ByRef lastSide As PT_WINDING_SIDE, ByRef lastTap As Integer)
            ' keys must already be sized by the caller to cover every side and tap value, because
            ' these are used directly as indices. A value outside the bounds raises
            ' IndexOutOfRangeException, and Array.Clear zeroes every cell first.
            Array.Clear(keys, 0, keys.Length)
            Dim first As Object = Nothing
            Dim current As Boolean = False
            For Each item As Object In PlanItems(plan)
                ' The WindingSide enum becomes the first index and Tap the second.
                Dim side As Integer = CInt(GetField(item, "WindingSide"))
                Dim tap As Integer = CInt(GetField(item, "Tap"))
                keys(side, tap) = 1
                ' first is the first result in array order, which is the one the selection falls
                ' back to.
                If first Is Nothing Then first = item
                If side = lastSide AndAlso tap = lastTap Then current = True
            Next
            ' Example: results at (0,1) and (1,3) with last (1,2) selected; (1,2) is not found, so
            ' the selection becomes (0,1). With no results, the selection stays as it was.
            If first IsNot Nothing AndAlso Not current Then
                lastSide = CType(GetField(first, "WindingSide"), PT_WINDING_SIDE)
                lastTap = CInt(GetField(first, "Tap"))
            End If
        End Sub

        Public Function GetTestByKey(ByVal plan As struct_Testplan, ByVal side As PT_WINDING_SIDE, ByVal tap As Integer, ByRef found As Boolean) As Object
            Return FindTest(plan, found, "WindingSide", side, "Tap", tap)
        End Function

        ''' <summary>Adds data for side and tap unless keys marks them; select_ makes them the last selected ones.</summary>
        Public Function AddTestByKey(ByRef plan As struct_Testplan, ByRef data As Object, ByRef keys(,) As Integer, ByVal side As PT_WINDING_SIDE, ByRef lastSide As PT_WINDING_SIDE, ByVal tap As Integer, ByRef lastTap As Integer, ByVal select_ As Boolean) As Boolean
            ' Whether the pair is free is decided from the caller's keys array filled by
            ' FillKeysArray, not from the plan row itself.
            If keys(side, tap) > 0 Then Return False
            SetField(data, "WindingSide", side)
            SetField(data, "Tap", tap)
            AddToPlan(plan, data)
            keys(side, tap) = 1
            ' When select_ is False, the current side and tap selection is left untouched.
            If select_ Then
                lastSide = side
                lastTap = tap
            End If
            Return True
        End Function

        Public Function RemoveTestByKey(ByRef plan As struct_Testplan, ByRef keys(,) As Integer, ByVal side As PT_WINDING_SIDE, ByRef lastSide As PT_WINDING_SIDE, ByVal tap As Integer, ByRef lastTap As Integer) As Boolean
            ' Removal searches the plan row itself for the side and tap, then clears the mark in
            ' keys.
            Dim i As Integer = FindInPlan(plan, {"WindingSide", "Tap"}, side, tap)
            If i < 0 Then Return False
            RemoveFromPlan(plan, i)
            ' The pair is unmarked, and the selection is set to the removed pair rather than moved
            ' to another result.
            keys(side, tap) = 0
            lastSide = side
            lastTap = tap
            Return True
        End Function
#End Region

#Region "Results by winding (PT vector group, magnetic unbalance)"
        Public Function GetTestMulti1(ByVal plan As struct_Testplan, ByVal winding As PTVECTORGROUP_WINDING, ByRef found As Boolean) As Object
            ' VectorGroupType is compared as Integer against the winding value by FindInPlan.
            Return FindTest(plan, found, "VectorGroupType", winding)
        End Function

        Public Function GetTestByWindingSide(ByVal plan As struct_Testplan, ByVal side As PT_WINDING_SIDE, ByRef found As Boolean) As Object
            ' The first result of the row with this WindingSide is returned, or a blank result
            ' with found False.
            Return FindTest(plan, found, "WindingSide", side)
        End Function

        ''' <summary>Adds data as the result for side; it gets a new key, its side and the last place in the plan row.</summary>
        Public Sub AddTestPTMagneticUnbalance(ByRef plan As struct_Testplan, ByRef data As Object, ByVal side As PT_WINDING_SIDE)
            ' The side is set before AddToPlan because the array receives a copy of data.
            SetField(data, "WindingSide", side)
            AddToPlan(plan, data)
        End Sub

        ''' <summary>Removes the results of the plan row.</summary>
        Public Sub RemoveTestPTMagneticUnbalance(ByRef plan As struct_Testplan)
            ' Same as ClearTestPlan: every result of the row is removed.
            ClearTestPlan(plan)
        End Sub
#End Region

#Region "Results by ratio type and side taps (PT ratio)"
        ''' <summary>
        ''' Lists the ratio types and the HV, LV and tertiary taps used by the plan row's results; a
        ''' last selection without a result moves to the first result.
        ''' </summary>
        Public Sub FillSideArrays(ByVal plan As struct_Testplan, ByRef ratioTypes() As PT_RATIOTYPE, ByRef lastRatioType As PT_RATIOTYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer)
            ' FillSides works on Integer values so one routine serves both ratio types and
            ' short-circuit types; the enum values are converted back afterwards.
            Dim types() As Integer = Nothing
            ' The enum is widened to Integer so FillSides can compare it with the RatioType field
            ' read by reflection.
            Dim last As Integer = lastRatioType
            FillSides(plan, "RatioType", types, last, hvTaps, lastHVTap, lvTaps, lastLVTap, tTaps, lastTTap)
            ' Each Integer collected by FillSides is converted back to PT_RATIOTYPE.
            ratioTypes = Array.ConvertAll(types, Function(v) CType(v, PT_RATIOTYPE))
            lastRatioType = CType(last, PT_RATIOTYPE)
        End Sub

        Public Function GetTestBySides(ByVal plan As struct_Testplan, ByVal ratioType As PT_RATIOTYPE, ByVal hvTap As Integer, ByVal lvTap As Integer, ByVal tTap As Integer, ByRef found As Boolean) As Object
            Return FindTest(plan, found, "RatioType", ratioType, "TapPrimary", hvTap, "TapSecondary", lvTap, "TapTertiary", tTap)
        End Function

        ''' <summary>Adds data for the ratio type and taps, which become the last selected ones, unless they have a result.</summary>
        Public Function AddTestBySides(ByRef plan As struct_Testplan, ByRef data As Object, ByRef ratioTypes() As PT_RATIOTYPE, ByVal ratioType As PT_RATIOTYPE, ByRef lastRatioType As PT_RATIOTYPE, ByRef hvTaps() As Integer, ByVal hvTap As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByVal lvTap As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByVal tTap As Integer, ByRef lastTTap As Integer) As Boolean
            ' AddBySides returns False when this exact type and three taps already have a result;
            ' nothing else changes then.
            If Not AddBySides(plan, data, "RatioType", ratioType, hvTap, lvTap, tTap) Then Return False
            ' Each list gains the value only if it is new. Example: hvTaps {1,3} stays {1,3} when
            ' adding tap 3, and becomes {1,3,5} when adding tap 5.
            AddDistinct(ratioTypes, ratioType)
            AddDistinct(hvTaps, hvTap)
            AddDistinct(lvTaps, lvTap)
            AddDistinct(tTaps, tTap)
            lastRatioType = ratioType
            lastHVTap = hvTap
            lastLVTap = lvTap
            lastTTap = tTap
            Return True
        End Function

        ''' <summary>Removes the result for the ratio type and the last selected taps.</summary>
        Public Function RemoveTestBySides(ByRef plan As struct_Testplan, ByVal ratioType As PT_RATIOTYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer) As Boolean
            ' The result removed is the one at ratioType with the currently selected taps, not
            ' with taps passed in.
            If Not RemoveBySides(plan, "RatioType", ratioType, lastHVTap, lastLVTap, lastTTap) Then Return False
            ' FillSideArrays rebuilds hvTaps, lvTaps and tTaps. The type list and the selection it
            ' computes go into locals, so the caller's last taps stay those of the removed result.
            Dim types() As PT_RATIOTYPE = Nothing
            Dim lastType As PT_RATIOTYPE = ratioType
            Dim hv As Integer = lastHVTap, lv As Integer = lastLVTap, t As Integer = lastTTap
            FillSideArrays(plan, types, lastType, hvTaps, hv, lvTaps, lv, tTaps, t)
            Return True
        End Function
#End Region

#Region "Results by short-circuit type and side taps (PT short-circuit impedance)"
        Public Sub FillPTShortZArrays(ByVal plan As struct_Testplan, ByRef shortZTypes() As PTSHORTZ_TYPE, ByRef lastShortZType As PTSHORTZ_TYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer)
            Dim types() As Integer = Nothing
            ' The enum is widened to Integer for FillSides, in the same way as in FillSideArrays.
            Dim last As Integer = lastShortZType
            FillSides(plan, "ShortZType", types, last, hvTaps, lastHVTap, lvTaps, lastLVTap, tTaps, lastTTap)
            shortZTypes = Array.ConvertAll(types, Function(v) CType(v, PTSHORTZ_TYPE))
            lastShortZType = CType(last, PTSHORTZ_TYPE)
        End Sub

        Public Function GetTestPTShortZ(ByVal plan As struct_Testplan, ByVal shortZType As PTSHORTZ_TYPE, ByVal hvTap As Integer, ByVal lvTap As Integer, ByVal tTap As Integer, ByRef found As Boolean) As Object
            Return FindTest(plan, found, "ShortZType", shortZType, "TapPrimary", hvTap, "TapSecondary", lvTap, "TapTertiary", tTap)
        End Function

        ''' <summary>
        ''' Adds data for the selected short-circuit type (lastShortZType) and the taps, which become
        ''' the last selected ones, unless they have a result. ratioType is the transformer's ratio
        ''' type the caller reads from the same combo.
        ''' </summary>
        Public Function AddTestPTShortZ(ByRef plan As struct_Testplan, ByRef data As Object, ByRef shortZTypes() As PTSHORTZ_TYPE, ByVal ratioType As PT_RATIOTYPE, ByRef lastShortZType As PTSHORTZ_TYPE, ByRef hvTaps() As Integer, ByVal hvTap As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByVal lvTap As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByVal tTap As Integer, ByRef lastTTap As Integer) As Boolean
            ' The short-circuit type comes from lastShortZType. Unlike the taps, lastShortZType is
            ' not changed by this call.
            If Not AddBySides(plan, data, "ShortZType", lastShortZType, hvTap, lvTap, tTap) Then Return False
            AddDistinct(shortZTypes, lastShortZType)
            AddDistinct(hvTaps, hvTap)
            AddDistinct(lvTaps, lvTap)
            AddDistinct(tTaps, tTap)
            lastHVTap = hvTap
            lastLVTap = lvTap
            lastTTap = tTap
            Return True
        End Function

        Public Function RemoveTestPTShrtZ(ByRef plan As struct_Testplan, ByVal shortZType As PTSHORTZ_TYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer) As Boolean
            ' As in RemoveTestBySides, the result removed is the one at the type given with the
            ' currently selected taps.
            If Not RemoveBySides(plan, "ShortZType", shortZType, lastHVTap, lastLVTap, lastTTap) Then Return False
            Dim types() As PTSHORTZ_TYPE = Nothing
            Dim lastType As PTSHORTZ_TYPE = shortZType
            ' Only the three tap lists are rebuilt for the caller; the computed selection stays in
            ' these locals.
            Dim hv As Integer = lastHVTap, lv As Integer = lastLVTap, t As Integer = lastTTap
            FillPTShortZArrays(plan, types, lastType, hvTaps, hv, lvTaps, lv, tTaps, t)
            Return True
        End Function

        Private Sub FillSides(ByVal plan As struct_Testplan, ByVal typeField As String, ByRef types() As Integer, ByRef lastType As Integer, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer)
            ' All four lists are restarted, so values left only by removed results disappear.
            types = New Integer() {}
            hvTaps = New Integer() {}
            lvTaps = New Integer() {}
            tTaps = New Integer() {}
            Dim first As Object = Nothing
            Dim current As Boolean = False
            For Each item As Object In PlanItems(plan)
                ' v holds the type, then the HV, LV and tertiary taps, in that order; the
                ' comparison and fallback below depend on this order.
                Dim v() As Integer = {CInt(GetField(item, typeField)), CInt(GetField(item, "TapPrimary")), CInt(GetField(item, "TapSecondary")), CInt(GetField(item, "TapTertiary"))}
                AddDistinct(types, v(0))
                AddDistinct(hvTaps, v(1))
                AddDistinct(lvTaps, v(2))
                AddDistinct(tTaps, v(3))
                ' first keeps the four values of the first result in array order.
                If first Is Nothing Then first = v
                ' The selection is current only if one result matches all four values.
                If v(0) = lastType AndAlso v(1) = lastHVTap AndAlso v(2) = lastLVTap AndAlso v(3) = lastTTap Then current = True
            Next
            ' Example: results (1,2,1,0) and (2,3,1,0) with selection (1,3,1,0); no result
            ' matches, so the selection becomes (1,2,1,0).
            If first IsNot Nothing AndAlso Not current Then
                Dim v() As Integer = DirectCast(first, Integer())
                lastType = v(0)
                lastHVTap = v(1)
                lastLVTap = v(2)
                lastTTap = v(3)
            End If
        End Sub

        Private Function AddBySides(ByRef plan As struct_Testplan, ByRef data As Object, ByVal typeField As String, ByVal type As Integer, ByVal hvTap As Integer, ByVal lvTap As Integer, ByVal tTap As Integer) As Boolean
            ' Only an exact match on all four fields blocks the add; a result that differs in any
            ' one field counts as new.
            If FindInPlan(plan, {typeField, "TapPrimary", "TapSecondary", "TapTertiary"}, type, hvTap, lvTap, tTap) >= 0 Then Return False
            ' SetField converts each Integer back to the field's enum or numeric type.
            SetField(data, typeField, type)
            SetField(data, "TapPrimary", hvTap)
            SetField(data, "TapSecondary", lvTap)
            SetField(data, "TapTertiary", tTap)
            AddToPlan(plan, data)
            Return True
        End Function

        Private Function RemoveBySides(ByRef plan As struct_Testplan, ByVal typeField As String, ByVal type As Integer, ByVal hvTap As Integer, ByVal lvTap As Integer, ByVal tTap As Integer) As Boolean
            ' -1 when no result of the row matches all four fields; the plan row then stays
            ' unchanged.
            Dim i As Integer = FindInPlan(plan, {typeField, "TapPrimary", "TapSecondary", "TapTertiary"}, type, hvTap, lvTap, tTap)
            If i < 0 Then Return False
            RemoveFromPlan(plan, i)
            Return True
        End Function
#End Region

#Region "Tan delta results by test type"
        ''' <summary>Lists the test types of the plan row's results; a last type without a result moves to the first listed one.</summary>
        Public Sub FillTDTestTypeArray(ByVal plan As struct_Testplan, ByRef testTypes() As TDTESTTYPE, ByRef lastTestType As TDTESTTYPE)
            ' The list is rebuilt, so test types without a result disappear from it.
            testTypes = New TDTESTTYPE() {}
            For Each item As Object In PlanItems(plan)
                AddDistinct(testTypes, CType(GetField(item, "TDTestType"), TDTESTTYPE))
            Next
            ' Example: types {2,0} with lastTestType 1 gives 2. When no types remain, lastTestType
            ' is kept.
            If testTypes.Length > 0 AndAlso Array.IndexOf(testTypes, lastTestType) < 0 Then lastTestType = testTypes(0)
        End Sub

        Public Function GetTestTangentDelta(ByVal plan As struct_Testplan, ByVal tdTestType As TDTESTTYPE, ByRef found As Boolean) As Object
            Return FindTest(plan, found, "TDTestType", tdTestType)
        End Function

        ''' <summary>Adds data for its test type, which becomes the last selected one, unless the type has a result.</summary>
        Public Function AddTanDelta(ByRef plan As struct_Testplan, ByRef data As Object, ByRef testTypes() As TDTESTTYPE, ByRef lastTestType As TDTESTTYPE) As Boolean
            ' The test type is read from data itself, not passed by the caller as in the other add
            ' methods.
            Dim type As TDTESTTYPE = CType(GetField(data, "TDTestType"), TDTESTTYPE)
            ' A test type that already has a result blocks the add, so the row holds one result
            ' per type.
            If FindInPlan(plan, {"TDTestType"}, type) >= 0 Then Return False
            AddToPlan(plan, data)
            AddDistinct(testTypes, type)
            lastTestType = type
            Return True
        End Function

        Public Function RemoveTanDelta(ByRef plan As struct_Testplan, ByRef testTypes() As TDTESTTYPE, ByVal tdTestType As TDTESTTYPE, ByRef lastTestType As TDTESTTYPE) As Boolean
            Dim i As Integer = FindInPlan(plan, {"TDTestType"}, tdTestType)
            If i < 0 Then Return False
            RemoveFromPlan(plan, i)
            ' The selection computed by FillTDTestTypeArray stays in this local; lastTestType is
            ' set to the removed type.
            Dim last As TDTESTTYPE = tdTestType
            FillTDTestTypeArray(plan, testTypes, last)
            lastTestType = tdTestType
            Return True
        End Function

        ''' <summary>
        ''' Stores a tan delta result of a reactor or plain tan delta database, where it is read
        ''' from: the reactor result of its test type, else the first plain result.
        ''' </summary>
        Public Sub SaveTanDeltaGeneric(ByVal data As Object)
            ' CType unboxes data and raises InvalidCastException if data holds anything other than
            ' a struct_TANDELTAAUTO.
            Dim td As struct_TANDELTAAUTO = CType(data, struct_TANDELTAAUTO)
            ' A reactor array that is not Nothing, even an empty one, decides that the reactor
            ' array is written.
            If REACTOR_TAN_DELTAAUTO IsNot Nothing Then
                For i As Integer = 0 To REACTOR_TAN_DELTAAUTO.Length - 1
                    ' The first reactor result with the same test type is replaced, and the method
                    ' returns.
                    If REACTOR_TAN_DELTAAUTO(i).TDTestType = td.TDTestType Then REACTOR_TAN_DELTAAUTO(i) = td : Return
                Next
                ' No result has this test type yet, so td is appended. Example: Length 2 becomes
                ' 3, and td goes to index 2.
                ReDim Preserve REACTOR_TAN_DELTAAUTO(REACTOR_TAN_DELTAAUTO.Length)
                REACTOR_TAN_DELTAAUTO(REACTOR_TAN_DELTAAUTO.Length - 1) = td
            ElseIf TAN_DELTAAUTO IsNot Nothing AndAlso TAN_DELTAAUTO.Length > 0 Then
                TAN_DELTAAUTO(0) = td
            Else
                ' Neither array holds a result, so a plain array of one element is created.
                TAN_DELTAAUTO = New struct_TANDELTAAUTO() {td}
            End If
        End Sub

        Public Sub SaveTanDelta(ByVal testtype As MODULE_ID, ByVal data As Object)
            ' The result with data's key is replaced; without a matching key nothing is stored.
            SaveTest(testtype, data)
        End Sub
#End Region

#Region "Helpers"
        ''' <summary>The result array of a module, or Nothing for a module without one.</summary>
        Private Function TestArray(ByVal t As MODULE_ID) As Array
            ' Arrays come back typed as Array so that callers can handle every result type through
            ' reflection. The array returned is the database's own, so SetValue on it writes into
            ' the database.
            Select Case t
                Case MODULE_ID.MANUAL_MEASURE : Return Man_Measure
                Case MODULE_ID.RESISTANCE : Return Resistance
                Case MODULE_ID.TANGENT_DELTAAUTO : Return TAN_DELTAAUTO
                Case MODULE_ID.CT_MANUAL_MEASURE : Return CT_Man_Measure
                Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE : Return CT_RatioI
                Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE : Return CT_BurdenSS
                Case MODULE_ID.CT_EXCITATION_CURVE : Return CT_Excitation
                Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE : Return CT_Winding
                Case MODULE_ID.CT_VOLTAGE_WITHSTAND : Return CT_Withstand
                Case MODULE_ID.CT_POLARITY_BY_IMPULSES : Return CT_Polarity
                Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE : Return CT_RatioV
                Case MODULE_ID.CT_ROGOWSKY_RATIO : Return CT_Rogowski
                Case MODULE_ID.CT_LOW_POWER_RATIO : Return CT_LowPower
                Case MODULE_ID.CT_TANGENT_DELTAAUTO : Return CT_TAN_DELTAAUTO
                Case MODULE_ID.CT_RATIO_POLARITY_IEC9 : Return CT_IEC9
                Case MODULE_ID.CT_ALF : Return CT_ALF
                Case MODULE_ID.VT_MANUAL_MEASURE : Return VT_Man_Measure
                Case MODULE_ID.VT_RATIO : Return VT_Ratio
                Case MODULE_ID.VT_BURDEN : Return VT_Burden
                Case MODULE_ID.VT_RATIO_ELECTRONICS : Return VT_RatioElec
                Case MODULE_ID.VT_VOLTAGE_WITHSTAND : Return VT_Withstand
                Case MODULE_ID.VT_POLARITY_BY_IMPULSES : Return VT_Polarity
                Case MODULE_ID.VT_TANGENT_DELTAAUTO : Return VT_TAN_DELTAAUTO
                Case MODULE_ID.VT_RATIO_POLARITY_IEC9 : Return VT_IEC9
                Case MODULE_ID.PT_MANUAL_MEASURE : Return PT_Man_Measure
                Case MODULE_ID.PT_RATIO : Return PT_RatioTap
                Case MODULE_ID.PT_WINDING_RESISTANCE : Return PT_Winding
                Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO : Return PT_WindingAuto
                Case MODULE_ID.PT_VOLTAGE_WITHSTAND : Return PT_Withstand
                Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE : Return PT_ShortZ
                Case MODULE_ID.PT_NO_LOAD_CURRENT : Return PT_NoLoadI
                Case MODULE_ID.PT_TANGENT_DELTAAUTO : Return PT_TAN_DELTAAUTO
                Case MODULE_ID.PT_VECTORGROUP : Return PT_VectorGroup
                Case MODULE_ID.PT_DEMAGNETIZER : Return PT_Demagnetizer
                Case MODULE_ID.PT_MAGNETICUNBALANCE : Return PT_MagneticUnbalance
                Case MODULE_ID.CB_MANUAL_MEASURE : Return CB_Man_Measure
                Case MODULE_ID.CB_RESISTANCE : Return CB_Resistance
                Case MODULE_ID.CB_TANGENT_DELTAAUTO : Return CB_TAN_DELTAAUTO
                Case MODULE_ID.GG_MANUAL_MEASURE : Return GG_Man_Measure
                Case MODULE_ID.GG_RESISTANCE : Return GG_Resistance
                Case MODULE_ID.GG_EARTHRESISTANCE : Return GG_EarthResistance
                Case MODULE_ID.GG_SOILRESISTIVITY : Return GG_SoilResistivity
                Case MODULE_ID.STEP_AND_TOUCH : Return GG_StepAndTouch
                Case MODULE_ID.LINE_IMPEDANCE : Return GG_LineImpedance
            End Select
            ' Any MODULE_ID value not listed, including those with no result array, gives Nothing,
            ' which callers treat as no results.
            Return Nothing
        End Function

        ''' <summary>
        ''' This is the reverse of TestArray. value must be an array of the field's element type,
        ''' otherwise the conversion raises InvalidCastException; an unlisted t stores nothing.
        ''' </summary>
        Private Sub SetTestArray(ByVal t As MODULE_ID, ByVal value As Array)
            Select Case t
                Case MODULE_ID.MANUAL_MEASURE : Man_Measure = value
                Case MODULE_ID.RESISTANCE : Resistance = value
                Case MODULE_ID.TANGENT_DELTAAUTO : TAN_DELTAAUTO = value
                Case MODULE_ID.CT_MANUAL_MEASURE : CT_Man_Measure = value
                Case MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE : CT_RatioI = value
                Case MODULE_ID.CT_BURDEN_SECONDARY_SIDE : CT_BurdenSS = value
                Case MODULE_ID.CT_EXCITATION_CURVE : CT_Excitation = value
                Case MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE : CT_Winding = value
                Case MODULE_ID.CT_VOLTAGE_WITHSTAND : CT_Withstand = value
                Case MODULE_ID.CT_POLARITY_BY_IMPULSES : CT_Polarity = value
                Case MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE : CT_RatioV = value
                Case MODULE_ID.CT_ROGOWSKY_RATIO : CT_Rogowski = value
                Case MODULE_ID.CT_LOW_POWER_RATIO : CT_LowPower = value
                Case MODULE_ID.CT_TANGENT_DELTAAUTO : CT_TAN_DELTAAUTO = value
                Case MODULE_ID.CT_RATIO_POLARITY_IEC9 : CT_IEC9 = value
                Case MODULE_ID.CT_ALF : CT_ALF = value
                Case MODULE_ID.VT_MANUAL_MEASURE : VT_Man_Measure = value
                Case MODULE_ID.VT_RATIO : VT_Ratio = value
                Case MODULE_ID.VT_BURDEN : VT_Burden = value
                Case MODULE_ID.VT_RATIO_ELECTRONICS : VT_RatioElec = value
                Case MODULE_ID.VT_VOLTAGE_WITHSTAND : VT_Withstand = value
                Case MODULE_ID.VT_POLARITY_BY_IMPULSES : VT_Polarity = value
                Case MODULE_ID.VT_TANGENT_DELTAAUTO : VT_TAN_DELTAAUTO = value
                Case MODULE_ID.VT_RATIO_POLARITY_IEC9 : VT_IEC9 = value
                Case MODULE_ID.PT_MANUAL_MEASURE : PT_Man_Measure = value
                Case MODULE_ID.PT_RATIO : PT_RatioTap = value
                Case MODULE_ID.PT_WINDING_RESISTANCE : PT_Winding = value
                Case MODULE_ID.PT_WINDING_RESISTANCE_AUTO : PT_WindingAuto = value
                Case MODULE_ID.PT_VOLTAGE_WITHSTAND : PT_Withstand = value
                Case MODULE_ID.PT_SHORT_CIRCUIT_IMPEDANCE : PT_ShortZ = value
                Case MODULE_ID.PT_NO_LOAD_CURRENT : PT_NoLoadI = value
                Case MODULE_ID.PT_TANGENT_DELTAAUTO : PT_TAN_DELTAAUTO = value
                Case MODULE_ID.PT_VECTORGROUP : PT_VectorGroup = value
                Case MODULE_ID.PT_DEMAGNETIZER : PT_Demagnetizer = value
                Case MODULE_ID.PT_MAGNETICUNBALANCE : PT_MagneticUnbalance = value
                Case MODULE_ID.CB_MANUAL_MEASURE : CB_Man_Measure = value
                Case MODULE_ID.CB_RESISTANCE : CB_Resistance = value
                Case MODULE_ID.CB_TANGENT_DELTAAUTO : CB_TAN_DELTAAUTO = value
                Case MODULE_ID.GG_MANUAL_MEASURE : GG_Man_Measure = value
                Case MODULE_ID.GG_RESISTANCE : GG_Resistance = value
                Case MODULE_ID.GG_EARTHRESISTANCE : GG_EarthResistance = value
                Case MODULE_ID.GG_SOILRESISTIVITY : GG_SoilResistivity = value
                Case MODULE_ID.STEP_AND_TOUCH : GG_StepAndTouch = value
                Case MODULE_ID.LINE_IMPEDANCE : GG_LineImpedance = value
            End Select
        End Sub

        Private Sub Append(ByVal t As MODULE_ID, ByVal item As Object)
            Dim a As Array = TestArray(t)
            ' n is 0 when the module has no array yet.
            Dim n As Integer = If(a Is Nothing, 0, a.Length)
            ' The element type comes from the existing array, or from item's runtime type when
            ' there is none. Example: with Man_Measure Nothing and a boxed struct_MANMEASURE, this
            ' creates struct_MANMEASURE(0) of length 1.
            Dim b As Array = Array.CreateInstance(If(a Is Nothing, item.GetType, a.GetType.GetElementType), n + 1)
            ' The n old elements are copied; the new array has one free slot at index n.
            If n > 0 Then Array.Copy(a, b, n)
            ' SetValue copies the value out of the box, so later changes to item do not reach the
            ' array.
            b.SetValue(item, n)
            ' The new array replaces the old one; any earlier reference taken from TestArray now
            ' points at the old array.
            SetTestArray(t, b)
        End Sub

        ''' <summary>
        ''' This is a linear search that returns the first index whose key equals key, or -1.
        ''' </summary>
        Private Function IndexOfKey(ByVal t As MODULE_ID, ByVal key As Integer) As Integer
            Dim a As Array = TestArray(t)
            If a IsNot Nothing Then
                For i As Integer = 0 To a.Length - 1
                    If KeyOf(a.GetValue(i)) = key Then Return i
                Next
            End If
            Return -1
        End Function

        ''' <summary>Gives data a new key, appends it to the plan row's array and its key to the row.</summary>
        Private Sub AddToPlan(ByRef plan As struct_Testplan, ByRef data As Object)
            ' data gets a new key even if it already had one, so a result added twice gets two
            ' different keys.
            Dim key As Integer = GenerateOrdinalKey()
            SetField(data, "OrdinalKey", key)
            ' plan.testtype chooses which result array receives data.
            Append(plan.testtype, data)
            ' A row read without a key list gets an empty one before the key is added.
            If plan.OrdinalKey Is Nothing Then plan.OrdinalKey = New Integer() {}
            plan.AddOrdinalKey(key)
        End Sub

        Private Sub RemoveFromPlan(ByRef plan As struct_Testplan, ByVal index As Integer)
            Dim a As Array = TestArray(plan.testtype)
            ' The key is read before the element is dropped, so the row can lose it at the end.
            Dim key As Integer = KeyOf(a.GetValue(index))
            ' index must be a valid position in the array. Example: with length 4 and index 1,
            ' element 0 is copied to b(0) and elements 2 to 3 go to b(1) to b(2).
            Dim b As Array = Array.CreateInstance(a.GetType.GetElementType, a.Length - 1)
            Array.Copy(a, 0, b, 0, index)
            Array.Copy(a, index + 1, b, index, a.Length - index - 1)
            SetTestArray(plan.testtype, b)
            ' The key is removed only when the row lists it.
            If plan.OrdinalKey IsNot Nothing AndAlso plan.ContainsOrdinalKey(key) Then plan.RemoveOrdinalKey(key)
        End Sub

        ''' <summary>The results of the plan row, in array order.</summary>
        Private Function PlanItems(ByVal plan As struct_Testplan) As List(Of Object)
            ' An empty list is returned when the module has no array or the row has no key list.
            Dim items As New List(Of Object)
            Dim a As Array = TestArray(plan.testtype)
            If a Is Nothing OrElse plan.OrdinalKey Is Nothing Then Return items
            For Each item As Object In a
                ' Membership is decided by key, so the order is the array's order, not the order
                ' of the row's key list.
                If plan.ContainsOrdinalKey(KeyOf(item)) Then items.Add(item)
            Next
            Return items
        End Function

        ''' <summary>
        ''' Index in the plan row's array of its first result whose fields equal the values, or -1;
        ''' no fields matches any result.
        ''' </summary>
        Private Function FindInPlan(ByVal plan As struct_Testplan, ByVal fields() As String, ByVal ParamArray values() As Object) As Integer
            ' fields(f) pairs with values(f), so values must have at least as many elements as
            ' fields.
            Dim a As Array = TestArray(plan.testtype)
            If a Is Nothing OrElse plan.OrdinalKey Is Nothing Then Return -1
            For i As Integer = 0 To a.Length - 1
                Dim item As Object = a.GetValue(i)
                If Not plan.ContainsOrdinalKey(KeyOf(item)) Then Continue For
                Dim match As Boolean = True
                If fields IsNot Nothing Then
                    For f As Integer = 0 To fields.Length - 1
                        ' Both sides are compared as Integer, so enum fields and numeric fields
                        ' match by value.
                        If CInt(GetField(item, fields(f))) <> CInt(values(f)) Then match = False
                    Next
                End If
                If match Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The plan row's result matching field/value pairs, or a blank result (found = False).</summary>
        Private Function FindTest(ByVal plan As struct_Testplan, ByRef found As Boolean, ByVal ParamArray pairs() As Object) As Object
            ' pairs holds name and value in turn. Example: ("Tap", 3) gives fields {"Tap"} and
            ' values {3}; with an odd count, the last element is ignored by the integer division.
            Dim fields(pairs.Length \ 2 - 1) As String
            Dim values(pairs.Length \ 2 - 1) As Object
            For i As Integer = 0 To fields.Length - 1
                fields(i) = CStr(pairs(2 * i))
                values(i) = pairs(2 * i + 1)
            Next
            ' An array passed to a ParamArray parameter is used as the parameter itself, so values
            ' reaches FindInPlan unchanged.
            Dim index As Integer = FindInPlan(plan, fields, values)
            found = index >= 0
            Dim a As Array = TestArray(plan.testtype)
            If found Then Return a.GetValue(index)
            ' With no array there is no element type to build a blank from, so Nothing is returned
            ' with found False.
            If a Is Nothing Then Return Nothing
            ' The blank result is a default structure of the array's element type with OrdinalKey
            ' 0.
            Return Activator.CreateInstance(a.GetType.GetElementType)
        End Function
#End Region
    End Structure

    ''' <summary>The name of the CT tap (1-based) in the first CT header, or the number itself.</summary>
    Public Function GetCTTapName(ByVal tap As Integer, ByVal db As structDatabase) As String
        ' Taps are numbered from 1. Example: tap 1 gives Taps(0).Name; tap 0, a tap past the end,
        ' or a missing header gives the number as text, such as "5".
        If db.CT_Header IsNot Nothing AndAlso db.CT_Header.Length > 0 AndAlso db.CT_Header(0).Taps IsNot Nothing _
            AndAlso tap > 0 AndAlso tap <= db.CT_Header(0).Taps.Length Then Return db.CT_Header(0).Taps(tap - 1).Name
        Return CStr(tap)
    End Function

    Public Function LoadFromXMLFile(ByVal path As String, ByRef db As structDatabase) As LOAD_ERRORS
        ' A missing file gives FILE_NOT_EXISTS before anything is read, and db is not touched.
        If Not File.Exists(path) Then Return LOAD_ERRORS.FILE_NOT_EXISTS
        ' ReadAllText detects the encoding from a byte order mark and reads UTF-8 when there is
        ' none.
        Return LoadFromXMLString(File.ReadAllText(path), db)
    End Function

    ''' <summary>
    ''' Reads a database written by SaveToXML. Text that is no XML gives NOT_VALID_FORMAT, XML that
    ''' is no database gives ERROR_DESERIALIZING; db is left as it was then.
    ''' </summary>
    Public Function LoadFromXMLString(ByVal xml As String, ByRef db As structDatabase) As LOAD_ERRORS
        Try
            ' db is assigned only after Deserialize succeeds, so on any failure the ByRef db keeps
            ' its old value.
            db = CType(Serializer.Deserialize(New StringReader(xml)), structDatabase)
            Return LOAD_ERRORS.NO_ERROR
        Catch ex As InvalidOperationException When TypeOf ex.InnerException Is Xml.XmlException
            Return LOAD_ERRORS.NOT_VALID_FORMAT
        Catch ex As Exception
            ' Any other failure, such as well-formed XML with another root element, gives
            ' ERROR_DESERIALIZING.
            Return LOAD_ERRORS.ERROR_DESERIALIZING
        End Try
    End Function

    ''' <summary>
    ''' Writes db as UTF-8 XML without byte order mark to path, so that the bytes decoded as UTF-8
    ''' load again with LoadFromXMLString; readOnly_ also marks the file read-only. False on failure.
    ''' </summary>
    Public Function SaveToXML(ByVal path As String, ByVal db As structDatabase, ByVal readOnly_ As Boolean) As Boolean
        Try
            ' False means the file is overwritten, not appended to. If the file already exists and
            ' is read-only, creating the writer throws, and the method returns False.
            Using writer As New StreamWriter(path, False, New Text.UTF8Encoding(False))
                Serializer.Serialize(writer, db)
            End Using
            ' The OR keeps the file's other attributes while adding ReadOnly.
            If readOnly_ Then File.SetAttributes(path, File.GetAttributes(path) Or FileAttributes.ReadOnly)
            Return True
        Catch ex As Exception
            ' Any exception, from a bad path or from serialization, gives False; a file left
            ' partly written is not removed.
            Return False
        End Try
    End Function

    Private Function KeyOf(ByVal item As Object) As Integer
        ' OrdinalKey is read by reflection and converted with CInt, so every result type needs a
        ' public field with that name.
        Return CInt(GetField(item, "OrdinalKey"))
    End Function

    Private Function GetField(ByVal item As Object, ByVal name As String) As Object
        ' Type.GetField finds only public fields and returns Nothing for an unknown name, so a
        ' missing field raises NullReferenceException here. The value comes back boxed.
        Return item.GetType.GetField(name).GetValue(item)
    End Function

    ''' <summary>Sets a field of a boxed result held in item.</summary>
    Private Sub SetField(ByRef item As Object, ByVal name As String, ByVal value As Object)
        ' As in GetField, a name that is not a public field gives Nothing, and the next use of f
        ' raises an exception.
        Dim f As Reflection.FieldInfo = item.GetType.GetField(name)
        ' Typed as ValueType so that VB hands SetValue this box, not a copy of it.
        Dim box As ValueType = CType(item, ValueType)
        ' Enum fields go through Enum.ToObject because Convert.ChangeType cannot turn an Integer
        ' into an enum type.
        If f.FieldType.IsEnum Then
            f.SetValue(box, [Enum].ToObject(f.FieldType, value))
        Else
            ' Convert.ChangeType matches other fields' types. For example, an Integer tap goes
            ' into a Double field as 3.0.
            f.SetValue(box, Convert.ChangeType(value, f.FieldType))
        End If
        ' The changed box is put back into the caller's variable, so it surely holds the new field
        ' value.
        item = box
    End Sub

    Private Sub AddDistinct(Of T)(ByRef values() As T, ByVal value As T)
        ' A Nothing list becomes an empty one, so callers can pass an unset array.
        If values Is Nothing Then values = New T() {}
        ' IndexOf compares with Equals. Example: {2,4} stays as it is when adding 4, and becomes
        ' {2,4,5} when adding 5.
        If Array.IndexOf(values, value) >= 0 Then Return
        ' ReDim takes an upper bound, so using the old Length as the bound adds exactly one slot
        ' at the end.
        ReDim Preserve values(values.Length)
        values(values.Length - 1) = value
    End Sub

End Module
End Namespace
