' Builds a complete demo result document for one instrument type and opens it in a new maximized
' result window inside the main MDI form. LoadFormDemoMode picks a branch from ResultType. It
' fills that type's header and a random number of test records for each kind of test, using Rnd,
' and records them in the type's test-plan array. Two running counters link records to plan rows:
' nItems is the index of the last plan row written and iPrevIndex the next free ordinal key. Keys
' are therefore unique across all test kinds of one document, and each plan row's OrdinalKey lists
' the keys it covers. The class field _fileIdx numbers documents across calls. The procedure name
' is added to Utilities.gcNomProc at entry and removed at exit, and errors go to the shared
' GestError handler.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.File
Imports STSPrint
Imports System.Data.OleDb
Imports Resco.Zip
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Environment

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


#Region "Procedures to Create the form"

    '------------------------------------------------------------------------------
    ' LOAD FORM
    '------------------------------------------------------------------------------
    Private Sub LoadFormDemoMode(ByVal ResultType As MD_STSPRO.RESULT_TYPE)

        ' Registers this procedure's name in the shared procedure-name collection. The matching
        ' Remove at Init_exit runs on both the normal path and the error path, so every way out
        ' must reach that label.
        Utilities.gcNomProc.Add("FrmMenu:LoadFormDemoMode")

        ' Any run-time error jumps to Init_err, where GestError's return code decides whether to
        ' retry the failing statement, skip it, or leave through Init_exit.
        On Error GoTo Init_err

        ' -----------------------------------------------------------------
        'Creates a new (empty) Result document
        ' -----------------------------------------------------------------

        'Load instance of result form
        Dim resultForm As New FrmResult
        Dim i As Integer
        ' Captured once, so the header's FileDate and SwInfo.SW_DateTime come from the same
        ' instant. Each test's Evaluation.data reads Now again, so those times can differ
        ' slightly.
        Dim dt As Date = Now
        Dim s As String
        Dim counter As Integer
        Dim RndChar As Integer
        ' Reused as the item count of each test kind in turn. Every block overwrites it before use
        ' and afterwards adds it to iPrevIndex.
        Dim NrRes As Integer
        ' Number of CT taps. Each per-tap test count is clamped to it, so Taps(i) and the tap
        ' numbers i + 1 stay within the taps that were created.
        Dim NrTaps As Integer

        ' Seeds Rnd from the system timer, so each call gives a different serial number, different
        ' counts and different values.
        Randomize()

        ' Defines serial number
        s = ""
        ' Builds a six-character serial. Rnd is in [0,1), so Int(26 * Rnd() + 65) lies in 65..90,
        ' the ASCII codes of uppercase A to Z. Whichever header is filled below uses this same
        ' serial.
        For counter = 0 To 5
            RndChar = CInt(Int((26 * Rnd()) + 65))
            s = s & Chr(RndChar)
        Next

        Dim result_db As New MDDatabase.structDatabase
        ' Index of the last test-plan row written. Starting at -1 lets the first nItems + 1
        ' followed by ReDim Preserve create row 0. Each block raises it once for every plan row it
        ' adds.
        Dim nItems As Integer = -1
        ' Next free ordinal key. Each block gives its items keys iPrevIndex .. iPrevIndex + NrRes
        ' - 1 and then advances this by NrRes. For example, 3 ratio tests take keys 0 to 2, and 2
        ' burden tests then take keys 3 and 4.
        Dim iPrevIndex As Integer = 0

        ' Key list for one test-plan row. Each block allocates a new array (ReDim) before filling
        ' it, so the array already stored in an earlier row's OrdinalKey is not overwritten by the
        ' next block.
        Dim mstyleMap() As Integer = Nothing
        ' Local per-kind arrays. Each is filled in full and then assigned in one step to the
        ' matching result_db field.
        Dim Ratio_mstyle() As structures.struct_CT_RATIOI
        Dim Burden_mstyle() As structures.struct_CT_BURDEN
        Dim Excitation_mstyle() As structures.struct_CT_EXCITATION
        Dim RatioV_mstyle() As structures.struct_CT_RATIOV
        ' Scratch integer used for random picks and, in the excitation and CB blocks, as a loop
        ' counter. Every use assigns it before reading it.
        Dim b As Integer

        ' Makes the new result window a child of the application's main MDI form before it is
        ' shown.
        resultForm.MdiParent = MDGlobal.g_fMain

        ' Each branch fills only the header and arrays of its own instrument type. TANDELTA and
        ' REACTOR fill only TAN_DELTAAUTO and write no file header or test plan.
        Select Case ResultType
            ' CT branch: a header with 1..51 taps, then a series of optional test kinds, each
            ' skipped when its random count comes out as 0.
            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER

                ' ...generates File Header
                _fileIdx += 1
                ' _fileIdx was incremented just above and is a field kept between calls, so
                ' consecutive demo documents get consecutive indexes and names such as "CT Demo
                ' 4". The date is formatted as four-digit year, month and day joined by hyphens,
                ' and the length starts at 0.
                result_db.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                result_db.FileHeader.FileIdx = _fileIdx
                result_db.FileHeader.FileDate = Format(dt, "yyyy-MM-dd")
                result_db.FileHeader.FileName = "CT Demo " & _fileIdx
                result_db.FileHeader.FileLength = 0

                'default not checked
                result_db.FileHeader.FileSelected = False
                ' Generates a random number of taps
                NrTaps = Int(51 * Rnd()) + 1

                ' Adds Header Info
                ReDim result_db.CT_Header(0)
                ' Single CT header. Its Taps array is sized from NrTaps, which is 1..51 because
                ' Int(51 * Rnd()) yields 0..50. The current-ratio block later reads the taps'
                ' PrimaryCurrent.
                With result_db.CT_Header(0)
                    .Substation = "MILANO"
                    .Feeder = "RHO"
                    .Phase = CT_PHASE_.PHASE_A
                    .Location = "NEW YORK"
                    .Operator_ = "JOHN DOE"
                    .Manufacturer = "SIEMENS"
                    .Model = "NDPXM"
                    .SerialNumber = s
                    .SecondaryCurrent = 5

                    ' Int(4 * Rnd()) gives 0..3. Values 1 to 3 match the explicit cases and 0
                    ' falls to Case Else, so each of the four standard/type/class combinations is
                    ' equally likely.
                    b = Int(4 * Rnd()) + 0
                    Select Case b
                        Case 1
                            .Standard = CT_EXT_STANDARD.ANSI30_
                            .CTType = CT_TYPE.MEASURING_
                            .Class_ = 2
                        Case 2
                            .Standard = CT_EXT_STANDARD.ANSI30_
                            .CTType = CT_TYPE.PROTECTION_
                            .Class_ = 1

                        Case 3
                            .Standard = CT_EXT_STANDARD.IEC_BS_
                            .CTType = CT_TYPE.MEASURING_
                            .Class_ = 3

                        Case Else
                            .Standard = CT_EXT_STANDARD.IEC_BS_
                            .CTType = CT_TYPE.PROTECTION_
                            .Class_ = 13

                    End Select
                    ' Fixed nominal burden, factor, power factor, capacitance and dissipation
                    ' values for the demo header.
                    .Burden = 1
                    .Factor = 2
                    .PowerFactor = 3
                    .Cn1 = 1.5 / 10000000000.0#
                    .Td1 = 0.000045
                    .Cn2 = 1.8 / 10000000000.0#
                    .Td2 = 0.000036

                    ' Switches on every tolerance check listed here, each with a fixed tolerance
                    ' value where one is set.
                    .Tolerances.ChkAll = True
                    .Tolerances.ChkRatio = True
                    .Tolerances.TolRatio = 80

                    .Tolerances.ChkBurdenVA = True
                    .Tolerances.ChkBurdenCosFi = True
                    .Tolerances.TolBurdenCosFi = 90

                    .Tolerances.ChkClamp = True
                    .Tolerances.TolClamp = 100

                    .Tolerances.ChkPolarity = True
                    .Tolerances.TolPolarity = 110

                    .Tolerances.ChkKneeV = True
                    .Tolerances.ChkKneeI = True

                    .Tolerances.ChkResistance = True

                    .Tolerances.ChkCapacitance = True
                    .Tolerances.TolCapacitance = 120

                    .Tolerances.ChkDF = True
                    .Tolerances.TolDF = 130

                    ' adds CT Taps
                    ReDim .Taps(NrTaps - 1)
                    ' Taps are numbered and named from 1 (T1, T2, ...). For the first tap,
                    ' VoltageKnee = 235 + 160/240 ≈ 235.67 and CurrentKnee = e / 1000 ≈ 0.00272.
                    ' With at most 51 taps, i stays far below 1000, so the divisor 1000 - i is
                    ' never zero.
                    For i = 0 To NrTaps - 1
                        .Taps(i).Number = i + 1
                        .Taps(i).Name = "T" & (i + 1)
                        .Taps(i).PrimaryCurrent = 5
                        .Taps(i).VoltageKnee = 235 + (160 / 240 * (i + 1))
                        .Taps(i).CurrentKnee = Math.Exp(i + 1) / (1000 - i)

                    Next

                End With

                ' Adds Test Result relevant to CT Ratio by Current
                ' a) Tests Count
                ' Generates a random number of tests
                NrRes = Int(51 * Rnd())

                ' NrRes is 0..50. Zero skips this test kind entirely, leaving CT_RatioI unassigned
                ' and adding no plan row.
                If NrRes > 0 Then
                    ' Clamping to NrTaps keeps Taps(i) in range inside the loop below and gives at
                    ' most one test per tap.
                    If NrRes > NrTaps Then NrRes = NrTaps
                    ' a) Adds Ratio Tests
                    ReDim Ratio_mstyle(NrRes - 1)     ' Gets mstyle Item (Main)
                    ReDim mstyleMap(NrRes - 1)  ' Resets the style map array

                    ' b) Updates result Test Plan)
                    nItems = nItems + 1
                    ' Grows the plan by one row and keeps the rows written by earlier blocks. The
                    ' row's rowid equals its own index.
                    ReDim Preserve result_db.CT_TestPlan(nItems)
                    result_db.CT_TestPlan(nItems).rowid = nItems ' mstyle Item (Main)
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i ' mstyle Item (Item)
                    Next i
                    ' One plan row covers all current-ratio tests of this block, so its OrdinalKey
                    ' holds NrRes keys. These match, position by position, the OrdinalKey each
                    ' item receives below.
                    result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE

                    ' c) Adds Demo Data
                    For i = 0 To NrRes - 1

                        ' Assigns mstyle Item (Subitem)
                        With Ratio_mstyle(i)

                            ' The item's key equals the value at the same position in mstyleMap,
                            ' which is what links the item to its plan row.
                            .OrdinalKey = iPrevIndex + i

                            ' Int(1 * Rnd()) is 0 for every Rnd value below 1, so evaluated always
                            ' receives 0, while execution below gets 0..3. Option Strict Off lets
                            ' these integers be stored in the evaluation fields as they stand. The
                            ' same pattern recurs in the later blocks.
                            b = Int(1 * Rnd()) + 0
                            .Evaluation.evaluated = b

                            b = Int(4 * Rnd()) + 0
                            .Evaluation.execution = b

                            ' Each item's evaluation time is read from Now at the moment the item
                            ' is built.
                            .Evaluation.data = Now

                            .Tap = i + 1                            ' Tap

                            ' Ratio - Current
                            .NomIPrimary = 600
                            ' When taps exist, the tap's PrimaryCurrent is used as the secondary
                            ' nominal. Taps(i) is in range because NrRes was clamped to NrTaps.
                            If result_db.CT_Header(0).Taps Is Nothing Or NrRes = 0 Then
                                .NomISecondary = 5
                            Else
                                .NomISecondary = result_db.CT_Header(0).Taps(i).PrimaryCurrent
                            End If

                            ' Whatever the branch above chose, NomISecondary ends as 1, so
                            ' NomIRatio = 600 / 1 = 600.
                            .NomISecondary = 1

                            'this need, otherwise if the two conditions are true, error on division can occour
                            If (.NomISecondary) Then
                                .NomIRatio = .NomIPrimary / .NomISecondary
                            End If
                            If .NomIRatio = 0 Then
                                .NomIRatio = 1
                            End If

                            ' GetOutputRandomRange is given the module id and the database that is
                            ' still being built.
                            .TestRange = GetOutputRandomRange(structures.MODULE_ID.CT_RATIO_POLARITY_CURRENT_MODE, result_db)
                            .TestI = 200
                            .TestFrequency = 50
                            ' The measured primary grows by 1 per tap. For i = 0 it is 205.8,
                            ' which gives MeasISecondary = 205.8 / 600 = 0.343.
                            .MeasIPrimary = 204.8 + (i + 1)
                            .MeasISecondary = .MeasIPrimary / .NomIRatio
                            .MeasISecondaryAngle = -0.00057
                            ' 1) Options part
                            .MeasCurrentClamp.Enabled = True
                            .MeasCurrentClamp.Primary = 10
                            .MeasCurrentClamp.Secondary = 1
                            .MeasCurrentClamp.Output = CLAMP_OUTPUT.AC_3V_

                            ' Int(2 * Rnd()) + 1 is 1 or 2, so MeasIManualInput is False or True
                            ' with equal chance.
                            b = Int(2 * Rnd()) + 1
                            .MeasIManualInput = IIf(b = 1, False, True)

                            .ResCorrectedISec = 5
                            .ResRatio = 40
                            .ResPolarity = CommonEnums.POLARITY_.OK_
                            .ResErrorPer100 = 0
                            .ResMeasureBurden = True
                            ' The secondary voltage starts at 0.030039 and rises by 0.0001 per
                            ' item. Its angle is 35 * ln(1 / (i + 1)): 0 for the first item and
                            ' about -24.26 for the second.
                            .ResMeasVSecondary = (30.039 + ((i * 0.1))) * 0.001
                            .ResMeasVSecondaryAngle = 35 * Math.Log(1 / (i + 1))
                            .ResMeasVManualInput = False
                            .ResBurden = 0.00088146
                            .ResPowerFactor = 0.819

                            ' Resets validity data
                            .ResultValidity.Ratio.Validity = VALIDITY_.VALID_
                            .ResultValidity.Ratio.PassFail = PASSFAIL_.UNDETERMINED_

                            .ResultValidity.Polarity.Validity = VALIDITY_.VALID_
                            .ResultValidity.Polarity.PassFail = PASSFAIL_.UNDETERMINED_

                            .ResultValidity.Burden.Validity = VALIDITY_.VALID_
                            .ResultValidity.Burden.PassFail = PASSFAIL_.UNDETERMINED_

                            .ResultValidity.PowerFactor.Validity = VALIDITY_.VALID_
                            .ResultValidity.PowerFactor.PassFail = PASSFAIL_.UNDETERMINED_

                        End With
                    Next
                    ' Updates database
                    result_db.CT_RatioI = Ratio_mstyle
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                ' Adds Test Result relevant to Burden by Current
                ' a) Tests Count
                ' Generates a random number of tests
                NrRes = Int(51 * Rnd())

                ' Burden block, following the current-ratio pattern: a new count of 0..50, clamped
                ' to the taps, and one plan row for all burden items. If the ratio count was 0,
                ' this row takes the index the ratio row would have used.
                If NrRes > 0 Then
                    If NrRes > NrTaps Then NrRes = NrTaps

                    ' a) Adds Burden Tests
                    ReDim Burden_mstyle(NrRes - 1)
                    ReDim mstyleMap(NrRes - 1)

                    ' b) Updates result Test Plan
                    nItems = nItems + 1
                    ReDim Preserve result_db.CT_TestPlan(nItems)
                    result_db.CT_TestPlan(nItems).rowid = nItems
                    For i = 0 To NrRes - 1
                        ' Keys continue from iPrevIndex, so they follow directly after any
                        ' current-ratio keys.
                        mstyleMap(i) = iPrevIndex + i
                    Next i
                    result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE

                    ' c) Adds Demo Data
                    For i = 0 To NrRes - 1
                        ' Assigns mstyle Item
                        With Burden_mstyle(i)

                            ' Key matching position i of this block's plan-row map.
                            .OrdinalKey = iPrevIndex + i

                            ' Options part
                            b = Int(1 * Rnd()) + 0
                            .Evaluation.evaluated = b

                            b = Int(4 * Rnd()) + 0
                            .Evaluation.execution = b

                            .Evaluation.data = Now

                            .Tap = i + 1                            ' Tap

                            ' Per-item values: NomISecondary = 0.05 * (i + 1) and NomVARating = 30
                            ' / (i + 1), so the third item gets 0.15 and 10.
                            .NomIPrimary = 0.0000015
                            .NomISecondary = (0.05 * (i + 1))
                            .NomVARating = 30 / (i + 1)

                            .TestRange = GetOutputRandomRange(structures.MODULE_ID.CT_BURDEN_SECONDARY_SIDE, result_db)
                            .TestI = 5000000.0#
                            .TestFrequency = 50
                            .MeasISecondary = (0.005 * (i + 1))
                            .MeasVSecondary = 0.8
                            ' Grows linearly with the item: 173.5, 347, 520.5 and so on for the
                            ' first items.
                            .MeasVSecondaryAngle = 173.5 * (i + 1)
                            .MeasVManualInput = False
                            ' Even items use the 300 V external range and odd items the 3 V one.
                            If i Mod 2 = 0 Then
                                .ExternalV = EXTERNAL_V.V_300V_
                            Else
                                .ExternalV = EXTERNAL_V.V_3V_
                            End If
                            ' ResBurden grows exponentially. i / 10 is floating-point division, so
                            ' i = 5 gives 8.607 * e^0.5 ≈ 14.19. ResPowerFactor = -log10((i + 1) /
                            ' 5) is about 0.699 for i = 0, 0 for i = 4, and negative after that.
                            .ResBurden = 8.607 * (Math.Exp(i / 10))
                            .ResPowerFactor = -Math.Log10((i + 1) / 5)
                        End With
                    Next
                    ' Updates database
                    result_db.CT_BurdenSS = Burden_mstyle
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                ' Adds Test Result relevant to Excitation
                ' a) Tests Count
                ' Generates a random number of tests
                NrRes = Int(51 * Rnd())

                ' Excitation block, with the same counting and clamping rule as the blocks above.
                If NrRes > 0 Then
                    If NrRes > NrTaps Then NrRes = NrTaps

                    ' a) Adds Burden Tests
                    ReDim Ratio_mstyle(NrRes - 1)
                    ReDim mstyleMap(NrRes - 1)
                    ' The map and the excitation array are both sized to NrRes, so map position i
                    ' and item i carry the same key.
                    ReDim Excitation_mstyle(NrRes - 1)

                    ' b) Updates result Test Plan
                    nItems = nItems + 1
                    ReDim Preserve result_db.CT_TestPlan(nItems)
                    result_db.CT_TestPlan(nItems).rowid = nItems
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i
                    Next i
                    result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_EXCITATION_CURVE

                    ' c) Adds Demo Data
                    For i = 0 To NrRes - 1
                        ' Assigns mstyle Item
                        With Excitation_mstyle(i)

                            ' Keys for excitation items continue after the burden keys.
                            .OrdinalKey = iPrevIndex + i
                            ' Options part
                            b = Int(1 * Rnd()) + 0
                            .Evaluation.evaluated = b

                            b = Int(4 * Rnd()) + 0
                            .Evaluation.execution = b

                            .Evaluation.data = Now

                            .Tap = i + 1                            ' Tap

                            .AutomaticTest = False
                            ' Fixed test, graph and table modes. NomIKnee starts at 25 and rises
                            ' by 2 per item.
                            .TestMode = CTEXC_TEST_MODE.TEST_CHART_
                            .GraphMode = CTEXC_CURVE_MODE.CURVE_CHART_
                            .TableMode = CTEXC_CURVE_MODE.CURVE_TABLE_
                            .DrawAll = False
                            .NomIKnee = 25 + (2 * (i))
                            .NomVKnee = 270
                            .NomMethod = CT_EXT_STANDARD.ANSI30_
                            .TestVoltage = 250
                            .TestFrequency = 50
                            .TestVmax = 250
                            .TestImax = 5

                            .PreviousTestVoltage = 250
                            .MeasVoltage = 200
                            .MeasCurrent = 0.8
                            Dim resKnee As structures.struct_CT_RESKNEE

                            ' Fixed CurrentKnee result that does not depend on the curve data
                            ' loaded below.
                            .CurrentKnee.KneeValid = True
                            .CurrentKnee.ResVKnee = 230
                            .CurrentKnee.ResIKnee = 4.5
                            .CurrentKnee.ResIAtVKnee = 3

                            Dim demo_xValues() As Double = Nothing
                            Dim demo_yValues() As Double = Nothing
                            Dim real_row_count As Integer
                            ' DemoLoadCTExc_XYValues receives both empty arrays along with i and
                            ' returns a row count. The curve and the knee list are set only when
                            ' the count is positive and both arrays are no longer Nothing
                            ' afterwards.
                            real_row_count = DemoLoadCTExc_XYValues(i, demo_xValues, demo_yValues)
                            ' And evaluates all three conditions. None of them indexes the arrays.
                            If real_row_count > 0 And demo_xValues IsNot Nothing And demo_yValues IsNot Nothing Then
                                .RedimXYValues(0, real_row_count)
                                ' Clone gives the item its own copies of the Double arrays, so the
                                ' stored curve does not share the local arrays.
                                .XValues(0) = CType(demo_xValues.Clone, Double())
                                .YValues(0) = CType(demo_yValues.Clone, Double())
                                .ResKnee = New List(Of structures.struct_CT_RESKNEE)
                                Dim idx As Integer
                                ' idx is drawn from 0..real_row_count, one past the last row, and
                                ' the next two lines clamp it. With 10 rows a draw of 10 becomes
                                ' 9, so the last row is picked twice as often as any other.
                                idx = CInt(Int(((real_row_count - 0 + 1) * Rnd())) + 0)
                                If idx < 0 Then idx = 0
                                If idx >= real_row_count Then idx = real_row_count - 1
                                resKnee.KneeValid = True
                                ' The knee point comes from the chosen row: both current fields
                                ' take its x value and the voltage takes its y value.
                                resKnee.ResIAtVKnee = demo_xValues(idx)
                                resKnee.ResIKnee = demo_xValues(idx)
                                resKnee.ResVKnee = demo_yValues(idx)
                                .ResKnee.Add(resKnee)
                            End If

                            ' ReDim .TestPoints(i + 1 - 1) gives item i exactly i + 1 test points,
                            ' so later items have longer tables. b is reused here as the loop
                            ' counter.
                            ReDim .TestPoints(i + 1 - 1)
                            For b = 0 To i + 1 - 1
                                .TestPoints(b).Number = b + 1
                                ' Point b has Voltage 5 * (b + 1) and INom = (b + 1) * 0.5 / ln(b
                                ' + 5), which is about 0.311 for the first point. The measured
                                ' values are 75% and 95% of these.
                                .TestPoints(b).Voltage = (b + 1) * 5
                                .TestPoints(b).INom = (b + 1) * 0.5 / Math.Log(b + 5)
                                .TestPoints(b).VMis = .TestPoints(b).Voltage * 0.75
                                .TestPoints(b).IMis = .TestPoints(b).INom * 0.95
                            Next

                            .ResErr100 = True

                            ' Resets validity data
                            .ResultValidity.KneeVoltage.PassFail = PASSFAIL_.UNDETERMINED_
                            .ResultValidity.KneeVoltage.Validity = VALIDITY_.VALID_

                            .ResultValidity.KneeCurrent.PassFail = PASSFAIL_.UNDETERMINED_
                            .ResultValidity.KneeCurrent.Validity = VALIDITY_.VALID_

                        End With
                    Next
                    ' Updates database
                    result_db.CT_Excitation = Excitation_mstyle
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                ' Adds Test Result relevant to Winding Resistance
                ' a) Tests Count
                NrRes = Int(51 * Rnd())

                ' Winding block, with the same 0..50 count clamped to NrTaps. It writes straight
                ' into result_db.CT_Winding instead of a local array.
                If NrRes > 0 Then
                    If NrRes > NrTaps Then NrRes = NrTaps

                    ' a) Adds Winding Resistance Tests
                    ReDim mstyleMap(NrRes - 1)

                    ' b) Updates result Test Plan
                    ReDim result_db.CT_Winding(NrRes - 1)
                    ' CT_Winding was sized just above, before the plan row, so the With below
                    ' fills its elements in place.
                    nItems = nItems + 1
                    ReDim Preserve result_db.CT_TestPlan(nItems)
                    result_db.CT_TestPlan(nItems).rowid = nItems
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i
                    Next i
                    result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE

                    ' c) Adds Random Demo Data
                    For i = 0 To NrRes - 1
                        ' Assigns mstyle Item
                        With result_db.CT_Winding(i)

                            .OrdinalKey = iPrevIndex + i
                            b = Int(1 * Rnd()) + 0
                            .Evaluation.evaluated = b

                            b = Int(4 * Rnd()) + 0
                            .Evaluation.execution = b

                            .Evaluation.data = Now

                            .Tap = i + 1                            ' Tap

                            ' Nominal, test and measured values are fixed. Only TestRange and the
                            ' evaluation fields vary between documents.
                            .NomResistance = 10
                            .TestRange = GetOutputRandomRange(structures.MODULE_ID.CT_WINDING_OR_BURDEN_RESISTANCE, result_db)
                            .TestI = 1
                            .TestMinRes = 11
                            .TestMaxRes = 9

                            .MeasCurrentDC = 2.3
                            .MeasVoltageDC = 73.15

                            ' Temperature compensation is on, with copper, Celsius, an ambient of
                            ' 25 and a reference of 40. The results are the fixed pair 10 and
                            ' 10.5.
                            .TempCompensation = True
                            .Material = PT_MATERIAL_.CU_
                            .TempType = TEMP_TYPE.CELSIUS_
                            .TempAmbientTemp = 25
                            .TempReferenceTemp = 40
                            .ResMeasuredRes = 10
                            .ResCompensatedRes = 10.5
                            .ResTime = 60
                            .ResStdDev = 0.1

                        End With
                    Next
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                ' Generates a random number of tests
                NrRes = Int(51 * Rnd())


                ' Voltage-mode ratio block, with the same count and clamp rule. Items go into a
                ' local array that is assigned to CT_RatioV at the end.
                If NrRes > 0 Then
                    If NrRes > NrTaps Then NrRes = NrTaps

                    ' a) Adds Voltage Ratio Tests
                    ReDim RatioV_mstyle(NrRes - 1)     ' Gets mstyle Item (Main)

                    ' b) Updates result Test Plan
                    nItems = nItems + 1
                    ReDim Preserve result_db.CT_TestPlan(nItems)
                    result_db.CT_TestPlan(nItems).rowid = nItems ' mstyle Item (Main)
                    ReDim mstyleMap(NrRes - 1)  ' Resets the style map array

                    ' Bounds taken from the newly allocated array cover 0..NrRes - 1, the same
                    ' range used by the other blocks.
                    For i = mstyleMap.GetLowerBound(0) To mstyleMap.GetUpperBound(0)
                        mstyleMap(i) = iPrevIndex + i ' mstyle Item (Item)
                    Next
                    result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap ' mstyle Item (Items Map)
                    result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE

                    ' c) Adds Demo Data
                    For i = RatioV_mstyle.GetLowerBound(0) To RatioV_mstyle.GetUpperBound(0)

                        ' Assigns mstyle Item (Subitem)
                        With RatioV_mstyle(i)

                            .OrdinalKey = iPrevIndex + i

                            b = Int(1 * Rnd()) + 0
                            .Evaluation.evaluated = b

                            b = Int(4 * Rnd()) + 0
                            .Evaluation.execution = b

                            .Evaluation.data = Now

                            .Tap = i + 1                            ' Tap

                            ' Ratio - Voltage

                            'the module accept at max 255, so nominal i primary must be at max (8 * 65535) = 524280
                            .NomIPrimary = 8 * (Int(15 * Rnd()) + 1)

                            ' The nominal primary above is 8 times a value in 1..15, so it ranges
                            ' from 8 to 120 in steps of 8. NomISecondary starts at 5 and rises by
                            ' 1 per item, while NomIRatio stays at 40.
                            .NomISecondary = 5 + i
                            .NomIRatio = 40

                            .TestRange = GetOutputRandomRange(structures.MODULE_ID.CT_RATIO_POLARITY_VOLTAGE_MODE, result_db)
                            .TestV = 200
                            .TestFrequency = 50
                            .MeasVPrimary = 200
                            .MeasVPrimaryAngle = 0.5

                            .MeasVSecondary = 5
                            .MeasVSecCurrent = 5
                            .ResActualISec = 5
                            .ResPolarity = CommonEnums.POLARITY_.OK_
                            .ResRatio = 40
                            .ResErrorPer100 = 0

                        End With
                    Next
                    ' Updates database
                    result_db.CT_RatioV = RatioV_mstyle
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                ' Adds Test Result relevant to Voltage Withstand
                ' a) Tests Count
                NrRes = Int(2 * Rnd()) + 0

                ' Voltage withstand: Int(2 * Rnd()) gives 0 or 1 tests. Unlike the per-tap blocks,
                ' each item gets its own plan row holding a single key.
                If NrRes > 0 Then
                    For i = 1 To NrRes

                        ReDim mstyleMap(0)
                        ' ReDim Preserve grows CT_Withstand by one element per iteration and keeps
                        ' earlier items.
                        ReDim Preserve result_db.CT_Withstand(i - 1)
                        mstyleMap(0) = iPrevIndex + (i - 1)
                        ' Assigns mstyle Item
                        With result_db.CT_Withstand(i - 1)

                            .OrdinalKey = iPrevIndex + (i - 1)

                            b = Int(1 * Rnd()) + 0
                            .Evaluation.evaluated = b

                            b = Int(4 * Rnd()) + 0
                            .Evaluation.execution = b

                            .Evaluation.data = Now

                            .AutomaticTest = False
                            .SwitchOffTest = True
                            .MaxIAC = 10
                            .TestTime = 60
                            .TestRange = GetOutputRandomRange(structures.MODULE_ID.CT_VOLTAGE_WITHSTAND, result_db)
                            .TestVoltage = 2
                            .TestFrequency = 50
                            .MeasCurrentAC = 5
                            .MeasVoltageAC = 2
                            .ResMaxCurrent = 5
                            .ResImpedance = 400
                            .ResTime = 60

                            ' The plan row is added inside the With, after the item's fields are
                            ' set. It uses the one-key map allocated at the top of this iteration.
                            nItems = nItems + 1
                            ReDim Preserve result_db.CT_TestPlan(nItems)
                            result_db.CT_TestPlan(nItems).rowid = nItems
                            result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                            result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_VOLTAGE_WITHSTAND

                        End With
                    Next i
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                ' Adds Test Result relevant to Polarity
                ' a) Tests Count

                ' Generates a random number of tests
                NrRes = Int(6 * Rnd()) + 0

                ' Polarity: 0..5 attempts. Only iterations where DemoGeneratePolarity returns True
                ' store the_polarity and add a plan row of their own.
                If NrRes > 0 Then
                    Dim the_polarity As New structures.struct_POLARITY
                    mstyleMap = Nothing
                    For i = 1 To NrRes
                        If DemoGeneratePolarity(RESULT_TYPE.CURRENT_TRANSFORMER, result_db, the_polarity) = True Then
                            ' Assigns mstyle Item (Subitem)
                            the_polarity.OrdinalKey = iPrevIndex + (i - 1)
                            ' The index follows the loop counter, so if an earlier call returned
                            ' False, its slot keeps a default element once a later call succeeds.
                            ReDim Preserve result_db.CT_Polarity(i - 1)
                            ' Stores the result of the_polarity.Clone, cast back to the structure
                            ' type. the_polarity itself is passed to DemoGeneratePolarity again on
                            ' the next iteration.
                            result_db.CT_Polarity(i - 1) = CType(the_polarity.Clone, structures.struct_POLARITY)
                            ReDim mstyleMap(0)
                            ' The key is i - 1 positions past iPrevIndex. After the loop,
                            ' iPrevIndex advances by NrRes even when some calls returned False, so
                            ' the keys of those attempts stay unused.
                            mstyleMap(0) = iPrevIndex + (i - 1)
                            nItems = nItems + 1
                            ReDim Preserve result_db.CT_TestPlan(nItems)
                            result_db.CT_TestPlan(nItems).rowid = nItems
                            result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                            result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_POLARITY_BY_IMPULSES
                        End If
                    Next i
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                ' Adds Test Result relevant to Rogowski Ratio
                ' a) Tests Count

                ' Generates a random number of tests
                NrRes = Int(2 * Rnd()) + 0

                ' Rogowski ratio: 0 or 1 tests, each with its own one-key plan row. Evaluation is
                ' fixed at OK and executed rather than drawn at random.
                If NrRes > 0 Then
                    For i = 1 To NrRes

                        ReDim mstyleMap(0)
                        mstyleMap(0) = iPrevIndex + (i - 1)    ' mstyle Item (Item)
                        ReDim Preserve result_db.CT_Rogowski(i - 1)     ' Gets mstyle Item (Main)
                        ' Adds Rogowski Ratio Tests
                        With result_db.CT_Rogowski(i - 1)
                            .OrdinalKey = iPrevIndex + (i - 1)
                            .Evaluation.evaluated = EVALUATED_.OK_
                            .Evaluation.execution = EXECUTION_.EXECUTED_

                            .NomIPrimary = 800
                            .NomVSecondary = 220
                            .NomFrequency = 50

                            .TestRange = GetOutputRandomRange(structures.MODULE_ID.CT_ROGOWSKY_RATIO, result_db)
                            .TestI = 45
                            .TestFrequency = 50

                            .MeasVManualInput = False
                            ' All measured and corrected values are fixed. Only TestRange comes
                            ' from GetOutputRandomRange.
                            .MeasIPrimary = 250.47
                            .MeasVManualInput = False
                            .MeasVSecondary = 212.78114758
                            .MeasVSecondaryAngle = 15

                            .CorrectedIPrim = 245.75
                            .CorrectedISec = 5
                            .CorrectedVSec = 215.871623
                            .CorrectedISecAngle = -15.623
                            .ResVSecErrorPer100 = 0.7623

                            .ResPolarity = CommonEnums.POLARITY_.OK_
                            .ResultValidity.Polarity.PassFail = PASSFAIL_.FAIL_
                            .ResultValidity.Polarity.Validity = VALIDITY_.VALID_

                            ' Updates result Test Plan
                            nItems = nItems + 1
                            ReDim Preserve result_db.CT_TestPlan(nItems)
                            result_db.CT_TestPlan(nItems).rowid = nItems
                            result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                            result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_ROGOWSKY_RATIO
                        End With
                    Next
                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If


                'DEFAULT DO NOT GENERATE ANY RESULT
                ' Generates a random number of tests
                NrRes = Int(1 * Rnd()) + 0

                ' Int(1 * Rnd()) is 0 for every Rnd value, so this low-power block does not run.
                If NrRes > 0 Then
                    ' Adds LowPower Ratio Tests
                    ReDim mstyleMap(NrRes - 1)    ' Gets mstyle Item (Main)

                    nItems = nItems + 1
                    ReDim Preserve result_db.CT_LowPower(nItems)
                    result_db.CT_TestPlan(nItems).rowid = nItems
                    For i = mstyleMap.GetLowerBound(0) To mstyleMap.GetUpperBound(0)
                        mstyleMap(i) = iPrevIndex + i ' mstyle Item (Item)
                    Next i
                    result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_LOW_POWER_RATIO

                    ReDim result_db.CT_LowPower(0)
                    ' Adds Demo Data
                    With result_db.CT_LowPower(0)

                        .Evaluation.evaluated = EVALUATED_.OK_
                        .Evaluation.execution = EXECUTION_.EXECUTED_
                        .AutomaticTest = False
                        .NomIPrimary = 200
                        .NomVSecondary = 5

                        .NomRatio = 0.83
                        .TestRange = GetOutputRandomRange(structures.MODULE_ID.CT_LOW_POWER_RATIO, result_db)
                        .TestI = 5
                        .TestFrequency = 50
                        .MeasIPrimary = 100
                        .MeasVSecondary = 230
                        .MeasVSecondaryAngle = 15
                        .MeasVManualInput = True
                        .ResCorrectedVSec = 230
                        .ResRatio = 33
                        .ResErrorPer100 = 15
                        .ResPolarity = CommonEnums.POLARITY_.KO_

                        .ResultValidity.Polarity.PassFail = PASSFAIL_.FAIL_
                        .ResultValidity.Polarity.Validity = VALIDITY_.VALID_

                    End With

                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                'Generates Manual measures
                'define a random number of manual measures to generate, between 0 and 6
                NrRes = Int(6 * Rnd()) + 0
                ' Manual measures: 0..5 attempts, stored like the polarity tests above. Each call
                ' to DemoGenerateManMeasures that returns True gets one plan row.
                If NrRes > 0 Then
                    Dim the_ManMeasure As New structures.struct_MANMEASURE
                    mstyleMap = Nothing
                    For i = 1 To NrRes
                        If DemoGenerateManMeasures(RESULT_TYPE.CURRENT_TRANSFORMER, result_db, the_ManMeasure) = True Then
                            ' Assigns mstyle Item (Subitem)
                            the_ManMeasure.OrdinalKey = iPrevIndex + (i - 1)
                            ReDim Preserve result_db.CT_Man_Measure(i - 1)
                            ' Stores a clone cast back to the structure type. the_ManMeasure
                            ' itself is passed again on the next iteration.
                            result_db.CT_Man_Measure(i - 1) = CType(the_ManMeasure.Clone, structures.struct_MANMEASURE)
                            ReDim mstyleMap(0)
                            mstyleMap(0) = iPrevIndex + (i - 1)
                            nItems = nItems + 1
                            ReDim Preserve result_db.CT_TestPlan(nItems)
                            result_db.CT_TestPlan(nItems).rowid = nItems
                            result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                            result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_MANUAL_MEASURE
                        End If
                    Next i
                    'update the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                'Generates tan delta measures
                NrRes = DemoGenerateTanDeltaData(RESULT_TYPE.TANDELTA, result_db.CT_TAN_DELTAAUTO)

                ' NrRes is the count returned by DemoGenerateTanDeltaData for CT_TAN_DELTAAUTO.
                ' The loop stamps keys on elements 0..NrRes - 1, so the array must hold at least
                ' that many items after the call. All tan delta items share one plan row.
                If NrRes > 0 Then
                    ReDim mstyleMap(NrRes - 1)
                    nItems = nItems + 1
                    ReDim Preserve result_db.CT_TestPlan(nItems)
                    result_db.CT_TestPlan(nItems).rowid = nItems
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i
                        result_db.CT_TAN_DELTAAUTO(i).OrdinalKey = iPrevIndex + i
                    Next
                    result_db.CT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CT_TANGENT_DELTAAUTO

                    'update previous index
                    iPrevIndex = iPrevIndex + NrRes
                End If

            ' VT branch: the same file-header pattern, then every VT test is built inside the With
            ' on VT_Header(0). The tests read PrimaryVoltage, SecondaryVoltage and the two voltage
            ' types back from that header.
            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                ' ...generates File Header
                _fileIdx += 1
                result_db.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                result_db.FileHeader.FileIdx = _fileIdx
                result_db.FileHeader.FileDate = Format(dt, "yyyy-MM-dd")
                result_db.FileHeader.FileName = "VT Demo " & _fileIdx
                result_db.FileHeader.FileLength = 0

                'default not checked
                result_db.FileHeader.FileSelected = False

                ' Adds Header Info
                ReDim result_db.VT_Header(0)
                ' Single VT header carrying the shared serial number, a 2000 primary and a 200
                ' secondary, which the ratio and burden tests below reuse.
                With result_db.VT_Header(0)
                    .Substation = "NEW YORK S1"
                    .Feeder = "FEEDER"
                    .Location = "NEW YORK"
                    .Manufacturer = "ABB"
                    .Model = "VT ABC"
                    .SerialNumber = s
                    .Operator_ = "JOHN DOE"
                    .PrimaryVoltage = 2000
                    ' VPrimType is 0 or 1 and VSecType is 0..2. Both are stored as integers into
                    ' the header's type fields.
                    b = Int(2 * Rnd()) + 0
                    .VPrimType = b
                    .SecondaryVoltage = 200
                    b = Int(3 * Rnd()) + 0
                    .VSecType = b

                    .Tolerances.ChkAll = True
                    .Tolerances.ChkRatio = True
                    .Tolerances.TolRatio = 1
                    .Tolerances.ChkPolarity = True
                    .Tolerances.TolPolarity = 15
                    .Tolerances.ChkBurdenVA = True
                    .Tolerances.ChkBurdenCosFi = True
                    .Tolerances.TolBurdenCosFi = 9000
                    .Tolerances.ChkClamp = True
                    .Tolerances.TolClamp = 2

                    .Tolerances.ChkCapacitance = True
                    .Tolerances.TolCapacitance = 3000

                    .Tolerances.ChkDF = True
                    .Tolerances.TolDF = 2

                    'Generates Manual measures
                    'define a random number of manual measures to generate, between 0 and 6
                    NrRes = Int(6 * Rnd()) + 0
                    ' VT manual measures follow the CT pattern but write VT_Man_Measure and
                    ' VT_TestPlan. nItems and iPrevIndex still start at -1 and 0 here, because
                    ' only one branch runs per call.
                    If NrRes > 0 Then
                        Dim the_ManMeasure As New structures.struct_MANMEASURE
                        mstyleMap = Nothing
                        For i = 1 To NrRes
                            If DemoGenerateManMeasures(RESULT_TYPE.VOLTAGE_TRANSFORMER, result_db, the_ManMeasure) = True Then
                                ' Assigns mstyle Item (Subitem)
                                the_ManMeasure.OrdinalKey = iPrevIndex + (i - 1)
                                ReDim Preserve result_db.VT_Man_Measure(i - 1)
                                result_db.VT_Man_Measure(i - 1) = CType(the_ManMeasure.Clone, structures.struct_MANMEASURE)
                                ReDim mstyleMap(0)
                                mstyleMap(0) = iPrevIndex + (i - 1)
                                nItems = nItems + 1
                                ReDim Preserve result_db.VT_TestPlan(nItems)
                                result_db.VT_TestPlan(nItems).rowid = nItems
                                result_db.VT_TestPlan(nItems).OrdinalKey = mstyleMap
                                result_db.VT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.VT_MANUAL_MEASURE
                            End If
                        Next i
                        'update the previous index value
                        iPrevIndex = iPrevIndex + NrRes
                    End If


                    ' Adds Test Result relevant to VT Ratio
                    ' a) Tests Count
                    ' Generates a random number of tests
                    NrRes = Int(6 * Rnd())

                    ' VT ratio: 0..5 tests, each with its own plan row. VT_Ratio is sized once for
                    ' all items before the loop.
                    If NrRes > 0 Then
                        ' a) Adds Ratio Tests
                        ReDim result_db.VT_Ratio(NrRes - 1)     ' mstyle Item (Main)
                        For i = 1 To NrRes

                            ' b) Updates result Test Plan
                            ReDim mstyleMap(0)  ' Resets the style map array
                            mstyleMap(0) = iPrevIndex + (i - 1) ' mstyle Item (Item)
                            nItems = nItems + 1
                            ReDim Preserve result_db.VT_TestPlan(nItems)
                            result_db.VT_TestPlan(nItems).rowid = nItems
                            result_db.VT_TestPlan(nItems).OrdinalKey = mstyleMap
                            result_db.VT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.VT_RATIO

                            ' c) Adds Demo Data
                            With result_db.VT_Ratio(i - 1)
                                ' Assigns mstyle Item (Subitem)
                                .OrdinalKey = iPrevIndex + (i - 1)
                                .RatioType = RATIO_TYPE.RATIOV_
                                b = Int(1 * Rnd()) + 0
                                .Evaluation.evaluated = b

                                b = Int(4 * Rnd()) + 0
                                .Evaluation.execution = b

                                .Evaluation.data = Now
                                ' Ratio - Voltage
                                .NomVPrimary = result_db.VT_Header(0).PrimaryVoltage
                                .NomVPrimType = result_db.VT_Header(0).VPrimType
                                .NomVSecondary = result_db.VT_Header(0).SecondaryVoltage
                                .NomVSecType = result_db.VT_Header(0).VSecType

                                ' The nominal ratio is the header primary over the secondary, 2000
                                ' / 200 = 10. The guard avoids dividing by a zero secondary.
                                If .NomVSecondary > 0 Then
                                    .NomVRatio = .NomVPrimary / .NomVSecondary
                                Else
                                    .NomVRatio = 0
                                End If
                                .TestRange = GetOutputRandomRange(structures.MODULE_ID.VT_RATIO, result_db)
                                .TestV = 200
                                .TestFrequency = 50
                                b = Int(2 * Rnd()) + 0
                                .ExternalV = b
                                ' b in -10..10 offsets the measured voltage by up to ±10% of the
                                ' header value. For example, b = 5 gives 2000 + 100 = 2100 on the
                                ' primary, and the secondary likewise falls in 180..220.
                                b = Int(21 * Rnd()) - 10
                                .MeasVPrimary = result_db.VT_Header(0).PrimaryVoltage + (b * result_db.VT_Header(0).PrimaryVoltage / 100)
                                .MeasVSecManualInput = False
                                b = Int(21 * Rnd()) - 10
                                .MeasVSecondary = result_db.VT_Header(0).SecondaryVoltage + (b * result_db.VT_Header(0).SecondaryVoltage / 100)
                                ' Int(181 * Rnd()) - 180 gives whole angles from -180 to 0, which
                                ' pass through CastTo360 before being stored.
                                b = Int(181 * Rnd()) - 180
                                .MeasVSecondaryAngle = CastTo360(b)
                                .ResCorrectedVSec = .MeasVSecondary

                                ' ResRatio compares measured with nominal secondary voltage. A
                                ' measured 210 gives 210 / 200 = 1.05, and ResErrorPer100 is then
                                ' 1.05 / 100 = 0.0105.
                                If .NomVSecondary > 0 Then
                                    .ResRatio = .MeasVSecondary / .NomVSecondary
                                Else
                                    .ResRatio = 0
                                End If

                                .ResErrorPer100 = .ResRatio / 100

                                .ResPolarity = CommonEnums.POLARITY_.OK_
                        End With
                        Next
                        ' Advances the key counter once, after all NrRes ratio items.
                        iPrevIndex = iPrevIndex + NrRes
                    End If

                    ' Adds Test Result relevant to VT Ratio electronics
                    ' a) Tests Count
                    ' Generates a random number of tests
                    NrRes = Int(6 * Rnd())

                    ' The electronic ratio repeats the VT ratio generation with RatioType
                    ' RATIOELECTRONIC_. It writes VT_RatioElec and VT_RATIO_ELECTRONICS plan rows,
                    ' with keys continuing after the ratio keys.
                    If NrRes > 0 Then
                        ' a) Adds Ratio Tests
                        ReDim result_db.VT_RatioElec(NrRes - 1)     ' mstyle Item (Main)
                        For i = 1 To NrRes

                            ' b) Updates result Test Plan
                            ReDim mstyleMap(0)  ' Resets the style map array
                            mstyleMap(0) = iPrevIndex + (i - 1) ' mstyle Item (Item)
                            nItems = nItems + 1
                            ReDim Preserve result_db.VT_TestPlan(nItems)
                            result_db.VT_TestPlan(nItems).rowid = nItems
                            result_db.VT_TestPlan(nItems).OrdinalKey = mstyleMap
                            result_db.VT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.VT_RATIO_ELECTRONICS
                            ' c) Adds Demo Data
                            With result_db.VT_RatioElec(i - 1)
                                ' Assigns mstyle Item (Subitem)
                                .OrdinalKey = iPrevIndex + (i - 1)
                                .RatioType = RATIO_TYPE.RATIOELECTRONIC_

                                b = Int(1 * Rnd()) + 0
                                .Evaluation.evaluated = b

                                b = Int(4 * Rnd()) + 0
                                .Evaluation.execution = b

                                .Evaluation.data = Now
                                ' Ratio - Voltage
                                .NomVPrimary = result_db.VT_Header(0).PrimaryVoltage
                                .NomVPrimType = result_db.VT_Header(0).VPrimType
                                .NomVSecondary = result_db.VT_Header(0).SecondaryVoltage
                                .NomVSecType = result_db.VT_Header(0).VSecType

                                If .NomVSecondary > 0 Then
                                    .NomVRatio = .NomVPrimary / .NomVSecondary
                                Else
                                    .NomVRatio = 0
                                End If
                                .TestRange = GetOutputRandomRange(structures.MODULE_ID.VT_RATIO_ELECTRONICS, result_db)
                                .TestV = 200
                                .TestFrequency = 50
                                b = Int(2 * Rnd()) + 0
                                .ExternalV = b
                                b = Int(21 * Rnd()) - 10
                                .MeasVPrimary = result_db.VT_Header(0).PrimaryVoltage + (b * result_db.VT_Header(0).PrimaryVoltage / 100)
                                .MeasVSecManualInput = False
                                b = Int(21 * Rnd()) - 10
                                .MeasVSecondary = result_db.VT_Header(0).SecondaryVoltage + (b * result_db.VT_Header(0).SecondaryVoltage / 100)
                                b = Int(181 * Rnd()) - 180
                                .MeasVSecondaryAngle = CastTo360(b)
                                .ResCorrectedVSec = .MeasVSecondary

                                If .NomVSecondary > 0 Then
                                    .ResRatio = .MeasVSecondary / .NomVSecondary
                                Else
                                    .ResRatio = 0
                                End If
                                .ResErrorPer100 = .ResRatio / 100

                                .ResPolarity = CommonEnums.POLARITY_.OK_
                        End With
                        Next
                        iPrevIndex = iPrevIndex + NrRes
                    End If

                    ' Adds Test Result relevant to VT Burden
                    ' a) Tests Count
                    ' Generates a random number of tests
                    NrRes = Int(6 * Rnd())

                    ' VT burden: 0..5 tests, one plan row each.
                    If NrRes > 0 Then
                        ' a) Adds Ratio Tests
                        ReDim result_db.VT_Burden(NrRes - 1)     ' mstyle Item (Main)
                        For i = 1 To NrRes

                            ' b) Updates result Test Plan
                            ReDim Preserve mstyleMap(0)
                            mstyleMap(0) = iPrevIndex + (i - 1) ' mstyle Item (Item)
                            nItems = nItems + 1
                            ReDim Preserve result_db.VT_TestPlan(nItems)
                            result_db.VT_TestPlan(nItems).rowid = nItems
                            result_db.VT_TestPlan(nItems).OrdinalKey = mstyleMap
                            result_db.VT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.VT_BURDEN
                            ' c) Adds Demo Data
                            With result_db.VT_Burden(i - 1)
                                ' Assigns mstyle Item (Subitem)
                                .OrdinalKey = iPrevIndex + (i - 1)

                                b = Int(1 * Rnd()) + 0
                                .Evaluation.evaluated = b

                                b = Int(4 * Rnd()) + 0
                                .Evaluation.execution = b

                                .Evaluation.data = Now
                                .AutomaticTest = False
                                .NomVSecondary = result_db.VT_Header(0).SecondaryVoltage
                                .NomVsecType = result_db.VT_Header(0).VSecType

                                .TestRange = GetOutputRandomRange(structures.MODULE_ID.VT_BURDEN, result_db)
                                .TestV = 200
                                .TestFrequency = 50
                                ' b in -5..5 puts the measured secondary within ±5% of the
                                ' header's 200, so between 190 and 210.
                                b = Int(11 * Rnd()) - 5
                                .MeasVSecondary = result_db.VT_Header(0).SecondaryVoltage + (b * result_db.VT_Header(0).SecondaryVoltage / 100)
                                ' MeasISecondary = e^b for b in 0..2: 1, about 2.718 or about
                                ' 7.389.
                                b = Int(3 * Rnd())
                                .MeasISecondary = Math.Exp(b)
                                ' Int(361 * Rnd()) - 180 gives whole angles from -180 to 180,
                                ' passed through CastTo360.
                                b = Int(361 * Rnd()) - 180
                                .MeasISecondaryAngle = CastTo360(b)
                                ' A draw above 2 in 0..10 (8 chances in 11) enables the clamp with
                                ' a random primary of 0..10, a secondary of 0..0.010 and an output
                                ' code of 0..2. Otherwise fixed defaults are used and the clamp
                                ' stays disabled.
                                b = Int(11 * Rnd())
                                If b > 2 Then
                                    .MeasCurrentClamp.Enabled = True
                                    b = Int(11 * Rnd())
                                    .MeasCurrentClamp.Primary = b
                                    b = Int(11 * Rnd())
                                    .MeasCurrentClamp.Secondary = b / 1000
                                    b = Int(3 * Rnd()) + 0
                                    .MeasCurrentClamp.Output = b
                                Else
                                    .MeasCurrentClamp.Enabled = False
                                    .MeasCurrentClamp.Primary = 1
                                    .MeasCurrentClamp.Secondary = 1
                                    .MeasCurrentClamp.Output = CLAMP_OUTPUT.AC_3V_
                                End If
                                .MeasIManualInput = False
                                ' Burden starts at 0.15 and rises by 1 per item. The power factor
                                ' multiplies it by ln(10 * i), for example 0.15 * ln 10 ≈ 0.345
                                ' for the first item.
                                .ResBurden = 0.15 + (i - 1)
                                .ResPowerFactor = .ResBurden * Math.Log(i * 10)
                        End With
                        Next
                        iPrevIndex = iPrevIndex + NrRes
                    End If

                    ' Adds Test Result relevant to Polarity
                    ' a) Tests Count

                    ' Generates a random number of tests
                    NrRes = Int(6 * Rnd()) + 0

                    ' VT polarity follows the CT polarity block but writes VT_Polarity and
                    ' VT_TestPlan.
                    If NrRes > 0 Then
                        Dim the_polarity As New structures.struct_POLARITY
                        mstyleMap = Nothing
                        For i = 1 To NrRes
                            If DemoGeneratePolarity(RESULT_TYPE.VOLTAGE_TRANSFORMER, result_db, the_polarity) = True Then
                                ' Assigns mstyle Item (Subitem)
                                the_polarity.OrdinalKey = iPrevIndex + (i - 1)
                                ReDim Preserve result_db.VT_Polarity(i - 1)
                                result_db.VT_Polarity(i - 1) = CType(the_polarity.Clone, structures.struct_POLARITY)
                                ReDim mstyleMap(0)
                                mstyleMap(0) = iPrevIndex + (i - 1)
                                nItems = nItems + 1
                                ReDim Preserve result_db.VT_TestPlan(nItems)
                                result_db.VT_TestPlan(nItems).rowid = nItems
                                result_db.VT_TestPlan(nItems).OrdinalKey = mstyleMap
                                result_db.VT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.VT_POLARITY_BY_IMPULSES
                            End If
                        Next i
                        ' Updates the previous index value
                        iPrevIndex = iPrevIndex + NrRes
                    End If

                    'Generates tan delta measures
                    NrRes = DemoGenerateTanDeltaData(RESULT_TYPE.TANDELTA, result_db.VT_TAN_DELTAAUTO)

                    ' VT tan delta: as for CT, one plan row covers all items counted by
                    ' DemoGenerateTanDeltaData.
                    If NrRes > 0 Then
                        ReDim mstyleMap(NrRes - 1)
                        nItems = nItems + 1
                        ReDim Preserve result_db.VT_TestPlan(nItems)
                        result_db.VT_TestPlan(nItems).rowid = nItems
                        For i = 0 To NrRes - 1
                            mstyleMap(i) = iPrevIndex + i
                            result_db.VT_TAN_DELTAAUTO(i).OrdinalKey = iPrevIndex + i
                        Next
                        result_db.VT_TestPlan(nItems).OrdinalKey = mstyleMap
                        result_db.VT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.VT_TANGENT_DELTAAUTO
                        'update previous index
                        iPrevIndex = iPrevIndex + NrRes
                    End If
                End With

            ' PT branch: a three-phase, three-winding header with fixed ratings, bushing data and
            ' OLTC and DETC tap lists, followed by ratio and tan delta tests.
            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                ' ...generates File Header
                _fileIdx += 1
                result_db.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                result_db.FileHeader.FileIdx = _fileIdx
                result_db.FileHeader.FileDate = Format(dt, "yyyy-MM-dd")
                result_db.FileHeader.FileName = "PT Demo " & _fileIdx
                result_db.FileHeader.FileLength = 0

                'default not checked
                result_db.FileHeader.FileSelected = False

                ' Adds Header Info
                ReDim result_db.PT_Header(0)
                ' Header fields are fixed except SerialNumber, which uses the random serial built
                ' at the top.
                With result_db.PT_Header(0)
                    .Substation = "SETTIMO MILANESE"
                    .Feeder = "ATR4"
                    .Location = "MAIN STREET 12"
                    .Manufacturer = "TAMINI"
                    .Model = "ATR"
                    .SerialNumber = s
                    .Operator_ = "MARK KNOPFLER"
                    .PtConfiguration.PTPhase = PT_PHASES.THREE_
                    .PtConfiguration.PTType = PT_TYPES.THREEWINDING_
                    .PtConfiguration.PTOnePhase = PT_PHASE_.PHASE_A
                    .PtConfiguration.NominalPower = 400000000
                    .PtConfiguration.PrimaryVoltage = 400000
                    .PtConfiguration.SecondaryVoltage = 235000
                    .PtConfiguration.TertiaryVoltage = 10000
                    .PtConfiguration.VectorGroup.Primary = 2
                    .PtConfiguration.VectorGroup.Secondary = 2
                    .PtConfiguration.VectorGroup.Tertiary = 0
                    .PtConfiguration.VectorGroup.NumberSecondary = 0
                    .PtConfiguration.VectorGroup.NumberTertiary = 0

                    .ZeroSeqPrim = 10
                    .ZeroSeqSec = 10
                    .ZeroSeqTert = 0
                    .RWindHV = 1
                    .RWindLV = 2
                    .RWindT = 3
                    .CnHvLv = 0.0000000002
                    .CnLvT = 0.0000000003
                    .CnHvT = 0.0000000004
                    .CnHvGnd = 0.0000000005
                    .CnLvGnd = 0.0000000006
                    .CnTGnd = 0.0000000007
                    .TDnHvLv = 0.0000000008
                    .TDnLvT = 0.0000000009
                    .TDnHvT = 0.000000001
                    .TDnHvGnd = 0.0000000011
                    .TDnLvGnd = 0.0000000012
                    .TDnTGnd = 0.0000000013
                    .Zpu3ph = 11.28
                    .WLoss3ph = 489000
                    .Zpu1ph = 11.28
                    .WLoss1ph = 489000

                    'adds busings SN
                    ReDim .BushSN(11)
                    ' Twelve bushings. Serials are empty strings, and C1n, C2n, Td1n and Td2n rise
                    ' linearly with the bushing index, so the third bushing gets C1n = 3 * 2e-10 =
                    ' 6e-10.
                    For i = 0 To 11
                        .BushSN(i) = ""
                    Next
                    ' Adds Previous (1p connect)
                    ReDim .BushC1n(11)
                    For i = 0 To 11
                        .BushC1n(i) = (i + 1) * 0.0000000002
                    Next

                    ReDim .BushC2n(11)
                    For i = 0 To 11
                        .BushC2n(i) = (i + 1) * 0.0000000002
                    Next

                    ReDim .BushTd1n(11)
                    For i = 0 To 11
                        .BushTd1n(i) = (i + 1) * 0.004
                    Next

                    ReDim .BushTd2n(11)
                    For i = 0 To 11
                        .BushTd2n(i) = (i + 1) * 0.008
                    Next


                    'oltc
                    .OLTCpresent = True
                    .OLTCside = structures.PT_WINDING_SIDE.LV_
                    .OLTCSerialNUmber = "OLTC_SN"
                    .OLTCManufacturer = "OLTC_MAN"
                    .OLTCModel = "OLTC_MODEL"
                    .OLTCSwitchTime = 0.4

                    ' Three OLTC taps named "TAP 1" to "TAP 3", with voltages 235000, 240000 and
                    ' 245000, RWind of 0.15, 0.30 and 0.45, and RWindPresent off.
                    ReDim .OLTCtaps(2)
                    For i = 0 To 2
                        .OLTCtaps(i).Number = i + 1
                        .OLTCtaps(i).Name = "TAP " & CStr(i + 1)
                        .OLTCtaps(i).Voltage = 230000 + ((i + 1) * 5000)
                        .OLTCtaps(i).RWindPresent = False
                        .OLTCtaps(i).RWind = 0.15 * (i + 1)
                    Next

                    'detc
                    .DETCpresent = True
                    .DETCside = structures.PT_WINDING_SIDE.LV_
                    .DETCSerialNUmber = "DETC_SN"
                    .DETCManufacturer = "DECT_MANUF"
                    .DETCModel = "DETC_MODEL"
                    .DETCSwitchTime = 0.15

                    ' Four DETC taps built the same way, the last one at 250000 with an RWind of
                    ' 0.60.
                    ReDim .DETCtaps(3)
                    For i = 0 To 3
                        .DETCtaps(i).Number = i + 1
                        .DETCtaps(i).Name = "TAP " & CStr(i + 1)
                        .DETCtaps(i).Voltage = 230000 + ((i + 1) * 5000)
                        .DETCtaps(i).RWindPresent = False
                        .DETCtaps(i).RWind = 0.15 * (i + 1)
                    Next

                    .OilType = "OIL TYPE"
                    .OilBDV = "OIL BDV"
                    .OilCn = 0.0000000018
                    .OilTdn = 0.0004567

                    .Tolerances.ChkAll = True
                    .Tolerances.ChkRatio = True
                    .Tolerances.TolRatio = 0.5

                    ' Adds PT_Ratio Tolerances
                    .Tolerances.ChkResistance = True
                    .Tolerances.TolResistance = 5

                    .Tolerances.ChkCapacitance = True
                    .Tolerances.TolCapacitance = 0.000000000001

                    .Tolerances.ChkDF = True
                    .Tolerances.TolDF = 1

                End With

                ' Adds Test Result relevant to PT Ratio
                ' a) Tests Count
                ' Generates a random number of tests
                NrRes = Int(3 * Rnd()) + 1

                ' Int(3 * Rnd()) + 1 is 1..3, so this condition always holds: a PT document always
                ' has at least one ratio test and one plan row.
                If NrRes > 0 Then
                    ReDim mstyleMap(NrRes - 1)
                    ReDim result_db.PT_RatioTap(NrRes - 1)   ' mstyle Item (Main)

                    ' b) Updates result Test Plan
                    nItems = nItems + 1
                    ReDim Preserve result_db.PT_TestPlan(nItems)
                    result_db.PT_TestPlan(nItems).rowid = nItems ' mstyle Item (Main)
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i ' mstyle Item (Item)
                    Next i
                    result_db.PT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.PT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.PT_RATIO
                    ' c) Adds Demo Data
                    For i = 0 To NrRes - 1
                        ' Assigns mstyle Item (Subitem)
                        With result_db.PT_RatioTap(i)
                            .OrdinalKey = iPrevIndex + i
                            .TapPrimary = 1
                            ' Each item moves the secondary tap by one while the primary and
                            ' tertiary taps stay at 1. NomRatio shrinks by a factor of e per item.
                            .TapSecondary = 1 + i
                            .TapTertiary = 1
                            .RatioType = PT_RATIOTYPE.HV_LV_
                            ' Copies the header's configuration into every ratio item. It is read
                            ' after the With on PT_Header has finished filling that configuration.
                            .ptConfiguration = result_db.PT_Header(0).PtConfiguration
                            .NomRatio = 1.70212765957447 / (Math.Exp(i))
                            .TestRange = GetOutputRandomRange(structures.MODULE_ID.PT_RATIO, result_db)
                            .TestV = 100
                            .TestFrequency = 50
                            ' Tap changer automation is off: no STCS, no automatic tap or phase, a
                            ' start of 0 and a stop of 1 on phase A.
                            .TapChanger.STCS = False
                            .TapChanger.AutoTap = CommonEnums.PT_TAPTYPE.NONE_
                            .TapChanger.StartTap = 0
                            .TapChanger.StopTap = 1
                            .TapChanger.BothDirections = False
                            .TapChanger.AutoPhase = CommonEnums.PT_TAPPHASE.NONE_
                            .TapChanger.Phase = PT_PHASE_.PHASE_A
                        End With
                    Next

                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If


                'Generates tan delta measures
                NrRes = DemoGenerateTanDeltaData(RESULT_TYPE.TANDELTA, result_db.PT_TAN_DELTAAUTO)

                ' PT tan delta gets one plan row after the ratio row, with keys continuing from
                ' the ratio keys.
                If NrRes > 0 Then
                    ReDim mstyleMap(NrRes - 1)
                    nItems = nItems + 1
                    ReDim Preserve result_db.PT_TestPlan(nItems)
                    result_db.PT_TestPlan(nItems).rowid = nItems
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i
                        result_db.PT_TAN_DELTAAUTO(i).OrdinalKey = iPrevIndex + i
                    Next
                    result_db.PT_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.PT_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.PT_TANGENT_DELTAAUTO
                    'update previous index
                    iPrevIndex = iPrevIndex + NrRes
                End If

            ' CB branch: a header with fixed CnA/TdnA and CnB/TdnB values, then manual measures,
            ' resistance and tan delta tests.
            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER

                ' ...generates File Header
                _fileIdx += 1
                result_db.FileHeader.FileVersion = MDDatabase.RSLT_DB_VER
                result_db.FileHeader.FileIdx = _fileIdx
                result_db.FileHeader.FileDate = Format(dt, "yyyy-MM-dd")
                result_db.FileHeader.FileName = "CB Demo " & _fileIdx
                result_db.FileHeader.FileLength = 0

                'default not checked
                result_db.FileHeader.FileSelected = False
                ' Adds Header Info
                ReDim result_db.CB_Header(0)
                With result_db.CB_Header(0)
                    .Substation = "AUSTIN"
                    .Feeder = "ATR4"
                    .Location = "STREET 3"
                    .Manufacturer = "ABB"
                    .Model = "CBT15"
                    .SerialNumber = s
                    .Operator_ = "JOHN KISSINGER"
                    .CnA = 0.00000000015
                    .TdnA = 0.000018
                    .CnB = 0.00000000024
                    .TdnB = 0.000023

                    .Tolerances.ChkAll = True
                    .Tolerances.ChkResistance = True

                    .Tolerances.TolResistance = 5

                    .Tolerances.ChkCapacitance = True
                    .Tolerances.TolCapacitance = 0.000000000001

                    .Tolerances.ChkDF = True
                    .Tolerances.TolDF = 1
                End With
                ' Generates a random number of tests
                NrRes = Int(3 * Rnd()) + 0

                ' CB manual measures: 0..2 items sharing one plan row.
                If NrRes > 0 Then
                    ' a) Adds manual measures Tests
                    ReDim mstyleMap(NrRes - 1)   ' mstyle Item (Main)
                    ReDim result_db.CB_Man_Measure(NrRes - 1)

                    ' b) Updates result Test Plan
                    nItems = nItems + 1
                    ReDim Preserve result_db.CB_TestPlan(nItems)
                    result_db.CB_TestPlan(nItems).rowid = nItems

                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i
                    Next i

                    result_db.CB_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CB_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CB_MANUAL_MEASURE

                    ' c) Adds Demo Data
                    For i = 0 To NrRes - 1
                        ' Assigns mstyle Item (Subitem)
                        With result_db.CB_Man_Measure(i)

                            ' Option Part
                            .OrdinalKey = iPrevIndex + i

                            ' Result data part
                            .TestSettings.Output = CommonEnums.RANGE_OUTPUTS.AC_500V_
                            .TestSettings.OutputValue = 200
                            .TestSettings.SyncV1AC = False
                            .TestSettings.Trigger = CommonEnums.MANMEASURE_TRIGGER.SELOUTCURR_LESSTHAN_
                            .TestSettings.TriggerThreshold = 0.3
                            .TestSettings.BinaryStatus = CommonEnums.BINARY_STATUS.NORM_OPEN_
                            .TestSettings.BinaryType = CommonEnums.BINARY_TYPE.DRY_
                            .TestSettings.Frequency = 50
                            .TestSettings.TriggerTime = 0.231

                            .Meas1 = CommonEnums.MANMEASURE_MEASURE.INIAC_
                            .Meas2 = CommonEnums.MANMEASURE_MEASURE.INVAC300V_

                            .Calc1 = CommonEnums.MANMEASURE_CALC.OFF_
                            .Calc2 = CommonEnums.MANMEASURE_CALC.OFF_

                            Dim numMeasures As Integer
                            ' numMeasures is 1..10. ReDim .Measures(numMeasures) sets the upper
                            ' bound, so each item holds numMeasures + 1 entries, between 2 and 11.
                            numMeasures = Int(10 * Rnd()) + 1

                            ReDim .Measures(numMeasures)



                            ' Measure values follow fixed formulas of the index, with b as the
                            ' loop counter. For b = 0: TriggerResult = 0.15 + 1 = 1.15, Meas1 =
                            ' 7.875 with phase 0.8833, and Meas2 = 28.33 / 3 ≈ 9.443.
                            For b = .Measures.GetLowerBound(0) To .Measures.GetUpperBound(0)
                                .Measures(b).Number = b + 1
                                .Measures(b).TriggerResult = 0.15 + ((1) / ((b + 1) ^ 2))
                                .Measures(b).Meas1.value = 15.75 * (b + 1) / 2
                                .Measures(b).Meas1.phase = 0.8833 * ((b + 1) ^ 2)
                                .Measures(b).Meas2.value = 28.33 * (1 / (b + 3))
                                .Measures(b).Meas2.phase = 98.33
                                .Measures(b).Calc1.value = 25.12
                                .Measures(b).Calc1.phase = CastTo360(-18.85 * (1 / (b + 5)))
                                .Measures(b).Calc2.value = 47.88
                                ' The calc phases pass negative angles through CastTo360. For b =
                                ' 0 these are -18.85 / 5 = -3.77 and -29.33 * 3 = -87.99.
                                .Measures(b).Calc2.phase = CastTo360(-29.33 * (b + 3))
                            Next

                        End With

                    Next

                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                'generate demo info for Resistance Test
                ' Generates a random number of tests
                NrRes = Int(6 * Rnd()) + 0

                ' CB resistance: 0..5 items sharing one plan row.
                If NrRes > 0 Then
                    ' a) Adds manual measures Tests
                    ReDim mstyleMap(NrRes - 1)   ' mstyle Item (Main)
                    ReDim result_db.CB_Resistance(NrRes - 1)

                    ' b) Updates result Test Plan
                    nItems = nItems + 1
                    ReDim Preserve result_db.CB_TestPlan(nItems)
                    result_db.CB_TestPlan(nItems).rowid = nItems
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i
                    Next i
                    result_db.CB_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CB_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CB_RESISTANCE

                    ' c) Adds Demo Data
                    For i = 0 To NrRes - 1
                        ' Assigns mstyle Item (Subitem)
                        With result_db.CB_Resistance(i)

                            .OrdinalKey = iPrevIndex + i

                            'options part
                            If (i Mod 2) <> 0 Then
                                .Evaluation.evaluated = structures.EVALUATED_.OK_
                                .TestRange = CommonEnums.RANGE_OUTPUTS.DC_400A_
                                .InputRange = CommonEnums.RANGE_INPUTS.DC_10V_
                            Else
                                .Evaluation.evaluated = structures.EVALUATED_.KO_
                                .TestRange = CommonEnums.RANGE_OUTPUTS.DC_6A_
                                .InputRange = CommonEnums.RANGE_INPUTS.AC_V1_300V_
                            End If

                            'Result data part
                            .TestI = 20 / 1000
                            .NomResistance = 0.1
                            .MeasCurrentDC = -0.0115
                            .MeasVoltageDC = -12.787314414978027

                            ' ResMeasuredRes = e^b for b in 0..5, so from 1 up to about 148.4. The
                            ' other measured values are fixed.
                            b = Int(6 * Rnd()) + 0
                            .ResMeasuredRes = Math.Exp(b)
                            .ResMeasuredRes100 = 111114.32858953279

                            .ResultValidity.Resistance.PassFail = PASSFAIL_.UNDETERMINED_
                            .ResultValidity.Resistance.Validity = VALIDITY_.VALID_

                        End With
                    Next

                    ' Updates the previous index value
                    iPrevIndex = iPrevIndex + NrRes
                End If

                'Generates tan delta measures
                NrRes = DemoGenerateTanDeltaData(RESULT_TYPE.TANDELTA, result_db.CB_TAN_DELTAAUTO)

                ' CB tan delta, following the same pattern as CT, VT and PT.
                If NrRes > 0 Then
                    ReDim mstyleMap(NrRes - 1)
                    nItems = nItems + 1
                    ReDim Preserve result_db.CB_TestPlan(nItems)
                    result_db.CB_TestPlan(nItems).rowid = nItems
                    For i = 0 To NrRes - 1
                        mstyleMap(i) = iPrevIndex + i
                        result_db.CB_TAN_DELTAAUTO(i).OrdinalKey = iPrevIndex + i
                    Next
                    result_db.CB_TestPlan(nItems).OrdinalKey = mstyleMap
                    result_db.CB_TestPlan(nItems).testtype = STSPrint.structures.MODULE_ID.CB_TANGENT_DELTAAUTO
                    'update previous index
                    iPrevIndex = iPrevIndex + NrRes
                End If

            ' Manual-measures document: no file header and no test plan, just a single item with
            ' OrdinalKey 1.
            Case MD_STSPRO.RESULT_TYPE.MANUAL_MEASURES

                '---Demo for Manual Measures---
                ReDim result_db.Man_Measure(0)
                With result_db.Man_Measure(0)
                    .OrdinalKey = 1

                    'define the settings
                    .TestSettings.Output = CommonEnums.RANGE_OUTPUTS.AC_500V_
                    .TestSettings.OutputValue = 200
                    .TestSettings.SyncV1AC = False
                    .TestSettings.Trigger = CommonEnums.MANMEASURE_TRIGGER.SELOUTCURR_LESSTHAN_
                    .TestSettings.TriggerThreshold = 0.3
                    .TestSettings.BinaryStatus = CommonEnums.BINARY_STATUS.NORM_OPEN_
                    .TestSettings.BinaryType = CommonEnums.BINARY_TYPE.DRY_
                    .TestSettings.Frequency = 50
                    .TestSettings.TriggerTime = 0.231

                    'define measures type
                    .Meas1 = CommonEnums.MANMEASURE_MEASURE.INIAC_
                    .Meas2 = CommonEnums.MANMEASURE_MEASURE.INVAC300V_

                    'define calculations type
                    .Calc1 = CommonEnums.MANMEASURE_CALC.OFF_
                    .Calc2 = CommonEnums.MANMEASURE_CALC.OFF_

                    'define measures values / phases
                    ReDim .Measures(4)
                    ' ReDim .Measures(4) gives five measures. They use the same formulas as the CB
                    ' measures, so the second one has TriggerResult 0.15 + 1/4 = 0.4.
                    For i = .Measures.GetLowerBound(0) To .Measures.GetUpperBound(0)
                        .Measures(i).Number = i + 1
                        .Measures(i).TriggerResult = 0.15 + ((1) / ((i + 1) ^ 2))
                        .Measures(i).Meas1.value = 15.75 * (i + 1) / 2
                        .Measures(i).Meas1.phase = 0.8833 * ((i + 1) ^ 2)
                        .Measures(i).Meas2.value = 28.33 * (1 / (i + 3))
                        .Measures(i).Meas2.phase = 98.33
                        .Measures(i).Calc1.value = 25.12
                        .Measures(i).Calc1.phase = CastTo360(-18.85 * (1 / (i + 5)))
                        .Measures(i).Calc2.value = 47.88
                        .Measures(i).Calc2.phase = CastTo360(-29.33 * (i + 3))
                    Next
                End With


            ' Tan delta document: only TAN_DELTAAUTO is filled. The returned count is not used,
            ' and no header, test plan or _fileIdx change is made.
            Case MD_STSPRO.RESULT_TYPE.TANDELTA

                DemoGenerateTanDeltaData(RESULT_TYPE.TANDELTA, result_db.TAN_DELTAAUTO)

            ' Reactor documents use the same generator and array, with RESULT_TYPE.REACTOR passed
            ' as the type.
            Case MD_STSPRO.RESULT_TYPE.REACTOR

                DemoGenerateTanDeltaData(RESULT_TYPE.REACTOR, result_db.TAN_DELTAAUTO)

        End Select

        'Loads the new result form (MDI)
        With resultForm
            ' The form is configured only after the branch has finished building the database.
            .TestType = ResultType
            .PT_ReadOnly = False
            ' Hardware options are read from the current environment preferences and written into
            ' result_db before it is handed to the form.
            result_db.HwInfo.HW_Model = CInt(IniMngr.g_EnvironmentPref.HW_STSModel)
            result_db.HwInfo.HW_ExtTD5000 = IniMngr.g_EnvironmentPref.HW_TdOption
            result_db.HwInfo.HW_ExtSTCS = IniMngr.g_EnvironmentPref.HW_STCSOption
            result_db.HwInfo.HW_ExtBUX = IniMngr.g_EnvironmentPref.HW_BUXOption

            ' Software info: a fixed date format and version number, the shared dt as the
            ' timestamp, and the current DB version and phase and PF naming preferences.
            result_db.SwInfo.SW_DateFormat = CommonEnums.SWINFO_DATE_AND_TIME_FORMAT.DAY_MONTH_YEAR
            result_db.SwInfo.SW_DateTime = dt
            result_db.SwInfo.SW_Version = 111
            result_db.SwInfo.DB_Version = MDDatabase.RSLT_DB_VER
            result_db.SwInfo.SW_PhaseNotation = IniMngr.g_EnvironmentPref.SW_PhaseNotation
            result_db.SwInfo.SW_PFNaming = IniMngr.g_EnvironmentPref.SW_PFNaming
            result_db.SwInfo.SW_PFValue = IniMngr.g_EnvironmentPref.SW_PFValue

            ' Hands the finished database to the form. HwInfo and SwInfo are filled before this
            ' assignment, so the form receives them.
            .PT_MyDatabase = result_db
            .WindowState = Windows.Forms.FormWindowState.Maximized

            ' Shows the maximized window as an MDI child of the main form.
            .Show()
        End With
        ' Refreshes the navigation bar once the new child window is open.
        UpdateNavigationBarItems()

        ' Skips the error handler on the normal path.
        GoTo Init_exit
Init_err:

        ' ************************************************************
        ' ERROR HANDLER
        ' ************************************************************

        nGestError = GestError(False)
        ' GestError's code selects the recovery: 1 retries the failing statement, 2 continues with
        ' the statement after it, and 0 falls through to Init_exit. If the error came before Show,
        ' that last case leaves the document partly built and the form not shown.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0  ' Don't catch error in the current procedure
        End Select

Init_exit:
        ' Removes the entry added at the top. It is reached both on the normal path and when the
        ' handler falls through.
        Utilities.gcNomProc.Remove(Utilities.gcNomProc.Count)

    End Sub


#End Region

End Class
