Imports System.IO
Imports STSPrint
Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPrint.MDDatabase

Public Class ModelTests

    ''' <summary>
    ''' Serializes a database to an XML string, so two databases can be compared through everything
    ''' the serializer writes instead of field by field.
    ''' </summary>
    Private Shared Function ToXml(ByVal db As structDatabase) As String
        Dim writer As New StringWriter
        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(structDatabase))
        serializer.Serialize(writer, db)
        Return writer.ToString
    End Function

    ''' <summary>
    ''' Builds a zeroed key table indexed by winding side (0 to 2) and tap (0 to 49); AddTestByKey
    ''' sets a cell to 1 when that side and tap get a result, and RemoveTestByKey resets it to 0.
    ''' </summary>
    Private Shared Function NewKeys() As Integer(,)
        Dim keys(2, 49) As Integer
        Return keys
    End Function

    <Fact>
    Public Sub DatabaseWithCtAndPtResultsSavesAndLoadsBackEqual()
        Dim db As New structDatabase
        ReDim db.CT_Header(0)
        db.CT_Header(0).Substation = "North"
        db.AddTestPlan(MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Dim ratio As New struct_CT_RATIOI With {.NomIPrimary = 1000.5}
        ' The tap list starts empty; AddTestMultiTap appends the tap it adds to it.
        Dim taps() As Integer = {}
        db.AddTestMultiTap(db.CT_TestPlan(0), ratio, taps, 1, 1)
        db.AddTestPlan(MODULE_ID.PT_RATIO, MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER)
        Dim ptRatio As New struct_PT_RATIO With {.TestV = 10}
        db.AddTestBySides(db.PT_TestPlan(0), ptRatio, Nothing, PT_RATIOTYPE.HV_LV_, Nothing, Nothing, 2, 0, Nothing, 1, 0, Nothing, 1, 0)
        ' GetTempFileName creates an empty file, so the file already exists when SaveToXML writes
        ' to it.
        Dim file As String = Path.GetTempFileName()

        Assert.True(SaveToXML(file, db, False))
        Dim loaded As New structDatabase
        ' The bytes as downloaded from the instrument, decoded as UTF-8, load too.
        Assert.Equal(ErrorEnums.LOAD_ERRORS.NO_ERROR, LoadFromXMLString(Text.Encoding.UTF8.GetString(IO.File.ReadAllBytes(file)), loaded))
        Assert.Equal(ErrorEnums.LOAD_ERRORS.NO_ERROR, LoadFromXMLFile(file, loaded))

        ' Equal serialized text means the load restored the header, both plans, both results and
        ' their ordinal keys.
        Assert.Equal(ToXml(db), ToXml(loaded))
        Assert.Equal(1000.5, loaded.CT_RatioI(0).NomIPrimary)
        ' A plan row points to its result through that result's ordinal key, stored in the row's
        ' OrdinalKey list.
        Assert.Equal(loaded.PT_RatioTap(0).OrdinalKey, loaded.PT_TestPlan(0).OrdinalKey(0))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub LoadReportsMissingFileAndTextThatIsNoXml()
        Dim db As New structDatabase
        ' A new GUID under the temp folder names a file that does not exist, so the loader must
        ' report FILE_NOT_EXISTS rather than fail in another way.
        Assert.Equal(ErrorEnums.LOAD_ERRORS.FILE_NOT_EXISTS, LoadFromXMLFile(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString), db))
        Assert.Equal(ErrorEnums.LOAD_ERRORS.NOT_VALID_FORMAT, LoadFromXMLString("not xml", db))
    End Sub

    <Fact>
    Public Sub CloneIsDeep()
        Dim db As New structDatabase
        db.AddTestPlan(MODULE_ID.CT_VOLTAGE_WITHSTAND, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        db.AddTestNoTap(db.CT_TestPlan(0), New struct_CT_WITHSTAND)

        ' Removing the test from the copy must leave the original's result array and plan keys
        ' untouched, which only holds if Clone copies those arrays.
        Dim copy As structDatabase = CType(db.Clone, structDatabase)
        copy.RemoveTestNoTap(copy.CT_TestPlan(0))

        Assert.Single(db.CT_Withstand)
        Assert.Single(db.CT_TestPlan(0).OrdinalKey)
    End Sub

    <Fact>
    Public Sub MultiTapAddsOncePerTapAndRemoveFreesTheTap()
        Dim db As New structDatabase
        db.AddTestPlan(MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Dim taps() As Integer = {}
        Dim lastTap As Integer = 1
        Dim ratio As New struct_CT_RATIOI

        ' Adding tap 2 a second time is refused, so each tap holds one result; the first add
        ' writes the tap and the new ordinal key back into ratio.
        Assert.True(db.AddTestMultiTap(db.CT_TestPlan(0), ratio, taps, 2, lastTap))
        Assert.False(db.AddTestMultiTap(db.CT_TestPlan(0), ratio, taps, 2, lastTap))
        Assert.Equal({2}, taps)
        Assert.Equal(2, ratio.Tap)
        Assert.Equal(ratio.OrdinalKey, db.CT_TestPlan(0).OrdinalKey(0))
        Dim found As Boolean
        db.GetTestMultiTap(db.CT_TestPlan(0), 2, found)
        Assert.True(found)

        ' Removing tap 2 frees it in the tap list and deletes its result, so the lookup then finds
        ' nothing.
        Assert.True(db.RemoveTestMultiTap(db.CT_TestPlan(0), taps, 2, lastTap))
        db.GetTestMultiTap(db.CT_TestPlan(0), 2, found)
        Assert.False(found)
        Assert.Empty(taps)
        Assert.Empty(db.CT_RatioI)
    End Sub

    <Fact>
    Public Sub ByKeyAddMarksSideAndTapAndSelectsOnlyWhenAsked()
        Dim db As New structDatabase
        db.AddTestPlan(MODULE_ID.PT_NO_LOAD_CURRENT, MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER)
        Dim keys = NewKeys()
        Dim lastSide As PT_WINDING_SIDE = PT_WINDING_SIDE.HV_
        Dim lastTap As Integer = 1

        ' With the last argument False, lastSide stays HV_, yet the key cell for LV_ and tap 3 is
        ' set to 1; the second add is refused because that cell is already taken.
        Assert.True(db.AddTestByKey(db.PT_TestPlan(0), New struct_PT_NOLOADI, keys, PT_WINDING_SIDE.LV_, lastSide, 3, lastTap, False))
        Assert.Equal(PT_WINDING_SIDE.HV_, lastSide)
        Assert.Equal(1, keys(PT_WINDING_SIDE.LV_, 3))
        Assert.False(db.AddTestByKey(db.PT_TestPlan(0), New struct_PT_NOLOADI, keys, PT_WINDING_SIDE.LV_, lastSide, 3, lastTap, True))

        Dim found As Boolean
        Dim test As struct_PT_NOLOADI = db.GetTestByKey(db.PT_TestPlan(0), PT_WINDING_SIDE.LV_, 3, found)
        Assert.True(found)
        Assert.Equal(3, test.Tap)

        ' Removal clears the key cell and the plan row's reference to the result.
        Assert.True(db.RemoveTestByKey(db.PT_TestPlan(0), keys, PT_WINDING_SIDE.LV_, lastSide, 3, lastTap))
        Assert.Equal(0, keys(PT_WINDING_SIDE.LV_, 3))
        Assert.Empty(db.PT_TestPlan(0).OrdinalKey)
    End Sub

    <Fact>
    Public Sub BySidesRemoveKeepsTapsStillUsedByAnotherResult()
        Dim db As New structDatabase
        db.AddTestPlan(MODULE_ID.PT_RATIO, MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER)
        Dim types() As PT_RATIOTYPE = {}
        Dim hv() As Integer = {}, lv() As Integer = {}, t() As Integer = {}
        Dim lastType As PT_RATIOTYPE, lastHV, lastLV, lastT As Integer
        ' Two results share HV tap 1 and T tap 1 and differ only in LV tap (1 and 2); a third add
        ' with the same taps 1, 2, 1 is refused as a duplicate.
        db.AddTestBySides(db.PT_TestPlan(0), New struct_PT_RATIO, types, PT_RATIOTYPE.HV_LV_, lastType, hv, 1, lastHV, lv, 1, lastLV, t, 1, lastT)
        db.AddTestBySides(db.PT_TestPlan(0), New struct_PT_RATIO, types, PT_RATIOTYPE.HV_LV_, lastType, hv, 1, lastHV, lv, 2, lastLV, t, 1, lastT)
        Assert.False(db.AddTestBySides(db.PT_TestPlan(0), New struct_PT_RATIO, types, PT_RATIOTYPE.HV_LV_, lastType, hv, 1, lastHV, lv, 2, lastLV, t, 1, lastT))

        ' The last selected taps (1, 2, 1) pick the result to remove.
        Assert.True(db.RemoveTestBySides(db.PT_TestPlan(0), PT_RATIOTYPE.HV_LV_, hv, lastHV, lv, lastLV, t, lastT))

        ' After the (1, 2, 1) result is removed, LV tap 2 is freed, but HV tap 1 and LV tap 1 stay
        ' because the (1, 1, 1) result still uses them.
        Assert.Single(db.PT_RatioTap)
        Assert.Equal(1, db.PT_RatioTap(0).TapSecondary)
        Assert.Equal({1}, hv)
        Assert.Equal({1}, lv)
    End Sub

    <Fact>
    Public Sub TanDeltaAddsOnePerTestType()
        Dim db As New structDatabase
        db.AddTestPlan(MODULE_ID.CT_TANGENT_DELTAAUTO, MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER)
        Dim types() As TDTESTTYPE = {}
        Dim lastType As TDTESTTYPE
        Dim td As New struct_TANDELTAAUTO With {.TDTestType = TDTESTTYPE.CT_}

        ' Each tan delta test type holds a single result, so a second add of type CT_ returns
        ' False.
        Assert.True(db.AddTanDelta(db.CT_TestPlan(0), td, types, lastType))
        Assert.False(db.AddTanDelta(db.CT_TestPlan(0), td, types, lastType))
        Assert.Equal(TDTESTTYPE.CT_, lastType)
        Assert.True(db.RemoveTanDelta(db.CT_TestPlan(0), types, TDTESTTYPE.CT_, lastType))
        Assert.Empty(types)
    End Sub

    <Fact>
    Public Sub FixZeroOrdinalKeyRenumbersResultAndItsPlanRow()
        Dim db As New structDatabase
        ' The result with key 0 is listed in the plan row together with a result keyed 7.
        db.CT_RatioI = {New struct_CT_RATIOI With {.OrdinalKey = 0}, New struct_CT_RATIOI With {.OrdinalKey = 7}}
        db.CT_TestPlan = {New struct_Testplan With {.testtype = MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, .OrdinalKey = {0, 7}}}

        ' The zero key is replaced by a fresh key above 7, and the plan row's 0 becomes that key
        ' in the same place, so {0, 7} turns into {k, 7}; later keys are generated above k.
        db.FixZeroOrdinalKey()

        Dim key As Integer = db.CT_RatioI(0).OrdinalKey
        Assert.True(key > 7)
        Assert.Equal({key, 7}, db.CT_TestPlan(0).OrdinalKey)
        Assert.True(db.GenerateOrdinalKey() > key)
    End Sub

    ' The panels edit a stored result through its Clone (ucPTWindingAuto, ucCTBurdenSS).
    <Fact>
    Public Sub PanelCopyOfAResultKeepsGroupAndPassFail()
        ' Clone must keep both a plain enum field and a pass/fail value nested two structures
        ' deep.
        Dim w As New struct_PT_WINDINGAUTO With {.Group = Combos.GROUP_SECONDARY_.yn_}
        Assert.Equal(Combos.GROUP_SECONDARY_.yn_, CType(w.Clone(), struct_PT_WINDINGAUTO).Group)
        Dim b As New struct_CT_BURDEN
        b.ResultValidity.Burden.PassFail = PASSFAIL_.FAIL_
        Assert.Equal(PASSFAIL_.FAIL_, CType(b.Clone(), struct_CT_BURDEN).ResultValidity.Burden.PassFail)
    End Sub

End Class
