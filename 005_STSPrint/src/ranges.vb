' Builds lookup tables for numbered output ranges, one for a 230V supply and one for a 110V
' supply, plus a reactor inductance curve and a diode voltage-drop curve, and reads values from
' them. The Initialize routines store boxed structures in module-level Object arrays; in the range
' tables the slot index is the range code. Those routines must run before any Get function reads a
' table. GetMaxOutput picks the 110V or 230V table from IniMngr.g_EnvironmentPref.DIAG_V_Voltage,
' maps the requested output to one slot, and walks that slot's frequency curve, either
' interpolating linearly or stepping according to each point's mode. GetRealReactance and
' GetRealVoltageDrop use the same walk on voltage and on current, but they extrapolate past the
' last point instead of falling through.
Option Compare Text
Option Explicit On

Namespace STSPrint
Public Module ranges
    ''' <summary>
    ''' Module-wide value holding four struct_INPUTDETAILS members. Because it is a structure field,
    ''' every Double inside it starts at 0 until other code assigns it.
    ''' </summary>
    Public def_inputs As struct_Inputs
    ''' <summary>
    ''' Three Double settings for one input. Dim members of a Structure are Public, so other code
    ''' can set them directly.
    ''' </summary>
    Public Structure struct_INPUTDETAILS
        Implements ICloneable
        Dim noiseThreshold As Double
        Dim signalThreshold As Double
        Dim max As Double
        ''' <summary>
        ''' Returns a boxed copy. All three fields are Doubles, so plain field assignment already
        ''' gives a full copy with no shared state.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_INPUTDETAILS
            obj.max = Me.max
            obj.noiseThreshold = Me.noiseThreshold
            obj.signalThreshold = Me.signalThreshold
            Return obj
        End Function

    End Structure
    ''' <summary>
    ''' Groups one struct_INPUTDETAILS per input, held in the four members declared here.
    ''' </summary>
    Public Structure struct_Inputs
        Dim _10VInput As struct_INPUTDETAILS
        Dim _10AInput As struct_INPUTDETAILS
        Dim _3VInput As struct_INPUTDETAILS
        Dim _300VInput As struct_INPUTDETAILS
    End Structure
#Region "Output Ranges"
#Region "Voltage 230V"
    ''' <summary>
    ''' Slots 0 to 25 (26 entries). InitializeOutputRangeDetails230V fills slots 1–17 and 19–23,
    ''' each with the structure type that GetMaxOutput casts it back to. Slots 0, 18, 24 and 25 stay
    ''' Nothing.
    ''' </summary>
    Public OutputRangeDetails230V() As Object = New Object(25) {}
    ''' <summary>
    ''' Holds only a frequency curve. It is stored in slots 19, 20, 22 and 23 and read by the EXT_
    ''' cases of GetMaxOutput.
    ''' </summary>
    Public Structure struct_BUX_OUTPUTDETAILS
        Implements ICloneable
        Public CurveLimits() As structures.struct_CURVE_LIMITS
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_BUX_OUTPUTDETAILS
            ' Copies the curve array so that the stored entry gets its own array. This call fails
            ' if CurveLimits was never allocated, so ReDim must come before Clone.
            obj.CurveLimits = Me.CurveLimits.Clone
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' Holds a curve plus four parallel arrays that share one index. The initializers size all four
    ''' arrays with one entry and store the result in slot 21, which the TD_12KV_ case reads.
    ''' </summary>
    Public Structure struct_HIGHVAC12KV_OUTPUTDETAILS
        Implements ICloneable
        Public CurveLimits() As structures.struct_CURVE_LIMITS
        Public maxI() As Double
        Public maxVA() As Double
        Public maxtime() As Double
        Public recoverytime() As Double
        ''' <summary>
        ''' Each array is cloned, not just copied by reference. The initializers reuse one local
        ''' structure and overwrite its arrays between stores, and without these clones earlier
        ''' stored entries would change too.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_HIGHVAC12KV_OUTPUTDETAILS
            obj.CurveLimits = Me.CurveLimits.Clone
            obj.maxVA = Me.maxVA.Clone
            obj.maxtime = Me.maxtime.Clone
            obj.maxI = Me.maxI.Clone
            obj.recoverytime = Me.recoverytime.Clone
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' Same layout as the 12KV structure. The initializers give the four parallel arrays three
    ''' entries (index 0 to 2) and store the results in slots 13, 14 and 15.
    ''' </summary>
    Public Structure struct_HIGHVAC_OUTPUTDETAILS
        Implements ICloneable
        Public CurveLimits() As structures.struct_CURVE_LIMITS
        Public maxI() As Double
        Public maxVA() As Double
        Public maxtime() As Double
        Public recoverytime() As Double
        ''' <summary>
        ''' Clones every array. In the initializer, maxI, maxVA, maxtime and recoverytime are
        ''' ReDim'd once and then overwritten for slots 13, 14 and 15. Cloning here is what stops
        ''' slot 13 from ending up with slot 15's maxI values.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_HIGHVAC_OUTPUTDETAILS
            obj.CurveLimits = Me.CurveLimits.Clone
            obj.maxVA = Me.maxVA.Clone
            obj.maxtime = Me.maxtime.Clone
            obj.maxI = Me.maxI.Clone
            obj.recoverytime = Me.recoverytime.Clone
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' A shared frequency curve plus scalar limits. Slots 1 to 5 all hold this type with the same
    ''' curve and different maxVA, maxtime, dutyON and dutyOFF values.
    ''' </summary>
    Public Structure struct_HIGHIAC_OUTPUTDETAILS
        Implements ICloneable
        Public CurveLimits() As structures.struct_CURVE_LIMITS
        Public maxVA As Double
        Public maxtime As Double
        Public dutyON As Double
        Public dutyOFF As Double
        ''' <summary>
        ''' Scalars copy by value; only CurveLimits needs Clone so that each of slots 1–5 gets its
        ''' own curve array.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_HIGHIAC_OUTPUTDETAILS
            obj.maxVA = Me.maxVA
            obj.CurveLimits = Me.CurveLimits.Clone
            obj.maxtime = Me.maxtime
            obj.dutyOFF = Me.dutyOFF
            obj.dutyON = Me.dutyON
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' Scalar-only record stored in slots 6 to 9. Boxing into the Object slot already copies it, so
    ''' the Clone here adds no separate state.
    ''' </summary>
    Public Structure struct_HIGHICC_OUTPUTDETAILS
        Implements ICloneable
        Public ICC As Double
        Public maxW As Double
        Public maxtime As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_HIGHICC_OUTPUTDETAILS
            obj.maxW = Me.maxW
            obj.ICC = Me.ICC
            obj.maxtime = Me.maxtime
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' Curve plus maxV and maxVA. Slots 11 and 12 hold this type with the same curve and different
    ''' maxV.
    ''' </summary>
    Public Structure struct_LOWIAC_OUTPUTDETAILS
        Implements ICloneable
        Public CurveLimits() As structures.struct_CURVE_LIMITS
        Public maxV As Double
        Public maxVA As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_LOWIAC_OUTPUTDETAILS
            obj.maxVA = Me.maxVA
            obj.CurveLimits = Me.CurveLimits.Clone
            obj.maxV = Me.maxV
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' Curve plus maxVA. Slots 16 and 17 hold this type, each with its own curve.
    ''' </summary>
    Public Structure struct_LOWVAC_OUTPUTDETAILS
        Implements ICloneable
        Public CurveLimits() As structures.struct_CURVE_LIMITS
        Public maxVA As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_LOWVAC_OUTPUTDETAILS
            obj.maxVA = Me.maxVA
            obj.CurveLimits = Me.CurveLimits.Clone
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' Scalar-only record stored in slot 10.
    ''' </summary>
    Public Structure struct_LOWICC_OUTPUTDETAILS
        Implements ICloneable
        Public ICC As Double
        Public maxV As Double
        Public maxW As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_LOWICC_OUTPUTDETAILS
            obj.maxW = Me.maxW
            obj.ICC = Me.ICC
            obj.maxV = Me.maxV
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' Fills OutputRangeDetails230V. Each block sets fields on a local structure and then stores
    ''' .Clone into a numbered slot, so the order inside a block matters: a field must be set before
    ''' the Clone that should carry it. Running the routine again simply overwrites the same slots.
    ''' </summary>
    Public Sub InitializeOutputRangeDetails230V()
        Dim obj_BUX As struct_BUX_OUTPUTDETAILS
        Dim obj_HVAC As struct_HIGHVAC_OUTPUTDETAILS

        Dim obj_HIAC As struct_HIGHIAC_OUTPUTDETAILS
        Dim obj_HICC As struct_HIGHICC_OUTPUTDETAILS
        Dim obj_LIAC As struct_LOWIAC_OUTPUTDETAILS
        Dim obj_LVAC As struct_LOWVAC_OUTPUTDETAILS
        Dim obj_LICC As struct_LOWICC_OUTPUTDETAILS
        Dim obj_LVAC12KV As struct_HIGHVAC12KV_OUTPUTDETAILS

#Region "  600V Output Range Details"

        '----------------------------------------------------------------------------------
        'Initializes the output details within the PC relating to  600V Range.
        'Assumption, Output Voltage Range is 600V.
        '----------------------------------------------------------------------------------

        '------------------------------------------------
        '       AC output voltage structure
        '------------------------------------------------
        With obj_HIAC
            ' Thirteen points, 15 Hz to 500 Hz, in ascending frequency order. The lookup stops at
            ' the first point whose freq is at least the requested one, so the points must stay
            ' sorted.
            ReDim .CurveLimits(12)
            ' A point's mode governs the segment that starts at that point. INTERPOLATE_ draws a
            ' straight line to the next point. For example, at 75 Hz the lookup uses points 4 (60,
            ' 800) and 5 (100, 720): slope -2, result 800 - 2 * 15 = 770.
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 400 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 400 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            ' The 19.9 to 20 Hz pair makes a steep ramp rather than a jump. At 19.95 Hz the slope
            ' is (600 - 400) / 0.1 = 2000, giving 400 + 2000 * 0.05 = 500.
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 600 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 50 : .CurveLimits(3).value = 800 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 60 : .CurveLimits(4).value = 800 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 100 : .CurveLimits(5).value = 720 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            ' LIMIT_ makes the segment after this point a flat step at the next point's value. At
            ' 130 Hz the lookup lands on point 7, sees that point 6 is LIMIT_, and returns 500.
            ' Exactly 125 Hz still uses point 5's interpolation: 720 - 4.8 * 25 = 600.
            .CurveLimits(6).freq = 125 : .CurveLimits(6).value = 600 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 150 : .CurveLimits(7).value = 500 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            ' From 210 Hz upward every segment is a step. For example, 230 Hz returns point 9's
            ' 340, and 260 Hz returns point 10's 280. The mode on the final point is never read by
            ' the lookup.
            .CurveLimits(8).freq = 210 : .CurveLimits(8).value = 400 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(9).freq = 250 : .CurveLimits(9).value = 340 : .CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(10).freq = 300 : .CurveLimits(10).value = 280 : .CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(11).freq = 400 : .CurveLimits(11).value = 200 : .CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(12).freq = 500 : .CurveLimits(12).value = 100 : .CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_

            '---------------------------------------------------------------
            '10A ,4800VA, 5min Level (Duty cycle insures 20 min cooling period)
            .maxVA = 4800 : .maxtime = 25 : .dutyON = 5 : .dutyOFF = 55
            ' Stores a boxed copy. Slots 2 to 5 reuse the same curve with new scalars, and the
            ' cloned array keeps each slot independent.
            OutputRangeDetails230V(1) = .Clone 'range coded 1
            '---------------------------------------------------------------
            '9A, 3780VA, 12min Level
            .maxVA = 3780 : .maxtime = 200 : .dutyON = 5 : .dutyOFF = 25
            ' Only the scalars change from slot 1. CurveLimits still holds the 13-point curve set
            ' above.
            OutputRangeDetails230V(2) = .Clone 'range coded 2
            '---------------------------------------------------------------
            '8A, 2560VA, 30min Level
            .maxVA = 2560 : .maxtime = 500 : .dutyON = 5 : .dutyOFF = 5
            ' Same curve again, with maxVA 2560 and maxtime 500.
            OutputRangeDetails230V(3) = .Clone 'range coded 3
            '-----------------------------------------------------------------
            '7A, 1940VA, 60min Level + Note 2
            .maxVA = 1940 : .maxtime = 900 : .dutyON = 10 : .dutyOFF = 5
            ' Same curve; here dutyON (10) is larger than dutyOFF (5), unlike slots 1–3.
            OutputRangeDetails230V(4) = .Clone 'Range coded 4
            '---------------------------------------------------------------
            '6A, 1300VA
            .maxVA = 1300 : .maxtime = 10800 : .dutyON = .maxtime : .dutyOFF = 0
            ' The previous line's .dutyON = .maxtime reads 10800, because the colon-separated
            ' statements run left to right and .maxtime has just been set. dutyOFF is 0 for this
            ' slot.
            OutputRangeDetails230V(5) = .Clone 'range coded 5
            '---------------------------------------------------------------
        End With

        '------------------------------------------------
        '       AC output Current structure
        '------------------------------------------------
        With obj_HICC
            ' Slots 6 to 9 hold only ICC, maxW and maxtime, with no curve. GetMaxOutput does not
            ' read these slots; its DC_ cases return constants equal to these ICC values.
            .ICC = 400 : .maxW = 2600 : .maxtime = 140
            ' Boxing into the Object array copies the three Doubles, so the reassignments below
            ' leave this slot untouched.
            OutputRangeDetails230V(6) = .Clone 'Range coded 6
            '---------------------------------------------------------------
            .ICC = 300 : .maxW = 1950 : .maxtime = 180
            OutputRangeDetails230V(7) = .Clone 'range coded 7
            '---------------------------------------------------------------
            .ICC = 200 : .maxW = 1300 : .maxtime = 10800
            ' maxtime 10800 here, against 140 and 180 in slots 6 and 7.
            OutputRangeDetails230V(8) = .Clone 'range coded 8
            '---------------------------------------------------------------
            .ICC = 100 : .maxW = 630 : .maxtime = 36000
            OutputRangeDetails230V(9) = .Clone 'range coded 9
            '---------------------------------------------------------------
        End With

        '------------------------------------------------
        '       AC output low Current structure (<=6A)
        '------------------------------------------------
        With obj_LIAC
            ' Three points, shared by slots 11 and 12. GetMaxOutput's AC_6A_ case reads slot 11.
            ' Example at 20 Hz: slope (6 - 2.4) / 25 = 0.144, result 2.4 + 0.144 * 5 = 3.12. The
            ' value stays at 6 from 40 Hz to 500 Hz.
            ReDim .CurveLimits(2)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 2.4 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 6 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 500 : .CurveLimits(2).value = 6 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxVA = 420 : .maxV = 70
            ' Slot 12 differs from slot 11 only in maxV (140 instead of 70).
            OutputRangeDetails230V(11) = .Clone 'range coded 11
            '---------------------------------------------------------------
            .maxVA = 420 : .maxV = 140
            OutputRangeDetails230V(12) = .Clone 'range coded 12
        End With
        '------------------------------------------------
        '       AC output low Current structure
        '------------------------------------------------
        With obj_LICC
            ' Written after slots 11 and 12 but stored in slot 10; the order of the blocks does
            ' not matter because each writes its own slot.
            .ICC = 6
            .maxW = 390 : .maxV = 65
            OutputRangeDetails230V(10) = .Clone 'range coded 10
        End With
#End Region

#Region " AC TD12 output Details  "
        '--------------------------------------------------------------------
        'Initializes the output details within the PC relating to AC high voltage.
        '--------------------------------------------------------------------
        With obj_HVAC
            ' The four parallel arrays are sized once (index 0–2) and overwritten for slots 13, 14
            ' and 15. This relies on struct_HIGHVAC_OUTPUTDETAILS.Clone copying them.
            ReDim .maxI(2)
            ReDim .maxVA(2)
            ReDim .maxtime(2)
            ReDim .recoverytime(2)
            ' Nine points from 15 Hz to 500 Hz. Every segment except the last point is
            ' INTERPOLATE_, so the curve is piecewise linear up to 500 Hz.
            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 720 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 50 : .CurveLimits(1).value = 2000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 60 : .CurveLimits(2).value = 2000 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 100 : .CurveLimits(3).value = 1980 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 150 : .CurveLimits(4).value = 1896 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 200 : .CurveLimits(5).value = 1840 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 1730 : .CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 1592 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 1400 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

            ' Index 0, 1 and 2 form three tiers read together across maxI, maxVA, maxtime and
            ' recoverytime. In each tier, a larger maxI pairs with a shorter maxtime.
            .maxI(0) = 1.25 : .maxI(1) = 1 : .maxI(2) = 0.5
            .maxVA(0) = 2500 : .maxVA(1) = 2000 : .maxVA(2) = 1000
            .maxtime(0) = 60 : .maxtime(1) = 130 : .maxtime(2) = 10800
            ' The last tier's recoverytime is Double.MaxValue, and its maxtime is 10800.
            .recoverytime(0) = 120 : .recoverytime(1) = 240 : .recoverytime(2) = Double.MaxValue
            ' Slot 13, read by the AC_2kV_ case.
            OutputRangeDetails230V(13) = .Clone    'output range coded 13

            ' ReDim gives a fresh array for slot 14's curve. The values are roughly half of slot
            ' 13's (2000 becomes 1000 at 50 Hz).
            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 370 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 50 : .CurveLimits(1).value = 1000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 60 : .CurveLimits(2).value = 1000 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 100 : .CurveLimits(3).value = 990 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 150 : .CurveLimits(4).value = 948 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 200 : .CurveLimits(5).value = 920 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 865 : .CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 796 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 700 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

            ' maxI doubles compared with slot 13 (1.25 becomes 2.5), while maxVA, maxtime and
            ' recoverytime repeat unchanged.
            .maxI(0) = 2.5 : .maxI(1) = 2 : .maxI(2) = 1
            .maxVA(0) = 2500 : .maxVA(1) = 2000 : .maxVA(2) = 1000
            .maxtime(0) = 60 : .maxtime(1) = 130 : .maxtime(2) = 10800
            .recoverytime(0) = 120 : .recoverytime(1) = 240 : .recoverytime(2) = Double.MaxValue
            OutputRangeDetails230V(14) = .Clone  'output range coded 14

            ' Slot 15's curve again halves slot 14's values; for example, 1000 becomes 500 at 50
            ' Hz.
            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 185 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 50 : .CurveLimits(1).value = 500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 60 : .CurveLimits(2).value = 500 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 100 : .CurveLimits(3).value = 495 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 150 : .CurveLimits(4).value = 474 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 200 : .CurveLimits(5).value = 460 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 432 : .CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 398 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 350 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

            ' maxI doubles again (2.5 becomes 5), and the other three arrays keep the values
            ' written for slot 13.
            .maxI(0) = 5 : .maxI(1) = 4 : .maxI(2) = 2
            .maxVA(0) = 2500 : .maxVA(1) = 2000 : .maxVA(2) = 1000
            .maxtime(0) = 60 : .maxtime(1) = 130 : .maxtime(2) = 10800
            .recoverytime(0) = 120 : .recoverytime(1) = 240 : .recoverytime(2) = Double.MaxValue
            OutputRangeDetails230V(15) = .Clone  'output range coded 15

        End With
#End Region

#Region " LVAC output Details  "
        '---------------------------------------------------------------------
        'Initializes the output details within the PC relating to AC low Voltage.
        '---------------------------------------------------------------------
        With obj_LVAC
            ' Slot 16, read by AC_140V_. Example at 20 Hz: slope (140 - 56) / 25 = 3.36, result 56
            ' + 3.36 * 5 = 72.8. The value stays flat at 140 from 40 Hz to 500 Hz.
            ReDim .CurveLimits(2)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 56 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 140 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 500 : .CurveLimits(2).value = 140 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxVA = 420
            OutputRangeDetails230V(16) = .Clone     'output range coded 16

            ' Slot 17, read by AC_70V_; every value is half of slot 16's. At 27.5 Hz: 28 + 1.68 *
            ' 12.5 = 49.
            ReDim .CurveLimits(2)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 28 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 70 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 500 : .CurveLimits(2).value = 70 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxVA = 420
            OutputRangeDetails230V(17) = .Clone    'output range coded 17
        End With

#End Region

#Region " HIAC output Details "
        '--------------------------------------------------------------------
        'Initializes the high current ac output range
        '--------------------------------------------------------------------
        With obj_BUX
            ' Slot 19, read by EXT_3000A_. The curve has the same frequencies and modes as the
            ' slot 1 curve, with each value multiplied by 3.75 (for example, 800 becomes 3000 at
            ' 50 Hz).
            ReDim .CurveLimits(12)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 1500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 1500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 2250 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 50 : .CurveLimits(3).value = 3000 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 60 : .CurveLimits(4).value = 3000 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 100 : .CurveLimits(5).value = 2700 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 125 : .CurveLimits(6).value = 2250 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 150 : .CurveLimits(7).value = 1875 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 210 : .CurveLimits(8).value = 1500 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(9).freq = 250 : .CurveLimits(9).value = 1275 : .CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(10).freq = 300 : .CurveLimits(10).value = 1050 : .CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(11).freq = 400 : .CurveLimits(11).value = 750 : .CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(12).freq = 500 : .CurveLimits(12).value = 375 : .CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_
            ' Boxed copy of the 13-point curve. The next ReDim replaces the array that the local
            ' variable holds, so this slot keeps its own data.
            OutputRangeDetails230V(19) = .Clone 'output range coded 19

            ' Slot 20 for EXT_2000A_: two-thirds of slot 19's values. Example at 135 Hz: the
            ' lookup lands on point 7, point 6 is LIMIT_, so it returns 1250.
            ReDim .CurveLimits(12)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 1000 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 1000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 1500 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 50 : .CurveLimits(3).value = 2000 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 60 : .CurveLimits(4).value = 2000 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 100 : .CurveLimits(5).value = 1800 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 125 : .CurveLimits(6).value = 1500 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 150 : .CurveLimits(7).value = 1250 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 210 : .CurveLimits(8).value = 1000 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(9).freq = 250 : .CurveLimits(9).value = 850 : .CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(10).freq = 300 : .CurveLimits(10).value = 700 : .CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(11).freq = 400 : .CurveLimits(11).value = 500 : .CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(12).freq = 500 : .CurveLimits(12).value = 250 : .CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_
            OutputRangeDetails230V(20) = .Clone 'output range coded 20

            ' Slot 22, shared by EXT_5000A_, EXT_5000A_2 and EXT_5000A_4. The latter two scale it
            ' down at lookup time rather than having slots of their own.
            ReDim .CurveLimits(12)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 2500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 2500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 3750 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 50 : .CurveLimits(3).value = 5000 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 60 : .CurveLimits(4).value = 5000 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 100 : .CurveLimits(5).value = 4500 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 125 : .CurveLimits(6).value = 3750 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 150 : .CurveLimits(7).value = 3125 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 210 : .CurveLimits(8).value = 2500 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(9).freq = 250 : .CurveLimits(9).value = 2125 : .CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(10).freq = 300 : .CurveLimits(10).value = 1750 : .CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(11).freq = 400 : .CurveLimits(11).value = 1250 : .CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(12).freq = 500 : .CurveLimits(12).value = 625 : .CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_
            OutputRangeDetails230V(22) = .Clone ' output range coded 22

            ' Slot 23 for EXT_7000A_. Example at 260 Hz: point 9 (250 Hz) is LIMIT_, so the lookup
            ' returns point 10's 2450.
            ReDim .CurveLimits(12)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 3500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 3500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 5250 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 50 : .CurveLimits(3).value = 7000 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 60 : .CurveLimits(4).value = 7000 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 100 : .CurveLimits(5).value = 6300 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 125 : .CurveLimits(6).value = 5250 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 150 : .CurveLimits(7).value = 4375 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 210 : .CurveLimits(8).value = 3500 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(9).freq = 250 : .CurveLimits(9).value = 2975 : .CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(10).freq = 300 : .CurveLimits(10).value = 2450 : .CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(11).freq = 400 : .CurveLimits(11).value = 1750 : .CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(12).freq = 500 : .CurveLimits(12).value = 875 : .CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_
            OutputRangeDetails230V(23) = .Clone    ' output range coded 23

        End With
#End Region

#Region " TD output Details  "
        '--------------------------------------------------------------------
        'Initializes the output details within the PC relating to AC high voltage12KV.
        '--------------------------------------------------------------------
        With obj_LVAC12KV
            ' Single-entry parallel arrays for slot 21, read by the TD_12KV_ case.
            ReDim .maxI(0)
            ReDim .maxVA(0)
            ReDim .maxtime(0)
            ReDim .recoverytime(0)
            ' Three points, ending at 400 Hz rather than 500 Hz like most other curves, so
            ' GetMaxOutput returns 0 for TD_12KV_ above 400 Hz. At 30 Hz: slope (12000 - 4500) /
            ' 25 = 300, result 4500 + 300 * 15 = 9000.
            ReDim .CurveLimits(2)

            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 4500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 12000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 400 : .CurveLimits(2).value = 12000 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxI(0) = 0.3 : .maxVA(0) = 1200 : .maxtime(0) = 10800 : .recoverytime(0) = Double.MaxValue
            OutputRangeDetails230V(21) = .Clone    'output range coded 21

        End With
#End Region

    End Sub

    ''' <summary>
    ''' Front end that turns a module id and flag into the Boolean used by the other overload. The
    ''' flag is True only when isEKAM is set and moduleId is one of the six MANUAL_MEASURE ids
    ''' listed. In the called overload, that flag matters only for TD_12KV_.
    ''' </summary>
    Public Function GetMaxOutput(ByVal output As CommonEnums.RANGE_OUTPUTS, ByVal freq As Double _
                                 , ByVal moduleId As structures.MODULE_ID, ByVal isEKAM As Boolean) As Double

        ' And/Or here are not short-circuit, so every comparison is evaluated. The comparisons
        ' have no side effects, so this changes nothing about the result.
        If isEKAM And (moduleId = structures.MODULE_ID.MANUAL_MEASURE Or moduleId = structures.MODULE_ID.CB_MANUAL_MEASURE _
            Or moduleId = structures.MODULE_ID.CT_MANUAL_MEASURE Or moduleId = structures.MODULE_ID.GG_MANUAL_MEASURE _
            Or moduleId = structures.MODULE_ID.PT_MANUAL_MEASURE Or moduleId = structures.MODULE_ID.VT_MANUAL_MEASURE) Then
            ' With three arguments this call resolves to the overload that has the Optional
            ' Boolean, not back to this one, so there is no recursion.
            Return GetMaxOutput(output, freq, True)
        End If

        Return GetMaxOutput(output, freq, False)

    End Function
    ''' <summary>
    ''' Returns the curve value for the given output at the given frequency. The matching Initialize
    ''' routine must have run first: an empty slot unboxes to a structure whose CurveLimits is
    ''' Nothing, and .Length then raises an exception. An output not listed in the Select, or a
    ''' frequency above the last curve point, leaves the function without a Return, so it yields the
    ''' Double default of 0.
    ''' </summary>
    Public Function GetMaxOutput(ByVal output As CommonEnums.RANGE_OUTPUTS, ByVal freq As Double, Optional ByVal is220VOutput As Boolean = False) As Double
        Dim idx As Integer
        Dim grad As Double
        Dim factor As Double
        Dim tempObj() As Object
        Dim obj_BUX As struct_BUX_OUTPUTDETAILS
        Dim obj_HVAC As struct_HIGHVAC_OUTPUTDETAILS
        Dim obj_HIAC As struct_HIGHIAC_OUTPUTDETAILS
        Dim obj_LIAC As struct_LOWIAC_OUTPUTDETAILS
        Dim obj_LVAC As struct_LOWVAC_OUTPUTDETAILS
        Dim obj_LVAC12KV As struct_HIGHVAC12KV_OUTPUTDETAILS

        ' Any DIAG_V_Voltage below 220 selects the 110V table; 220 and above select the 230V
        ' table. For example, 110 picks OutputRangeDetails110V, and 230 picks
        ' OutputRangeDetails230V.
        If IniMngr.g_EnvironmentPref.DIAG_V_Voltage < 220 Then
            ' Array.Clone is shallow: the boxed structures are shared with the module table, and
            ' CType below unboxes a copy of the one that is used.
            tempObj = (OutputRangeDetails110V.Clone)
        Else
            tempObj = (OutputRangeDetails230V.Clone)
        End If

        ' Each Case must cast its slot to the structure type that the Initialize routine stored
        ' there; a mismatch throws InvalidCastException.
        Select Case output
            ' DC outputs return fixed numbers regardless of freq, the table choice or
            ' is220VOutput.
            Case RANGE_OUTPUTS.DC_6A_
                Return 6
            Case RANGE_OUTPUTS.DC_400A_
                Return 400
            Case RANGE_OUTPUTS.DC_300A_
                Return 300
            Case RANGE_OUTPUTS.DC_200A_
                Return 200
            Case RANGE_OUTPUTS.DC_100A_
                Return 100
            ' Reads slot 1. Slots 1 to 5 carry the same curve, so the scalar limits stored
            ' alongside it do not affect the result.
            Case RANGE_OUTPUTS.AC_800A_

                obj_HIAC = CType(tempObj(1), struct_HIGHIAC_OUTPUTDETAILS)

                ' Starts at 1 because each step looks at point idx - 1. A freq at or below 19.9
                ' matches idx 1, so frequencies under 15 Hz extrapolate back along the first
                ' segment (here flat at 400).
                For idx = 1 To obj_HIAC.CurveLimits.Length - 1
                    ' The first point with freq at or above the request ends the search. Equality
                    ' counts, so exactly 60 Hz uses the segment from 50 Hz to 60 Hz.
                    If freq <= obj_HIAC.CurveLimits(idx).freq Then
                        ' The lower point's mode selects the rule. The upper point's mode only
                        ' matters when that point becomes the lower end of a later segment.
                        Select Case obj_HIAC.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                ' Slope of the segment. A curve point with the same freq as its
                                ' neighbour would divide by zero, so the points must keep
                                ' distinct, ascending frequencies.
                                grad = (obj_HIAC.CurveLimits(idx).value - obj_HIAC.CurveLimits(idx - 1).value) _
                                     / (obj_HIAC.CurveLimits(idx).freq - obj_HIAC.CurveLimits(idx - 1).freq)
                                ' Worked example at 110 Hz on the 230V table: grad = (600 - 720) /
                                ' 25 = -4.8, result 720 - 4.8 * 10 = 672. The same frequency on
                                ' the 110V table gives 550.
                                Return obj_HIAC.CurveLimits(idx - 1).value + grad * (freq - obj_HIAC.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                ' Step rule: returns the upper point's value for any frequency
                                ' inside the segment.
                                Return obj_HIAC.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Slot 13. At 75 Hz: grad = (1980 - 2000) / 40 = -0.5, result 2000 - 0.5 * 15 =
            ' 1992.5. At 500 Hz the last segment gives exactly 1400; at 600 Hz the loop ends
            ' without a match and the function returns 0.
            Case RANGE_OUTPUTS.AC_2kV_

                obj_HVAC = CType(tempObj(13), struct_HIGHVAC_OUTPUTDETAILS)
                For idx = 1 To obj_HVAC.CurveLimits.Length - 1
                    If freq <= obj_HVAC.CurveLimits(idx).freq Then
                        Select Case obj_HVAC.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_HVAC.CurveLimits(idx).value _
                                                - obj_HVAC.CurveLimits(idx - 1).value) _
                                             / (obj_HVAC.CurveLimits(idx).freq _
                                                - obj_HVAC.CurveLimits(idx - 1).freq)
                                Return obj_HVAC.CurveLimits(idx - 1).value + grad *
                                     (freq - obj_HVAC.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_HVAC.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Slot 14. At 30 Hz the first segment applies: grad = (1000 - 370) / 35 = 18, result
            ' 370 + 18 * 15 = 640.
            Case RANGE_OUTPUTS.AC_1kV_

                obj_HVAC = CType(tempObj(14), struct_HIGHVAC_OUTPUTDETAILS)
                For idx = 1 To obj_HVAC.CurveLimits.Length - 1
                    If freq <= obj_HVAC.CurveLimits(idx).freq Then
                        Select Case obj_HVAC.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_HVAC.CurveLimits(idx).value _
                                                - obj_HVAC.CurveLimits(idx - 1).value) _
                                             / (obj_HVAC.CurveLimits(idx).freq _
                                                - obj_HVAC.CurveLimits(idx - 1).freq)
                                Return obj_HVAC.CurveLimits(idx - 1).value + grad *
                                     (freq - obj_HVAC.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_HVAC.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Slot 15. At 250 Hz: grad = (432 - 460) / 100 = -0.28, result 460 - 0.28 * 50 = 446.
            Case RANGE_OUTPUTS.AC_500V_

                obj_HVAC = CType(tempObj(15), struct_HIGHVAC_OUTPUTDETAILS)

                For idx = 1 To obj_HVAC.CurveLimits.Length - 1
                    If freq <= obj_HVAC.CurveLimits(idx).freq Then
                        Select Case obj_HVAC.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_HVAC.CurveLimits(idx).value _
                                            - obj_HVAC.CurveLimits(idx - 1).value) _
                                         / (obj_HVAC.CurveLimits(idx).freq _
                                            - obj_HVAC.CurveLimits(idx - 1).freq)
                                Return obj_HVAC.CurveLimits(idx - 1).value _
                                            + grad * (freq - obj_HVAC.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_HVAC.CurveLimits(idx).value
                        End Select
                    End If
                Next idx
            ' Slot 16, a three-point curve. Any frequency from 40 Hz to 500 Hz returns 140,
            ' because the last segment is flat.
            Case RANGE_OUTPUTS.AC_140V_

                obj_LVAC = CType(tempObj(16), struct_LOWVAC_OUTPUTDETAILS)

                For idx = 1 To obj_LVAC.CurveLimits.Length - 1
                    If freq <= obj_LVAC.CurveLimits(idx).freq Then
                        Select Case obj_LVAC.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_LVAC.CurveLimits(idx).value - obj_LVAC.CurveLimits(idx - 1).value) _
                                         / (obj_LVAC.CurveLimits(idx).freq - obj_LVAC.CurveLimits(idx - 1).freq)
                                Return obj_LVAC.CurveLimits(idx - 1).value _
                                    + grad * (freq - obj_LVAC.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_LVAC.CurveLimits(idx).value
                        End Select
                    End If
                Next idx
            ' Slot 17, half of slot 16's values; frequencies from 40 Hz to 500 Hz return 70.
            Case RANGE_OUTPUTS.AC_70V_

                obj_LVAC = CType(tempObj(17), struct_LOWVAC_OUTPUTDETAILS)

                For idx = 1 To obj_LVAC.CurveLimits.Length - 1
                    If freq <= obj_LVAC.CurveLimits(idx).freq Then
                        Select Case obj_LVAC.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_LVAC.CurveLimits(idx).value - obj_LVAC.CurveLimits(idx - 1).value) _
                             / (obj_LVAC.CurveLimits(idx).freq - obj_LVAC.CurveLimits(idx - 1).freq)
                                Return obj_LVAC.CurveLimits(idx - 1).value _
                                    + grad * (freq - obj_LVAC.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_LVAC.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Reads slot 11. Slot 12 holds the same curve, so switching slots would not change
            ' this result.
            Case RANGE_OUTPUTS.AC_6A_

                obj_LIAC = CType(tempObj(11), struct_LOWIAC_OUTPUTDETAILS)

                For idx = 1 To obj_LIAC.CurveLimits.Length - 1
                    If freq <= obj_LIAC.CurveLimits(idx).freq Then
                        Select Case obj_LIAC.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_LIAC.CurveLimits(idx).value - obj_LIAC.CurveLimits(idx - 1).value) _
                             / (obj_LIAC.CurveLimits(idx).freq - obj_LIAC.CurveLimits(idx - 1).freq)
                                Return obj_LIAC.CurveLimits(idx - 1).value _
                                    + grad * (freq - obj_LIAC.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_LIAC.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Slot 19. At 60 Hz the search stops at point 4 (60 Hz, since 60 <= 60); the segment
            ' from 50 Hz is flat, so the result is 3000. On the 110V table, any frequency from 20
            ' Hz to 140 Hz gives 2062.5.
            Case RANGE_OUTPUTS.EXT_3000A_

                obj_BUX = CType(tempObj(19), struct_BUX_OUTPUTDETAILS)

                For idx = 1 To obj_BUX.CurveLimits.Length - 1
                    If freq <= obj_BUX.CurveLimits(idx).freq Then
                        Select Case obj_BUX.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_BUX.CurveLimits(idx).value - obj_BUX.CurveLimits(idx - 1).value) _
                             / (obj_BUX.CurveLimits(idx).freq - obj_BUX.CurveLimits(idx - 1).freq)
                                Return obj_BUX.CurveLimits(idx - 1).value + grad * (freq - obj_BUX.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_BUX.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Slot 20. At 135 Hz point 6 is LIMIT_, so the lookup returns point 7's 1250 without
            ' interpolating.
            Case RANGE_OUTPUTS.EXT_2000A_

                obj_BUX = CType(tempObj(20), struct_BUX_OUTPUTDETAILS)

                For idx = 1 To obj_BUX.CurveLimits.Length - 1
                    If freq <= obj_BUX.CurveLimits(idx).freq Then
                        Select Case obj_BUX.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_BUX.CurveLimits(idx).value - obj_BUX.CurveLimits(idx - 1).value) _
                             / (obj_BUX.CurveLimits(idx).freq - obj_BUX.CurveLimits(idx - 1).freq)
                                Return obj_BUX.CurveLimits(idx - 1).value + grad * (freq - obj_BUX.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_BUX.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Slot 22 unscaled. At 80 Hz: grad = (4500 - 5000) / 40 = -12.5, result 5000 - 12.5 *
            ' 20 = 4750.
            Case RANGE_OUTPUTS.EXT_5000A_

                obj_BUX = CType(tempObj(22), struct_BUX_OUTPUTDETAILS)

                For idx = 1 To obj_BUX.CurveLimits.Length - 1
                    If freq <= obj_BUX.CurveLimits(idx).freq Then
                        Select Case obj_BUX.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_BUX.CurveLimits(idx).value - obj_BUX.CurveLimits(idx - 1).value) _
                             / (obj_BUX.CurveLimits(idx).freq - obj_BUX.CurveLimits(idx - 1).freq)
                                Return obj_BUX.CurveLimits(idx - 1).value + grad * (freq - obj_BUX.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_BUX.CurveLimits(idx).value
                        End Select
                    End If
                Next idx
            ' Same slot 22 curve with every value halved. Scaling both ends of the segment scales
            ' the interpolated result by the same factor: at 50 Hz, 0.5 * 3750 + 625 / 30 * 30 =
            ' 2500, which equals 0.5 * 5000.
            Case RANGE_OUTPUTS.EXT_5000A_2

                obj_BUX = CType(tempObj(22), struct_BUX_OUTPUTDETAILS)
                factor = 0.5

                For idx = 1 To obj_BUX.CurveLimits.Length - 1
                    If freq <= obj_BUX.CurveLimits(idx).freq Then
                        Select Case obj_BUX.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (factor * obj_BUX.CurveLimits(idx).value - factor * obj_BUX.CurveLimits(idx - 1).value) _
                             / (obj_BUX.CurveLimits(idx).freq - obj_BUX.CurveLimits(idx - 1).freq)
                                Return factor * obj_BUX.CurveLimits(idx - 1).value + grad * (freq - obj_BUX.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return factor * obj_BUX.CurveLimits(idx).value
                        End Select
                    End If
                Next idx
            ' Quarter scale of slot 22. At 80 Hz: grad = (1125 - 1250) / 40 = -3.125, result 1250
            ' - 3.125 * 20 = 1187.5, which equals 4750 / 4.
            Case RANGE_OUTPUTS.EXT_5000A_4

                obj_BUX = CType(tempObj(22), struct_BUX_OUTPUTDETAILS)
                factor = 0.25

                For idx = 1 To obj_BUX.CurveLimits.Length - 1
                    If freq <= obj_BUX.CurveLimits(idx).freq Then
                        Select Case obj_BUX.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (factor * obj_BUX.CurveLimits(idx).value - factor * obj_BUX.CurveLimits(idx - 1).value) _
                             / (obj_BUX.CurveLimits(idx).freq - obj_BUX.CurveLimits(idx - 1).freq)
                                Return factor * obj_BUX.CurveLimits(idx - 1).value + grad * (freq - obj_BUX.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return factor * obj_BUX.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' Slot 23. At 260 Hz point 9 is LIMIT_, so the result is point 10's 2450.
            Case RANGE_OUTPUTS.EXT_7000A_

                obj_BUX = CType(tempObj(23), struct_BUX_OUTPUTDETAILS)

                For idx = 1 To obj_BUX.CurveLimits.Length - 1
                    If freq <= obj_BUX.CurveLimits(idx).freq Then
                        Select Case obj_BUX.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_BUX.CurveLimits(idx).value - obj_BUX.CurveLimits(idx - 1).value) _
                             / (obj_BUX.CurveLimits(idx).freq - obj_BUX.CurveLimits(idx - 1).freq)
                                Return obj_BUX.CurveLimits(idx - 1).value _
                                    + grad * (freq - obj_BUX.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_BUX.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

            ' The only case that reads is220VOutput.
            Case RANGE_OUTPUTS.TD_12KV_
                ' Returns 220 before any table access, so this path works even if slot 21 is
                ' empty. It is reached through the front-end overload only for EKAM with a
                ' manual-measure module.
                If is220VOutput Then Return 220
                obj_LVAC12KV = CType(tempObj(21), struct_HIGHVAC12KV_OUTPUTDETAILS)

                ' Three-point curve ending at 400 Hz; frequencies above that fall out of the loop
                ' and the function returns 0.
                For idx = 1 To obj_LVAC12KV.CurveLimits.Length - 1
                    If freq <= obj_LVAC12KV.CurveLimits(idx).freq Then
                        Select Case obj_LVAC12KV.CurveLimits(idx - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                grad = (obj_LVAC12KV.CurveLimits(idx).value - obj_LVAC12KV.CurveLimits(idx - 1).value) _
                             / (obj_LVAC12KV.CurveLimits(idx).freq - obj_LVAC12KV.CurveLimits(idx - 1).freq)
                                Return obj_LVAC12KV.CurveLimits(idx - 1).value _
                                    + grad * (freq - obj_LVAC12KV.CurveLimits(idx - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                Return obj_LVAC12KV.CurveLimits(idx).value
                        End Select
                    End If
                Next idx

        End Select
    End Function

#End Region
#Region "Voltage 110V"
    ''' <summary>
    ''' Same 26-slot layout and slot meanings as OutputRangeDetails230V, so GetMaxOutput can use
    ''' either table with the same indexes.
    ''' </summary>
    Public OutputRangeDetails110V() As Object = New Object(25) {}
    ''' <summary>
    ''' Fills the same slots with the same structure types as the 230V routine. Only the curves in
    ''' slots 1–5 and 19, 20, 22 and 23 differ; every other slot gets the same values as the 230V
    ''' table.
    ''' </summary>
    Public Sub InitializeOutputRangeDetails110V()
        Dim obj_BUX As struct_BUX_OUTPUTDETAILS
        Dim obj_HVAC As struct_HIGHVAC_OUTPUTDETAILS
        Dim obj_HIAC As struct_HIGHIAC_OUTPUTDETAILS
        Dim obj_HICC As struct_HIGHICC_OUTPUTDETAILS
        Dim obj_LIAC As struct_LOWIAC_OUTPUTDETAILS
        Dim obj_LVAC As struct_LOWVAC_OUTPUTDETAILS
        Dim obj_LICC As struct_LOWICC_OUTPUTDETAILS
        Dim obj_LVAC12KV As struct_HIGHVAC12KV_OUTPUTDETAILS

#Region "  600V Output Range Details"

        '----------------------------------------------------------------------------------
        'Initializes the output details within the PC relating to  600V Range.
        'Assumption, Output Voltage Range is 600V.
        '----------------------------------------------------------------------------------

        '------------------------------------------------
        '       AC output voltage structure
        '------------------------------------------------
        With obj_HIAC
            ' Nine points instead of thirteen: flat at 550 from 20 Hz to 140 Hz, then down to 400
            ' at 210 Hz. Example at 175 Hz: grad = (400 - 550) / 70 ≈ -2.143, result ≈ 550 - 2.143
            ' * 35 = 475.
            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 400 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 400 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 550 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            ' This point is INTERPOLATE_, so 140 Hz to 210 Hz is a ramp. From 210 Hz on, the
            ' LIMIT_ points make steps: 230 Hz returns 350.
            .CurveLimits(3).freq = 140 : .CurveLimits(3).value = 550 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 210 : .CurveLimits(4).value = 400 : .CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(5).freq = 240 : .CurveLimits(5).value = 350 : .CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 280 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 200 : .CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 100 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

            '---------------------------------------------------------------
            '10A ,4800VA, 5min Level (Duty cycle insures 20 min cooling period)
            .maxVA = 4800 : .maxtime = 25 : .dutyON = 5 : .dutyOFF = 55
            ' As in the 230V table, slots 1–5 share this curve and differ only in the scalars set
            ' in each block.
            OutputRangeDetails110V(1) = .Clone 'range coded 1
            '---------------------------------------------------------------
            '9A, 3780VA, 12min Level
            .maxVA = 3780 : .maxtime = 200 : .dutyON = 5 : .dutyOFF = 25
            OutputRangeDetails110V(2) = .Clone 'range coded 2
            '---------------------------------------------------------------
            '8A, 2560VA, 30min Level
            .maxVA = 2560 : .maxtime = 500 : .dutyON = 5 : .dutyOFF = 5
            OutputRangeDetails110V(3) = .Clone 'range coded 3
            '-----------------------------------------------------------------
            '7A, 1940VA, 60min Level + Note 2
            .maxVA = 1940 : .maxtime = 900 : .dutyON = 10 : .dutyOFF = 5
            OutputRangeDetails110V(4) = .Clone 'Range coded 4
            '---------------------------------------------------------------
            '6A, 1300VA
            .maxVA = 1300 : .maxtime = 10800 : .dutyON = .maxtime : .dutyOFF = 0
            OutputRangeDetails110V(5) = .Clone 'range coded 5
            '---------------------------------------------------------------
        End With

        '------------------------------------------------
        '       AC output Current structure
        '------------------------------------------------
        With obj_HICC
            ' Identical to slots 6–9 of the 230V table.
            .ICC = 400 : .maxW = 2600 : .maxtime = 140
            OutputRangeDetails110V(6) = .Clone 'Range coded 6
            '---------------------------------------------------------------
            .ICC = 300 : .maxW = 1950 : .maxtime = 180
            OutputRangeDetails110V(7) = .Clone 'range coded 7
            '---------------------------------------------------------------
            .ICC = 200 : .maxW = 1300 : .maxtime = 10800
            OutputRangeDetails110V(8) = .Clone 'range coded 8
            '---------------------------------------------------------------
            .ICC = 100 : .maxW = 630 : .maxtime = 36000
            OutputRangeDetails110V(9) = .Clone 'range coded 9
            '---------------------------------------------------------------
        End With

        '------------------------------------------------
        '       AC output low Current structure (<=6A)
        '------------------------------------------------
        With obj_LIAC
            ' Identical to the 230V low-current curve, so AC_6A_ gives the same result on either
            ' supply.
            ReDim .CurveLimits(2)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 2.4 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 6 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 500 : .CurveLimits(2).value = 6 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxVA = 420 : .maxV = 70
            OutputRangeDetails110V(11) = .Clone 'range coded 11
            '---------------------------------------------------------------
            .maxVA = 420 : .maxV = 140
            OutputRangeDetails110V(12) = .Clone 'range coded 12
        End With
        '------------------------------------------------
        '       AC output low Current structure
        '------------------------------------------------
        With obj_LICC
            .ICC = 6
            .maxW = 390 : .maxV = 65
            OutputRangeDetails110V(10) = .Clone 'range coded 10
        End With
#End Region

#Region " AC TD12 output Details  "
        '--------------------------------------------------------------------
        'Initializes the output details within the PC relating to AC high voltage.
        '--------------------------------------------------------------------
        With obj_HVAC
            ' Identical to the 230V slots 13–15, including the reuse of the parallel arrays that
            ' relies on Clone copying them.
            ReDim .maxI(2)
            ReDim .maxVA(2)
            ReDim .maxtime(2)
            ReDim .recoverytime(2)
            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 720 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 50 : .CurveLimits(1).value = 2000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 60 : .CurveLimits(2).value = 2000 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 100 : .CurveLimits(3).value = 1980 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 150 : .CurveLimits(4).value = 1896 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 200 : .CurveLimits(5).value = 1840 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 1730 : .CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 1592 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 1400 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

            .maxI(0) = 1.25 : .maxI(1) = 1 : .maxI(2) = 0.5
            .maxVA(0) = 2500 : .maxVA(1) = 2000 : .maxVA(2) = 1000
            .maxtime(0) = 60 : .maxtime(1) = 130 : .maxtime(2) = 10800
            .recoverytime(0) = 120 : .recoverytime(1) = 240 : .recoverytime(2) = Double.MaxValue
            OutputRangeDetails110V(13) = .Clone    'output range coded 13

            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 370 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 50 : .CurveLimits(1).value = 1000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 60 : .CurveLimits(2).value = 1000 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 100 : .CurveLimits(3).value = 990 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 150 : .CurveLimits(4).value = 948 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 200 : .CurveLimits(5).value = 920 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 865 : .CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 796 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 700 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

            .maxI(0) = 2.5 : .maxI(1) = 2 : .maxI(2) = 1
            .maxVA(0) = 2500 : .maxVA(1) = 2000 : .maxVA(2) = 1000
            .maxtime(0) = 60 : .maxtime(1) = 130 : .maxtime(2) = 10800
            .recoverytime(0) = 120 : .recoverytime(1) = 240 : .recoverytime(2) = Double.MaxValue
            OutputRangeDetails110V(14) = .Clone  'output range coded 14

            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 185 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 50 : .CurveLimits(1).value = 500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 60 : .CurveLimits(2).value = 500 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 100 : .CurveLimits(3).value = 495 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 150 : .CurveLimits(4).value = 474 : .CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(5).freq = 200 : .CurveLimits(5).value = 460 : .CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 432 : .CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 398 : .CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 350 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

            .maxI(0) = 5 : .maxI(1) = 4 : .maxI(2) = 2
            .maxVA(0) = 2500 : .maxVA(1) = 2000 : .maxVA(2) = 1000
            .maxtime(0) = 60 : .maxtime(1) = 130 : .maxtime(2) = 10800
            .recoverytime(0) = 120 : .recoverytime(1) = 240 : .recoverytime(2) = Double.MaxValue
            OutputRangeDetails110V(15) = .Clone  'output range coded 15

        End With
#End Region

#Region " LVAC output Details  "
        '---------------------------------------------------------------------
        'Initializes the output details within the PC relating to AC low Voltage.
        '---------------------------------------------------------------------
        With obj_LVAC
            ' Same values as slots 16 and 17 of the 230V table.
            ReDim .CurveLimits(2)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 56 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 140 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 500 : .CurveLimits(2).value = 140 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxVA = 420
            OutputRangeDetails110V(16) = .Clone     'output range coded 16

            ReDim .CurveLimits(2)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 28 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 70 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 500 : .CurveLimits(2).value = 70 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxVA = 420
            OutputRangeDetails110V(17) = .Clone    'output range coded 17
        End With

#End Region

#Region " HIAC output Details "
        '--------------------------------------------------------------------
        'Initializes the high current ac output range
        '--------------------------------------------------------------------
        With obj_BUX
            ' Slots 19, 20, 22 and 23 use the 110V curve shape, scaled as in the 230V table; for
            ' example, slot 19 is 3.75 times the slot 1 curve (550 becomes 2062.5).
            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 1500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 1500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            ' Point 2 and point 3 hold the same value, so EXT_3000A_ returns 2062.5 anywhere from
            ' 20 Hz to 140 Hz.
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 2062.5 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 140 : .CurveLimits(3).value = 2062.5 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 210 : .CurveLimits(4).value = 1500 : .CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(5).freq = 240 : .CurveLimits(5).value = 1312.5 : .CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 1050 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 750 : .CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 375 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            OutputRangeDetails110V(19) = .Clone 'output range coded 19

            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 1000 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 1000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 1375 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 140 : .CurveLimits(3).value = 1375 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 210 : .CurveLimits(4).value = 1000 : .CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(5).freq = 240 : .CurveLimits(5).value = 875 : .CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 700 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 500 : .CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 250 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            OutputRangeDetails110V(20) = .Clone 'output range coded 20

            ' Slot 22 here is also the source for the EXT_5000A_2 and EXT_5000A_4 halves and
            ' quarters when the 110V table is selected.
            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 2500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 2500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 3437.5 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 140 : .CurveLimits(3).value = 3437.5 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 210 : .CurveLimits(4).value = 2500 : .CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(5).freq = 240 : .CurveLimits(5).value = 2187.5 : .CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 1750 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 1250 : .CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 625 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            OutputRangeDetails110V(22) = .Clone ' output range coded 22

            ReDim .CurveLimits(8)
            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 3500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 19.9 : .CurveLimits(1).value = 3500 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 20 : .CurveLimits(2).value = 4812.5 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(3).freq = 140 : .CurveLimits(3).value = 4812.5 : .CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(4).freq = 210 : .CurveLimits(4).value = 3500 : .CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(5).freq = 240 : .CurveLimits(5).value = 3062.5 : .CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(6).freq = 300 : .CurveLimits(6).value = 2450 : .CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(7).freq = 400 : .CurveLimits(7).value = 1750 : .CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_
            .CurveLimits(8).freq = 500 : .CurveLimits(8).value = 875 : .CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_
            OutputRangeDetails110V(23) = .Clone    ' output range coded 23

        End With
#End Region

#Region " TD output Details  "
        '--------------------------------------------------------------------
        'Initializes the output details within the PC relating to AC high voltage12KV.
        '--------------------------------------------------------------------
        With obj_LVAC12KV
            ' Same slot 21 data as the 230V table; the TD_12KV_ result does not depend on the
            ' supply choice.
            ReDim .maxI(0)
            ReDim .maxVA(0)
            ReDim .maxtime(0)
            ReDim .recoverytime(0)
            ReDim .CurveLimits(2)

            .CurveLimits(0).freq = 15 : .CurveLimits(0).value = 4500 : .CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(1).freq = 40 : .CurveLimits(1).value = 12000 : .CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurveLimits(2).freq = 400 : .CurveLimits(2).value = 12000 : .CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .maxI(0) = 0.3 : .maxVA(0) = 1200 : .maxtime(0) = 10800 : .recoverytime(0) = Double.MaxValue
            OutputRangeDetails110V(21) = .Clone    'output range coded 21

        End With
#End Region

    End Sub


#End Region
#End Region

#Region "Real Trafo Characteristics"
#Region "Ractor curve"
    ''' <summary>
    ''' A single slot, filled by InitializeReactorInductanceCurve and read by GetRealReactance.
    ''' </summary>
    Public ReactorInductanceDetails() As Object = New Object(0) {}
    ''' <summary>
    ''' Wraps the voltage-to-inductance points so they can be boxed into the Object array and
    ''' cloned.
    ''' </summary>
    Public Structure struct_ReactorInductance
        Implements ICloneable
        Public ReactorLimits() As struct_REACTOR_LIMITS
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_ReactorInductance
            ' Gives the stored entry its own array, so later edits through the local variable do
            ' not reach the table.
            obj.ReactorLimits = Me.ReactorLimits.Clone
            Return obj
        End Function
    End Structure


    ''' <summary>
    ''' One curve point. The lookup requires voltage to rise from each point to the next.
    ''' </summary>
    Public Structure struct_REACTOR_LIMITS
        Dim inductance As Double
        Dim voltage As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' Stores four points from 500 to 7000. Every mode is INTERPOLATE_, so GetRealReactance is
    ''' piecewise linear across the whole range.
    ''' </summary>
    Public Sub InitializeReactorInductanceCurve()

        Dim obj_rector As struct_ReactorInductance

        With obj_rector
            ReDim .ReactorLimits(3)
            .ReactorLimits(0).voltage = 500 : .ReactorLimits(0).inductance = 44.25 : .ReactorLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .ReactorLimits(1).voltage = 1000 : .ReactorLimits(1).inductance = 42.5 : .ReactorLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .ReactorLimits(2).voltage = 2500 : .ReactorLimits(2).inductance = 41.5 : .ReactorLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .ReactorLimits(3).voltage = 7000 : .ReactorLimits(3).inductance = 40.78 : .ReactorLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

            ' Overwrites slot 0 each time the routine runs; GetRealReactance fails with an
            ' exception if this has never run.
            ReactorInductanceDetails(0) = .Clone
        End With

    End Sub

    ''' <summary>
    ''' Interpolates inductance from voltage over the reactor curve. Example at 750: segment from
    ''' 500 to 1000, slope (42.5 - 44.25) / 500 = -0.0035, result 44.25 - 0.0035 * 250 = 43.375.
    ''' Below 500 the first segment is extended backwards: at 0 the result is 46.0.
    ''' </summary>
    Public Function GetRealReactance(ByVal voltage As Double) As Double

        Dim idx As Integer
        Dim grad As Double
        Dim tempObj() As Object
        Dim obj_rector As struct_ReactorInductance

        tempObj = (ReactorInductanceDetails.Clone)
        ' Unboxing copies the structure; the ReactorLimits array is still shared with the stored
        ' entry, and it is only read here.
        obj_rector = tempObj(0)

        ' Same search as GetMaxOutput: the first point whose voltage is at least the request ends
        ' the walk.
        For idx = 1 To obj_rector.ReactorLimits.Length - 1
            If voltage <= (obj_rector.ReactorLimits(idx).voltage) Then
                Select Case obj_rector.ReactorLimits(idx - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        grad = (obj_rector.ReactorLimits(idx).inductance _
                             - obj_rector.ReactorLimits(idx - 1).inductance) _
                             / (obj_rector.ReactorLimits(idx).voltage _
                             - obj_rector.ReactorLimits(idx - 1).voltage)
                        Return obj_rector.ReactorLimits(idx - 1).inductance + grad * (voltage - obj_rector.ReactorLimits(idx - 1).voltage)
                    Case enumLIMITS_MODE.LIMIT_
                        Return obj_rector.ReactorLimits(idx).inductance
                End Select
            End If
        Next idx

        ' Reached only when voltage exceeds the last point. Instead of returning 0, it extends the
        ' last segment, ignoring modes. At 8000: slope (40.78 - 41.5) / 4500 = -0.00016, result
        ' 41.5 - 0.00016 * 5500 = 40.62.
        idx = obj_rector.ReactorLimits.Length - 1
        grad = (obj_rector.ReactorLimits(idx).inductance _
             - obj_rector.ReactorLimits(idx - 1).inductance) _
             / (obj_rector.ReactorLimits(idx).voltage _
             - obj_rector.ReactorLimits(idx - 1).voltage)
        Return obj_rector.ReactorLimits(idx - 1).inductance + grad * (voltage - obj_rector.ReactorLimits(idx - 1).voltage)

    End Function

#End Region
#Region "Diodes 20A max curve"
    ''' <summary>
    ''' A single slot, filled by InitializeDiodesVoltageDropCurve and read by GetRealVoltageDrop.
    ''' </summary>
    Public DiodesVoltageDrop20ADetails() As Object = New Object(0) {}
    ''' <summary>
    ''' Wraps the current-to-voltage-drop points for boxing and cloning, in the same way as the
    ''' reactor curve.
    ''' </summary>
    Public Structure struct_DiodesVoltageDrop
        Implements ICloneable
        Public CurrentLimits() As struct_DIODE_LIMITS
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim obj As New struct_DiodesVoltageDrop
            obj.CurrentLimits = Me.CurrentLimits.Clone
            Return obj
        End Function
    End Structure

    ''' <summary>
    ''' One point. current must rise from each point to the next for the lookup to pick the right
    ''' segment.
    ''' </summary>
    Public Structure struct_DIODE_LIMITS
        Dim voltagedrop As Double
        Dim current As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' Six points from 0.1 to 35, all INTERPOLATE_. The drop is flat at 1.6 between 8 and 18.
    ''' </summary>
    Public Sub InitializeDiodesVoltageDropCurve()

        Dim obj_DiodesVoltage As struct_DiodesVoltageDrop

        With obj_DiodesVoltage
            ReDim .CurrentLimits(5)
            .CurrentLimits(0).current = 0.1 : .CurrentLimits(0).voltagedrop = 1.25 : .CurrentLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurrentLimits(1).current = 1 : .CurrentLimits(1).voltagedrop = 1.35 : .CurrentLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurrentLimits(2).current = 3 : .CurrentLimits(2).voltagedrop = 1.4 : .CurrentLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurrentLimits(3).current = 8 : .CurrentLimits(3).voltagedrop = 1.6 : .CurrentLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurrentLimits(4).current = 18 : .CurrentLimits(4).voltagedrop = 1.6 : .CurrentLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_
            .CurrentLimits(5).current = 35 : .CurrentLimits(5).voltagedrop = 1.65 : .CurrentLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

            ' Must run before GetRealVoltageDrop; an empty slot unboxes to a structure with no
            ' CurrentLimits array, and the lookup then raises an exception.
            DiodesVoltageDrop20ADetails(0) = .Clone
        End With

    End Sub

    ''' <summary>
    ''' Interpolates the voltage drop from current. Example at 5: segment from 3 to 8, slope (1.6 -
    ''' 1.4) / 5 = 0.04, result 1.4 + 0.04 * 2 = 1.48. Currents below 0.1 extend the first segment
    ''' backwards.
    ''' </summary>
    Public Function GetRealVoltageDrop(ByVal current As Double) As Double

        Dim idx As Integer
        Dim grad As Double
        Dim tempObj() As Object
        Dim obj_Diodes As struct_DiodesVoltageDrop

        ' Shallow array copy; the structure is unboxed into a local copy on the next line, and the
        ' curve is only read.
        tempObj = (DiodesVoltageDrop20ADetails.Clone)
        obj_Diodes = tempObj(0)

        ' Walks the points in order and stops at the first current at or above the request;
        ' exactly 8 uses the segment from 3 to 8.
        For idx = 1 To obj_Diodes.CurrentLimits.Length - 1
            If current <= (obj_Diodes.CurrentLimits(idx).current) Then
                Select Case obj_Diodes.CurrentLimits(idx - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        grad = (obj_Diodes.CurrentLimits(idx).voltagedrop _
                             - obj_Diodes.CurrentLimits(idx - 1).voltagedrop) _
                             / (obj_Diodes.CurrentLimits(idx).current _
                             - obj_Diodes.CurrentLimits(idx - 1).current)
                        Return obj_Diodes.CurrentLimits(idx - 1).voltagedrop + grad * (current - obj_Diodes.CurrentLimits(idx - 1).current)
                    Case enumLIMITS_MODE.LIMIT_
                        Return obj_Diodes.CurrentLimits(idx).voltagedrop
                End Select
            End If
        Next idx

        ' Above 35 the last segment, from 18 to 35, is extended. At 50: slope 0.05 / 17 ≈ 0.00294,
        ' result ≈ 1.6 + 0.00294 * 32 ≈ 1.694.
        idx = obj_Diodes.CurrentLimits.Length - 1
        grad = (obj_Diodes.CurrentLimits(idx).voltagedrop _
             - obj_Diodes.CurrentLimits(idx - 1).voltagedrop) _
             / (obj_Diodes.CurrentLimits(idx).current _
             - obj_Diodes.CurrentLimits(idx - 1).current)
        Return obj_Diodes.CurrentLimits(idx - 1).voltagedrop + grad * (current - obj_Diodes.CurrentLimits(idx - 1).current)

    End Function

#End Region

#End Region

End Module
End Namespace
